' Duplicates the current profile, identified by G_sCodPerfil, under a new code typed into
' txCodigoBase. The click handler checks that the code is non-empty and not already registered,
' then calls DuplicaPerfil and reports the result from Retorno. An audit entry is then written.
' The code box forces uppercase input, and the toolbar's SAI key closes the form.
Imports VBLibrary.VB6Methods

Partial Friend Class f76PerfilCopiaPadrao
    Private oPerfil As New CRSegMgr80.Perfil

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        Me.ObjectIsInitializing = False
    End Sub

    Private Sub cmdExecuta_Click() Handles cmdExecuta.Click
        ' A fresh Perfil is created on each click, so Codigo and Retorno from an earlier attempt
        ' never carry over.
        Me.oPerfil = New CRSegMgr80.Perfil

        If Trim(Me.txCodigoBase.Text) = "" Then
            MsgBox6("Código do novo perfil não informado!", MsgBoxStyle.Critical, "Crítica")
            Me.txCodigoBase.SetFocus()
            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If

        'Verifila a existencia do Perfil
        With Me.oPerfil
            .Codigo = Me.txCodigoBase.Text
            .Busca(False)
            ' TEM from Busca means the code was found, so the duplication is refused.
            If .Retorno = CRSegMgr80.EnumTpRet.TEM Then
                MsgBox6("Código informado já existe!", MsgBoxStyle.Critical, "Crítica")
                Me.txCodigoBase.SetFocus()
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                Exit Sub
            End If
        End With

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        With Me.oPerfil
            .DuplicaPerfil(G_sCodPerfil, Me.txCodigoBase.Text)
            ' Return values other than the three handled here show no message.
            If .Retorno = CRSegMgr80.EnumTpRet.TEM Then
                MsgBox6("Duplicação bem sucedida!", MsgBoxStyle.OkOnly, "Duplicação")
            Else
                If .Retorno = CRSegMgr80.EnumTpRet.SEM_EMP_FILIAL Then
                    MsgBox6("Perfil não possui Empresa/Filial liberada!", MsgBoxStyle.Critical, "Duplicação")
                Else
                    If .Retorno = CRSegMgr80.EnumTpRet.NAO_EXISTE Then
                        MsgBox6("Perfil não encontrado!", MsgBoxStyle.Critical, "Duplicação")
                    End If
                End If
            End If
        End With

        Me.oPerfil = Nothing

        Dim sMensagem As String

        ' The audit entry is written for every attempt that passed validation, whatever Retorno
        ' reported.
        oAudit.CR_aNroModulo = HSIS.NroModulo
        sMensagem = "Perfil/Duplica Perfil/Original: " & G_sCodPerfil & " Novo: " & Me.txCodigoBase.Text
        oAudit.CR_Registra(sMensagem)

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Dim usuButtonKey As String
        On Error GoTo TratErro

        usuButtonKey = button.Key
        Select Case usuButtonKey
            Case "SAI"
                Unload6(Me)
        End Select
FimTratErro:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
TratErro:
        Dim i As Short
        ' Errors go to the shared handler, and Resume then restores the default cursor.
        i = oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "Operação", 0)
        Resume FimTratErro
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        CR_s76CenterForm(Me)
        Me.CRTBAR1.CR_SetBarra("00001")
        ' The status bar shows the source profile that will be copied.
        Me.stBar.Panels.Item(1).Text = G_sCodPerfil
        Me.stBar.Panels.Item(2).Text = G_sNomePerfil
    End Sub

    Private Sub txCodigoBase_Change() Handles txCodigoBase.Change
        ' Assigning Text moves the caret, so it is saved first. For example, typing "ab" becomes
        ' "AB" with the caret still at 2.
        Dim iPos As Integer = Me.txCodigoBase.SelectionStart
        Me.txCodigoBase.Text = UCase(Me.txCodigoBase.Text)
        Me.txCodigoBase.SelectionStart = iPos
    End Sub


End Class
