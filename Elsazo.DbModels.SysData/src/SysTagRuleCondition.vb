''' <summary>
''' Condition tied to one tag rule by id and by reference, with an initially empty set of criteria.
''' </summary>
Public Class SysTagRuleCondition
    Property Id As Integer
    Property Name As String
    Property TagRuleId As Integer
    Property TagRule As SysTagRule
    Property TagRuleConditionCriteria As ICollection(Of SysTagRuleCriterion) = New HashSet(Of SysTagRuleCriterion)
End Class
