''' <summary>
''' Three predefined news-list kinds numbered from 1, so the default value 0 names no member.
''' </summary>
Public Enum PredefinedNewsListEnum
    PlaceOnTop = 1
    EditorChoice = 2
    DirectoryTeasers = 3
End Enum
