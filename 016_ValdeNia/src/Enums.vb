''' <summary>
''' Groups the editor type enumeration, whose six modes are numbered from one.
''' </summary>
Module Enums
#Region "Editorformsetup"
    Enum EditorType
        Normal = 1
        Setup = 2
        Merge = 3
        MergeAll = 4
        View = 5
        Simple = 6
    End Enum
#End Region

End Module
