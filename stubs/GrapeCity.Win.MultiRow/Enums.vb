' Stand-in for the third-party GrapeCity MultiRow grid (built on DataGridView): enums, with only the members callers name.
Namespace GrapeCity.Win.MultiRow

    Public Enum LineStyle
        Thin
    End Enum

    ' Values match DataGridViewContentAlignment so a cast carries the alignment over.
    Public Enum MultiRowContentAlignment
        MiddleLeft = 16
        MiddleCenter = 32
        MiddleRight = 64
    End Enum

    Public Enum TextEffect
        None
    End Enum

    Public Enum MultiRowTextImageRelation
        ImageBeforeText
    End Enum

    Public Enum MultiRowTriState
        [False]
        [True]
    End Enum

    Public Enum MultiRowSelectionMode
        None
    End Enum

    Public Enum ImeSentenceMode
        NoControl
    End Enum

    Public Enum CellButtonVisibility
        ShowForCurrentCell
    End Enum

    Public Enum ResizeMode
        None
    End Enum

    Public Enum HoverDirection
        None
    End Enum

    Public Enum EditMode
        EditOnKeystrokeOrShortcutKey
    End Enum

    Public Enum GradientDirection
        Center
    End Enum

    Public Enum GradientStyle
        Vertical
    End Enum

End Namespace
