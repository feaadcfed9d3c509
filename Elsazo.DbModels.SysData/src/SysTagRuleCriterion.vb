''' <summary>
''' Holds property name, operator and value strings, tied to its condition by id.
''' </summary>
Public Class SysTagRuleCriterion
    Property TagRuleConditionId As Integer
    Property PropertyName As String
    Property [Operator] As String
    Property PropertyValue As String
    Property TagRuleCondition As SysTagRuleCondition
End Class
