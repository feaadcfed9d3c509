''' <summary>
''' Holds the fields of an article template as auto-implemented properties, with no logic,
''' validation or cross-field rules, so any consistency between values must be kept by the code that
''' fills or reads it. Besides identity, subject, body and category data, it carries free-text
''' classification fields, each matched by name to a Boolean property whose name starts with
''' Disabled. Category is a non-nullable Int32 and defaults to 0, while ItemCat and TS are nullable
''' and stay Nothing until set.
''' </summary>
Public Class ArticleTemplate
    Property [GUID] As System.Guid
    Property TemplateCat As String
    Property TemplateName As String
    Property TemplateDescription As String
    Property Subject As String
    Property Body As String
    Property Category As Int32
    Property ItemCat As Int32?
    Property ItemSubCat As String
    Property Reference As String
    Property URL As String
    Property Keywords As String
    Property UserID As String
    Property TS As DateTime?
    Property PlaceOnTop As Boolean
    Property Approved As Boolean
    Property VisibleOnWeb As Boolean

    Property ItemImage As String
    Property Talks_About As String
    Property Target_Audience As String
    Property Projects As String
    Property Importance As String
    Property Source As String
    Property Scope As String
    Property Product_Relation As String
    Property Function_Relation As String
    Property Nature_Of_Content As String
    Property Market_Relation As String
    Property Disabled_Subject As Boolean
    Property Disabled_Nature_Of_Content As Boolean
    Property Disabled_Function_Relation As Boolean
    Property Disabled_Product_Relation As Boolean
    Property Disabled_Scope As Boolean
    Property Disabled_Source As Boolean
    Property Disabled_Importance As Boolean
    Property Disabled_Confidentiality As Boolean
    Property Disabled_Target_Audience As Boolean
    Property Disbaled_Talks_About As Boolean
    Property Disabled_ItemImage As Boolean
    Property EmpACL As String
    Property TitleACL As String
    Property SecurityAndNotificationOption As Int32

    Property ControlledItem As Boolean
    Property AccessLevel As String
    Property LimitEmailByScope As Boolean
End Class
