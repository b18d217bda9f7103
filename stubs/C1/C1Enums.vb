' Stand-ins for the ComponentOne enums the program names from namespaces it uses nothing else of.

Namespace C1.Framework

    Public Enum AutoSizeElement
        Both
    End Enum

End Namespace

Namespace C1.Win.C1FlexGrid

    <Flags>
    Public Enum EditFlags
        AllowEditing = 1
        AlwaysEdit = 2
        KeepSelList = 4
        KeyBoardOnly = 8
        SmartHome = 16
        CheckBoxes = 32
    End Enum

    Public Enum ShowThemedHeadersEnum
        All
    End Enum

End Namespace

Namespace C1.Win.C1Ribbon.UI.Office2007

    ''' <summary>
    ''' The program stores All in ctrlGroupBox.BorderStyle, which draws it as a ButtonBorderStyle:
    ''' All is the solid border on every side.
    ''' </summary>
    Public Enum BorderFlags
        All = System.Windows.Forms.ButtonBorderStyle.Solid
    End Enum

End Namespace
