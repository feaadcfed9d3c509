' Data-contract enum of template kinds, serialized by member name.
Imports System.Runtime.Serialization

Namespace Enums
<DataContract()>
Public Enum TemplateTypeEnum
    <EnumMember()> NotSpecfied
    <EnumMember()> Html
    <EnumMember()> Xml
    <EnumMember()> UseTemplate
End Enum
End Namespace
