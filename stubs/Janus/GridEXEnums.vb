' Stand-in for the Janus GridEX control library: the enumerations of Janus.Windows.GridEX that the program uses.

Namespace Janus.Windows.GridEX

    Public Enum InheritableBoolean
        [Default] = 0
        [True] = 1
        [False] = 2
    End Enum

    Public Enum ButtonAppearance
        [Default] = 0
        Regular = 1
    End Enum

    Public Enum EnterKeyBehavior
        None = 0
        ControlNavigation = 1
        NextCell = 2
        ControlEnter = 3
        TabToNextColumn = 4
    End Enum

    Public Enum TabKeyBehavior
        ControlNavigation = 0
        NextControl = 1
        AcrossCells = 2
        WillNotTabOutAtLastCell = 3
    End Enum

    Public Enum HideSelection
        Highlight = 0
        HighlightInactive = 1
    End Enum

    Public Enum SelectionMode
        SingleSelection = 0
        MultipleSelection = 1
    End Enum

    ''' <summary>Table and TableView are the same view.</summary>
    Public Enum View
        TableView = 0
        Table = 0
        CardView = 1
    End Enum

    Public Enum ConditionOperator
        Equal = 0
        Contains = 1
    End Enum

    Public Enum RowType
        Record = 0
    End Enum

    Public Enum TextAlignment
        Near = 0
        Center = 1
        Far = 2
    End Enum

    Public Enum NumericEditNullBehavior
        EmptyString = 0
    End Enum

End Namespace

Namespace Janus.Windows.GridEX.EditControls

    Public Enum EditButtonStyle
        Ellipsis = 0
        ForcedButtonAlways = 1
    End Enum

End Namespace
