' Maps a GstRules row: a rule's type and priority, plus the names of the form, validator and
' processor tied to the rule. The names are stored only as text, so nothing here checks that they
' exist.
Imports Elsazo.ClientApps.Lib.Framework

Namespace DataEntities

    <TableInfoAttribute("GstRules", "ID", False)>
    Public Class GstRuleRecord

        <ColumnInfoAttribute("ID")>
        Public Property ID As Integer

        <ColumnInfoAttribute("Type")>
        Public Property Type As Integer

        <ColumnInfoAttribute("Priority")>
        Public Property Priority As Integer

        <ColumnInfoAttribute("AdditionalPropertiesFormName")>
        Public Property AdditionalPropertiesFormName As String

        <ColumnInfoAttribute("AdditionalPropertiesValidatorName")>
        Public Property AdditionalPropertiesValidatorName As String

        <ColumnInfoAttribute("ProcessorName")>
        Public Property ProcessorName As String

    End Class

End Namespace
