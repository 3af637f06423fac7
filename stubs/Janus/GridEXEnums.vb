' Stand-in for the Janus GridEX grid: the enums its callers and designers use.
Namespace Janus.Windows.GridEX

    Public Enum InheritableBoolean
        [Default] = 0
        [True] = 1
        [False] = 2
    End Enum

    Public Enum RowType
        Record = 0
        NewRecord = 3
        TotalRow = 4
    End Enum

    Public Enum AggregateFunction
        None = 0
        Sum = 1
        Count = 2
    End Enum

    Public Enum ConditionOperator
        Equal = 0
        NotEqual = 1
    End Enum

    Public Enum FormatMode
        UseIFormattable = 0
        UseStringFormat = 1
    End Enum

    Public Enum TextAlignment
        Empty = 0
        Near = 1
        Center = 2
        Far = 3
    End Enum

    Public Enum TotalRowPosition
        BottomFixed = 0
        TopFixed = 1
    End Enum

    Public Enum GridLines
        [Default] = 0
        None = 1
        Horizontal = 2
        Vertical = 3
        Both = 4
    End Enum

    Public Enum CellSelectionMode
        EntireRow = 0
        SingleCell = 1
    End Enum

    Public Enum HideSelection
        Highlight = 0
        HighlightInactive = 1
    End Enum

    Public Enum NewRowPosition
        BottomRow = 0
    End Enum

    Public Enum ColumnAutoSizeMode
        [Default] = 0
        DataAndHeader = 1
    End Enum

    Public Enum FocusCellDisplayMode
        [Default] = 0
        UseFormatStyle = 1
    End Enum

    Public Enum FilterConditionOperator
        Equal = 0
    End Enum

    Public Enum VisualStyle
        Standard = 0
        Office2003 = 1
        Office2007 = 2
        VS2005 = 3
    End Enum

    Public Enum Office2007ColorScheme
        Blue = 0
        Silver = 1
        Black = 2
        Custom = 3
    End Enum

End Namespace
