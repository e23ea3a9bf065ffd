' Stand-in for FarPoint Spread for WinForms 3.0, written from the project's callers: the enumerations they name.
Namespace FarPoint.Win
    Public Enum VisualStyles
        Auto
        [On]
        [Off]
    End Enum
    Public Enum ButtonAlign
        Right
        Left
    End Enum
    Public Enum AutoSearch
        None
        SingleCharacter
        MultipleCharacter
        MultiWordsStartWith
        MultiOccurrences
    End Enum
    Public Enum ListAlignment
        Left
        Right
    End Enum
End Namespace

Namespace FarPoint.Win.Spread
    Public Enum CellHorizontalAlignment
        General
        Left
        Center
        Right
    End Enum
    Public Enum CellVerticalAlignment
        General
        Top
        Center
        Bottom
    End Enum
    Public Enum ScrollBarPolicy
        AsNeeded
        Always
        Never
    End Enum
    Public Enum OperationMode
        Normal
        [ReadOnly]
        RowMode
        SingleSelect
        MultiSelect
        ExtendedSelect
    End Enum
    Public Enum GridLineType
        None
        Flat
        Raised
        Lowered
    End Enum
    ''' <summary>
    ''' Only None, NoHeaders and AllHeaders are named in this stub, while the library also names
    ''' RowHeaders and ColumnHeaders, whose two bits together make AllHeaders, 3.
    ''' </summary>
    <Flags> Public Enum ClipboardOptions
        None = 0
        NoHeaders = 0
        AllHeaders = 3
    End Enum
    Public Enum SelectionStyles
        None
        SelectionColors
        SelectionRenderer
        Both
    End Enum
    Public Enum ButtonDrawModes
        Always = 0
        CurrentCell = 1
        CurrentRow = 2
        CurrentColumn = 4
    End Enum
    Public Enum NoteStyle
        Hidden
        PopupNote
        StickyNote
    End Enum
    Public Enum HeaderAutoText
        Blank
        Numbers
        Letters
    End Enum
    Public Enum TextTipPolicy
        [Off]
        Fixed
        FixedFocusOnly
        Floating
        FloatingFocusOnly
    End Enum
    Public Enum SplitBoxAlignment
        Leading
        Near
        Trailing
    End Enum
    Public Enum ScrollTipPolicy
        [Off]
        Horizontal
        Vertical
        HorizontalAndVertical
    End Enum
    Public Enum ScrollBarTrackPolicy
        [Off]
        Horizontal
        Vertical
        Both
    End Enum
    Public Enum PrintType
        All
        CellRange
        CurrentPage
        PageRange
    End Enum
    Public Enum PrintOrientation
        Auto
        Portrait
        Landscape
    End Enum
    Public Enum SearchFoundFlags
        None = 0
        CellText = 1
        CellFound = 1
        CellNote = 2
        CellTag = 4
        ColumnHeaderText = 8
        RowHeaderText = 16
    End Enum
    Public Enum SelectionBlockOptions
        None = 0
        Cells = 1
        Rows = 2
        Columns = 4
        Sheet = 8
    End Enum
    Public Enum InputMapMode
        WhenFocused
        WhenAncestorOfFocused
    End Enum
End Namespace

Namespace FarPoint.Win.Spread.Model
    Public Enum ReferenceStyle
        A1
        R1C1
    End Enum
    Public Enum SelectionUnit
        Cell
        Row
        Column
    End Enum
    Public Enum SelectionPolicy
        [Single]
        Range
        MultiRange
    End Enum
    Public Enum MergePolicy
        None
        Always
        Restricted
    End Enum
End Namespace

Namespace FarPoint.Win.Spread.CellType
    Public Enum DateTimeFormat
        ShortDate
        LongDate
        TimeOnly
        ShortDateWithTime
        UserDefined
        UserDefinedFormat
    End Enum
    Public Enum NegativeFormat
        None
        Sign
        Parentheses
        Red
        SignedRedWithDecimal
    End Enum
    Public Enum CharacterSet
        Ascii
        AlphaNumeric
        Alpha
        Numeric
        AllIncludingOEM
        AllIncludingBoxDrawings
    End Enum
    Public Enum EditorValue
        [String]
        Index
        ItemData
        Text
    End Enum
    Public Enum DateTimeEditorValue
        DateTime
        [String]
        FormattedString
        [Date]
        Text
        Value
    End Enum
End Namespace

Namespace FarPoint.Excel
    <Flags> Public Enum ExcelOpenFlags
        NoFlagsSet = 0
        DataOnly = 1
        ColumnHeaders = 2
        RowHeaders = 4
    End Enum
End Namespace
