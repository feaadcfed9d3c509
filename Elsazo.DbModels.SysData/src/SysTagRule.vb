''' <summary>
''' Named tag rule with creation and update times, owning an initially empty set of conditions.
''' </summary>
Public Class SysTagRule
    Property Id As Integer
    Property Name As String
    Property CreatedOn As DateTime
    Property UpdatedOn As DateTime
    Property TagRuleConditions As ICollection(Of SysTagRuleCondition) = New HashSet(Of SysTagRuleCondition)
End Class
