' Stand-in for the VB6 migration runtime (VBLibrary): the VB6 constants the program uses, with
' their VB6 values (several names for one value are the spellings the converted code uses).
Namespace VBLibrary

    Namespace VBRUN
        Public Enum AlignConstants
            vbAlignNone = 0
            vbAlignTop = 1
            VB6_Align_Top = 1
        End Enum

        Public Enum AlignmentConstants
            vbCenter = 2
        End Enum

        Public Enum CheckBoxConstants
            vbUnchecked = 0
            vbChecked = 1
        End Enum

        Public Enum ComboBoxConstants
            vbComboDropDownList = 2
        End Enum

        Public Enum FormBorderStyleConstants
            FixedSingle = 1
            vbFixedSingle = 1
        End Enum

        ''' <summary>
        ''' Only vbDefault and vbHourglass are defined here. VB6's MousePointerConstants also has
        ''' vbArrow (1), vbCrosshair (2) and other pointers, which this stub lacks.
        ''' Screen6.MousePointer turns on the wait cursor only for vbHourglass.
        ''' </summary>
        Public Enum MousePointerConstants
            vbDefault = 0
            vbHourglass = 11
        End Enum

        Public Enum ScrollBarConstants
            vbVertical = 2
        End Enum
    End Namespace

    Namespace MSFlexGridLib
        Public Enum AlignmentSettings
            flexAlignLeftBottom = 2
            flexAlignCenterCenter = 4
        End Enum

        Public Enum AllowUserResizeSettings
            flexResizeColumns = 1
        End Enum

        Public Enum AppearanceSettings
            flexFlat = 0
        End Enum

        Public Enum BorderStyleSettings
            flexBorderNone = 0
        End Enum

        Public Enum FocusRectSettings
            flexFocusNone = 0
        End Enum

        Public Enum GridLineSettings
            flexGridNone = 0
        End Enum

        Public Enum HighLightSettings
            flexHighlightNever = 0
        End Enum

        Public Enum ScrollBarsSettings
            flexScrollBarVertical = 2
            flexScrollVertical = 2
        End Enum

        Public Enum SelectionModeSettings
            flexSelectionByRow = 1
        End Enum
    End Namespace

    Namespace MSComctlLib
        Public Enum LabelEditConstants
            tvwAutomatic = 0
            tvwManual = 1
        End Enum

        Public Enum TreeRelationshipConstants
            tvwNext = 2
            tvwChild = 4
        End Enum

        Public Enum TreeStyleConstants
            tvwTreelinesPlusMinusPictureText = 7
        End Enum
    End Namespace

    Namespace MSMask
        Public Enum ClipModeConstants
            mskExcludeLiterals = 1
        End Enum
    End Namespace

    Public Enum VB6AppearanceConstants
        Flat = 0
        ebcFlat = 0
        vb2D = 0
        VB6_Flat = 0
        VB6Appearance_Flat = 0
        vb6appFlat = 0
        vb6Flat = 0
        vbAppearFlat = 0
        vbFlat = 0
    End Enum

    Public Enum VB6BackStyleConstants
        Transparent = 0
        ebcTransparent = 0
        vb0Transparent = 0
        VB6BackStyle_Transparent = 0
        vb6BackStyleTransparent = 0
        vb6bsTransparent = 0
        vb6Transparent = 0
        vbBSTransparent = 0
        vbTransparent = 0
    End Enum

    ''' <summary>Assigned into WinForms BorderStyle properties, so FixedSingle is 1 and 3-D is 2 as there.</summary>
    Public Enum VB6BorderStyleConstants
        ebcFixedSingle = 1
        Fixed = 1
        FixedSingle = 1
        Solid = 1
        vb3DInset = 2
        VB6_Fixed_Single = 1
        VB6_FixedSingle = 1
        VB6BorderStyle_FixedSingle = 1
        vb6bsSolid = 1
        vb6FixedSingle = 1
        vbBSSolid = 1
        vbFixedSingle = 1
    End Enum

End Namespace
