' Stand-in for the VB6 migration runtime (VBLibrary): the VB6 constants the program uses, with
' their VB6 values.
Namespace VBLibrary

    Namespace VBRUN
        Public Enum AlignConstants
            vbAlignNone = 0
            vbAlignTop = 1
            VB6_Align_Top = 1
        End Enum
    End Namespace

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

End Namespace
