Imports System.Runtime.Serialization

''' <summary>
''' Data contract serialization writes these members by name, so renaming one changes the serialized
''' form.
''' </summary>
<DataContract()> _
Public Enum SearchMatchType
	''' <summary>
	''' MatchAll is 0 and so the default, since no values are given.
	''' </summary>
	<EnumMember()> MatchAll
	<EnumMember()> MatchAny
End Enum
