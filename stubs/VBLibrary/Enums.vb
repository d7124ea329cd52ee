' Replaces the constants of the VBLibrary (VB6 forms and controls over Windows Forms): the VBRUN
' and VBA enums and the VB6 BackStyle/BorderStyle/Appearance constants, with the numeric values
' VB6 documented. Every spelling the program uses is a member; spellings of one VB6 constant
' share its value.
Namespace VBLibrary
    Public Enum VB6BackStyleConstants
        vbTransparent = 0
        Transparent = 0
        vb6Transparent = 0
        ieBackStyleTransparent = 0
        vbBSTransparent = 0
        VB6_BS_Transparent = 0
        ecVB6BackStyleTransparent = 0
        vb61Transparent = 0
        VB6_Transparent = 0
        vb6BackStyleTransparent = 0
        cc2Transparent = 0
    End Enum

    ''' <summary>BorderStyle of labels and picture boxes: every spelling used is VB6's 1, fixed single.</summary>
    Public Enum VB6BorderStyleConstants
        vbFixedSingle = 1
        FixedSingle = 1
        vb6FixedSingle = 1
        vbBSSingle = 1
        vbBSSolid = 1
        VB6BorderStyleFixedSingle = 1
        Fixed3D = 1
        FIXED_SINGLE = 1
        ecVB6BorderStyleFixedSingle = 1
        cc2Fixed = 1
        ieBorderStyleFixedSingle = 1
        vb3D = 1
        vb3DSunken = 1
        vb61FixedSingle = 1
        VB6_BS_FixedSingle = 1
        VB6_FixedSingle = 1
        vb6BSFixedSingle = 1
        VB6Fixed = 1
        vb6Fixed3D = 1
        vbSingle = 1
        [Single] = 1
    End Enum

    ''' <summary>Appearance: every spelling used is VB6's 0, flat.</summary>
    Public Enum VB6AppearanceConstants
        vbFlat = 0
        Flat = 0
        vb6Flat = 0
        vbAppearFlat = 0
        vb2D = 0
        vb6Flat3D = 0
        ieAppearanceFlat = 0
        [False] = 0
    End Enum
End Namespace

Namespace VBLibrary.VBRUN
    Public Enum AlignConstants
        vbAlignNone = 0
        vbAlignTop = 1
        Top = 1
        VB6Align_Top = 1
    End Enum

    Public Enum CheckBoxConstants
        vbUnchecked = 0
        vbChecked = 1
    End Enum

    Public Enum ComboBoxConstants
        vbComboDropdownList = 2
        VB6_CBS_DROPDOWNLIST = 2
        VB6DropDownList = 2
    End Enum

    Public Enum FormBorderStyleConstants
        vbFixedSingle = 1
        FixedSingle = 1
        VB6FixedSingle = 1
    End Enum

    Public Enum FormShowConstants
        vbModal = 1
    End Enum

    Public Enum MousePointerConstants
        vbDefault = 0
        [Default] = 0
        VB6Default = 0
        vbNormal = 0
        vbHourglass = 11
        Hourglass = 11
        VB6Hourglass = 11
    End Enum

    ''' <summary>How an unload began, as QueryUnload reports it.</summary>
    Public Enum QueryUnloadConstants
        vbFormControlMenu = 0
        vbFormCode = 1
        vbFormMDIForm = 4
    End Enum

    Public Enum ScaleModeConstants
        vbPixels = 3
        VB6Pixels = 3
    End Enum

    Public Enum ScrollBarConstants
        vbVertical = 2
        Vertical = 2
        VB6Vertical = 2
        VB6_SB_Vertical = 2
        vbBoth = 3
    End Enum

    Public Enum VbMsgBoxStyle
        OKOnly = 0
        Critical = 16
    End Enum
End Namespace

Namespace VBLibrary.VBA
    Public Enum VbStrConv
        vbProperCase = 3
    End Enum
End Namespace
