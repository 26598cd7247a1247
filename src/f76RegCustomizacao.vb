' Maintains program customizations per module. The user picks a module in cbModulo, sMontaLista
' fills List1 with the identifications stored for it through the shared oCustomMgr, and clicking
' an entry loads its title, executable, command line and four default privilege checkboxes into
' the edit frame. Toolbar buttons, dispatched in CRTBAR1_Clicado, start a new entry, save, delete
' or cancel. A successful save or delete writes an audit record and then simulates a Cancel click,
' which clears the frame and reloads the list. The lfLoading flag is shared by the handlers: while
' it is True, code-driven field and combo changes neither put the toolbar into its editing state
' nor rebuild the list.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Partial Friend Class f76RegCustomizacao
	Inherits VB6Form

    ''' <summary>
    ''' Set True around code that fills controls so their Change and Click handlers stay quiet;
    ''' sLimpaTela always ends by setting it back to False.
    ''' </summary>
    Dim lfLoading As Boolean
    ''' <summary>
    ''' Module number of the current combo entry, set only in cbModulo_Click and read by the delete
    ''' branch; save and the list queries read cbModulo.ItemData directly instead.
    ''' </summary>
    Dim liNroModulo As Short
    Dim vCustNome() As String

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        chkPriv = New VB6ControlArray(Of VB6CheckBox)(New VB6CheckBox() {chkPriv_000, chkPriv_003, chkPriv_002, chkPriv_001})
        MyBase.ObjectIsInitializing = False
    End Sub

    Private Sub cbModulo_Click() Handles cbModulo.Click
        ' ItemData holds the real module number stored in Form_Load, so the list position maps
        ' back to modules that were skipped.
        liNroModulo = cbModulo.ItemData(cbModulo.ListIndex)
        '------------------------------------------------------------------------
        If Not lfLoading Then
            Call sMontaLista()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the text Change handlers: a user edit of a privilege box puts the toolbar
    ''' into the editing state "22011".
    ''' </summary>
    Private Sub chkPriv_Click(ByRef Index As Short)
        '------------------------------------------------------------------------
        If Not lfLoading Then
            Call CRTBAR1.CR_SetBarra("22011")
        End If
        '------------------------------------------------------------------------
    End Sub

    Private Sub cmdProcura_Click() Handles cmdProcura.Click
        Dim lsFile As String
        Dim lsEXEC As String
        Dim vPath() As String
        '------------------------------------------------------------------------

        On Error Resume Next

        CMDialog1.DialogTitle = "Procura arquivos de programa"
        CMDialog1.InitDir = HSIS.DiretorioTemp
        CMDialog1.DefaultExt = "exe"
        CMDialog1.Filter = "Programas (*.exe)|*.exe|Arquivo de Lote (*.bat)|*.bat|Arquivo PIF (*.pif)|*.pif"
        ' Errors raised by the dialog, including a cancel when the dialog reports it as an error,
        ' are caught by Resume Next and make Err.Number non-zero, so the text box is left
        ' untouched.
        CMDialog1.ShowOpen()
        '
        If Err.Number = 0 Then
            '
            lsFile = CMDialog1.FileName
            vPath = lsFile.Split("\"c)
            lsEXEC = "HUMANUS 8.0" & "\" & "BIN\"
            '
            '   Se arquivo nao estah no bin, mantem caminho original ao invez de apontar pro bin.
            '   Esta situacao permite customizar caminhos de rede para relogios, por exemplo.
            If UCase(VB.Right(VB.Left(lsFile, Len(lsFile) - Len(vPath(UBound(vPath)))), Len(lsEXEC))) <> lsEXEC Then
                txCstEXEC.Text = lsFile
            Else
                '
                lsFile = lsFile.Replace("\\", "")
                '
                lsFile = lsFile.Replace(vPath(UBound(vPath)), "").Replace(vPath(0), "").ToUpper()
                ' For a program inside the BIN folder, only the last path segment is stored, so
                ' the customization holds a bare file name.
                txCstEXEC.Text = vPath(UBound(vPath))
            End If
        End If
        '
        ChDrive(HSIS.Drive)
        '-----------------------------------------------------
        'FIM DE PROCEDIMENTO
        '-----------------------------------------------------
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VB6Button) Handles CRTBAR1.Clicado
        Dim lnJ As Short
        Dim lsHighPrivilege As String
        '------------------------------------------------------------------------

        On Error GoTo L6

        lsHighPrivilege = ""
        '-----------------------------------------------------
        'ROTINA PARA SELECAO DA FUNCAO
        '-----------------------------------------------------
        Select Case button.Key
            '---------------------------------------------------
            'FUNCAO SAI
            '---------------------------------------------------
            Case "SAI"
                ' Exit Sub skips L5; the form is already unloaded, so there is no pointer to
                ' restore.
                VB6Methods.Unload6(Me)
                Exit Sub
                '------------------------------------------------------------------------
                'FUNCAO INCLUIR/EDITAR
                '------------------------------------------------------------------------
            Case "INCLUI"
                ' Privilege checks run only when G_UsuarioControle is 1; otherwise every user may
                ' insert, save and delete.
                If G_UsuarioControle = 1 Then
                    If Not CR_f76ChecaUsrPriv(P_Priv.Registro, CRSegMgr80.crEnumPrivilegios.crPrivInclusao, 0) Then Exit Sub
                End If
                Call CRTBAR1.CR_SetBarra("20211")
                Call sLimpaTela()
                frEdicao.Caption = "Inclusão"
                frEdicao.Enabled = True
                txCstDescr.Enabled = True
                txCstDescr.SetFocus()
                '------------------------------------------------------------------------
                'FUNCAO EXCLUIR
                '------------------------------------------------------------------------
            Case "EXCLUI"
                If G_UsuarioControle = 1 Then
                    If Not CR_f76ChecaUsrPriv(P_Priv.Registro, CRSegMgr80.crEnumPrivilegios.crPrivExclusao, 0) Then Exit Sub
                End If
                ' 6 is the vbYes result of the confirmation box; any other answer aborts before
                ' the hourglass is set.
                If oErr.CR_Msg(12, 292, "Exclusão") <> 6 Then Exit Sub
                '
                MousePointer = VBRUN.MousePointerConstants.vbHourglass
                With oCustomMgr
                    ' Deletion is keyed by module number plus the identification text of the
                    ' loaded entry.
                    .CR_NroModulo = liNroModulo
                    .CR_Identificacao = txCstDescr.Text
                    Call .CR_Exclui()
                    If .CR_Retorno = 0 Then
                        oAudit.CR_aNroModulo = HSIS.NroModulo
                        Call oAudit.CR_Registra("Registro Customização/Exclui: " & _
                                                txCstDescr.Text & "-" & _
                                                txCstTitulo.Text)
                        ' Reuses the Cancel branch to clear the frame, reset the toolbar and
                        ' reload the list so the deleted entry disappears.
                        Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
                    End If
                End With
                '------------------------------------------------------------------------
                'FUNCAO REGISTRA
                '------------------------------------------------------------------------
            Case "SALVA"
                If G_UsuarioControle = 1 Then
                    If Not CR_f76ChecaUsrPriv(P_Priv.Registro, CRSegMgr80.crEnumPrivilegios.crPrivInclusao, 0) Then Exit Sub
                End If
                ' Identification, title and executable are required, and the first empty one gets
                ' the focus; the command line may stay blank.
                If VB6Methods.Len6(txCstDescr.Text) = 0 Then
                    Call oErr.CR_Msg(24, 16, "Registra")
                    txCstDescr.SetFocus()
                    Exit Sub
                End If
                If VB6Methods.Len6(txCstTitulo.Text) = 0 Then
                    Call oErr.CR_Msg(24, 16, "Registra")
                    txCstTitulo.SetFocus()
                    Exit Sub
                End If
                If VB6Methods.Len6(txCstEXEC.Text) = 0 Then
                    Call oErr.CR_Msg(24, 16, "Registra")
                    txCstEXEC.SetFocus()
                    Exit Sub
                End If
                '---------------------------------------------------------------------------
                MousePointer = VBRUN.MousePointerConstants.vbHourglass
                lsHighPrivilege = ""
                ' The privilege string follows chkPriv index order, the _NNN suffix of each box.
                ' For example, checking only the first and third boxes gives "1010".
                ' sSetPrivilegios reads the characters back in the same order.
                For lnJ = 0 To 3
                    lsHighPrivilege = lsHighPrivilege & chkPriv(lnJ).Value
                Next
                '
                With oCustomMgr
                    ' The same register call serves both insert and edit, so saving also requires
                    ' the insertion privilege checked above.
                    .CR_NroModulo = cbModulo.ItemData(cbModulo.ListIndex)
                    .CR_Identificacao = txCstDescr.Text
                    .CR_Titulo = txCstTitulo.Text
                    .CR_Executavel = txCstEXEC.Text
                    .CR_LinhaComando = txCstLCom.Text
                    .CR_PrivilegiosPadrao = lsHighPrivilege
                    Call .CR_Registra()
                    If .CR_Retorno = 0 Then
                        oAudit.CR_aNroModulo = HSIS.NroModulo
                        Call oAudit.CR_Registra("Registro Customização/Inclui/Edita: " & _
                                                txCstDescr.Text & "-" & _
                                                txCstTitulo.Text)
                        Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
                    End If
                End With
                '------------------------------------------------------------------------
                'FUNCAO CANCELA
                '------------------------------------------------------------------------
            Case "CANCELA"
				' Clears the frame first, then reloads the list for the current combo module;
				' sMontaLista clears the frame again and sets the same toolbar state.
				Call sLimpaTela()
				Call CRTBAR1.CR_SetBarra("10222")
                Call sMontaLista()
        End Select
        '------------------------------------------------------------------------------------------------

L5:
        ' Both normal completion and the error path reach here, so the hourglass set by delete or
        ' save is always reset.
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        '------------------------------------------------------------------------
        Exit Sub
        '------------------------------------------------------------------------
L6:
        ' Any runtime error in a branch is shown with the caption "Operação", and then Resume L5
        ' continues at the pointer reset.
        Dim lnDummy As Short
        '
        lnDummy = oErr.CR_ExibeErros((Err.Number), (Err.Description), 16, "Operação", 0)
        Resume L5
        Resume
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        Dim liI As Short
        Dim lbOK As Boolean
        '------------------------------------------------------------------------
        setaHelpContextID(Me)
        On Error Resume Next
        '------------------------------------------------------------------------
        Top = 45
        Left = 45
        '------------------------------------------------------------------------

        Call CRTBAR1.CR_SetBarra("10222")
        lfLoading = True
        '
        '   Carga do combo box CBModulo
        For liI = 1 To 32
            ' Scans module numbers 1 to 32; an optional module is listed only when
            ' CR_f76ExisteModulo returns a non-empty string.
            lbOK = True
            If CR_vModulo(liI).Opcional Then
                If CR_f76ExisteModulo(liI) = "" Then
                    lbOK = False
                End If
            End If
            '
            If liI = 9 Or liI = 11 Or liI = 14 Or liI = 21 Then lbOK = False
            '
            If lbOK = True Then
                Call cbModulo.AddItem(CR_vModulo(liI).Nome, -1)
                cbModulo.ItemData(cbModulo.NewIndex) = liI
            End If
            '
        Next
        ' lfLoading is True here, so if this selection raises cbModulo_Click it only records
        ' liNroModulo, and the list is built once by the explicit call below.
        cbModulo.ListIndex = 0
        '
        Call sMontaLista()
        '
        '
        '----------------------------------------------
    End Sub

    Private Sub sSetPrivilegios(ByVal pPriv As String)
        Dim lnLenPriv, lnSeqI As Short
        Dim lsPriv As String
        '-----------------------------------------------------------
        On Error Resume Next
        '---------------------------------------
        lsPriv = pPriv
        ' Pads short strings with zeros so that four characters can always be read. For example,
        ' "1" becomes "1000", which ticks only chkPriv(0); characters beyond the fourth are
        ' ignored.
        lnLenPriv = VB6Methods.Len6(Trim(lsPriv))
        '
        If lnLenPriv < 4 Then
            lsPriv = lsPriv & VB6Methods.String6(4 - lnLenPriv, "0")
        End If
        '
        For lnSeqI = 1 To 4
            ' Each character is converted to a number and assigned directly as the checkbox Value.
            lnLenPriv = CShort(Mid(lsPriv, lnSeqI, 1))
            chkPriv(lnSeqI - 1).Value = lnLenPriv
        Next
        '-----------------------------------------------------------
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        '
        '---------------------------------------------------
        'FIM DE PROCEDIMENTO
        '---------------------------------------------------
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub List1_Click() Handles List1.Click
        Dim loDesc As CRCustom80.CRGerenciadorCustomizacao
        '-------------------------------------------
        On Error Resume Next
        Call sLimpaTela()
        ' Set after sLimpaTela, which would otherwise reset it to False, so filling the fields
        ' below does not trigger the editing toolbar state.
        lfLoading = True
        '-------------------------------------------
        txCstDescr.Text = List1.Text
        '-------------------------------------------
        loDesc = oCustomMgr
        loDesc.CR_NroModulo = cbModulo.ItemData(cbModulo.ListIndex)
        loDesc.CR_Identificacao = txCstDescr.Text
        '-------------------------
        loDesc.CR_UserSupervisor = 0
        ' False asks for a single entry by module and identification; if the lookup fails, the
        ' handler returns with the frame cleared and disabled.
        Call loDesc.CR_BuscaCustomizacao(False)
        '------------------------------------
        If loDesc.CR_Retorno <> 0 Then Exit Sub
        '------------------------------------
        loDesc.CR_UserSupervisor = HSIS.UsrNivel
        '
        frEdicao.Caption = "Edição"
        frEdicao.Enabled = True
        ' The identification is the record key, so it is locked while editing and opened only by
        ' the insert branch.
        txCstDescr.Enabled = False
        txCstTitulo.Text = loDesc.CR_Titulo
        txCstEXEC.Text = loDesc.CR_Executavel
        txCstLCom.Text = loDesc.CR_LinhaComando
        '
        Call sSetPrivilegios(loDesc.CR_PrivilegiosPadrao)
        '
        Call CRTBAR1.CR_SetBarra("20121")
        ' Released only after all fields and checkboxes are filled, so none of their change
        ' handlers ran during the load.
        lfLoading = False
        loDesc = Nothing
    End Sub

    Private Sub sLimpaTela()
        '---------------------------------
        lfLoading = True
        ' Disables the edit frame until an entry is loaded or Inclusão is chosen.
        frEdicao.Enabled = False
        frEdicao.Caption = "<>"
        txCstDescr.Text = ""
        txCstTitulo.Text = ""
        txCstEXEC.Text = ""
        txCstLCom.Text = ""
        '
        Me.chkPriv(0).Value = 1
        ' The default privilege set has only the first box ticked, which saves as "1000".
        Me.chkPriv(1).Value = 0
        Me.chkPriv(2).Value = 0
        Me.chkPriv(3).Value = 0
        '
        lfLoading = False
        '-----------------------------------------
    End Sub

    Private Sub sMontaLista()
        Dim loDesc As CRCustom80.CRGerenciadorCustomizacao
        '-------------------------------------------
        On Error GoTo L2
        '----------------------------------------------------------------------------------
        List1.Clear()
        Call sLimpaTela()
        '----------------------------------------------------------------------------------
        loDesc = oCustomMgr
        loDesc.CR_UserID = ""
        loDesc.CR_NroModulo = cbModulo.ItemData(cbModulo.ListIndex)
        loDesc.CR_UserSupervisor = 0
        ' True starts a list search; each CR_LeProximo advances to the next identification until
        ' CR_Retorno is no longer 0.
        Call loDesc.CR_BuscaCustomizacao(True)
        ' A return of 2 leaves List1 empty and ends the routine at once.
        If loDesc.CR_Retorno = 2 Then Exit Sub
        Do While loDesc.CR_Retorno = 0
            List1.AddItem(loDesc.CR_Identificacao, -1)
            Call loDesc.CR_LeProximo()
        Loop
        '-------------------------------------------
        loDesc.CR_UserSupervisor = HSIS.UsrNivel
        loDesc = Nothing
        '
        lfLoading = True
        ' Selects the first identification when the list has any entries; an empty list keeps
        ' ListIndex unset.
        If List1.ListCount > 0 Then
            List1.ListIndex = 0
        End If
        lfLoading = False
        ' Returns the toolbar to its browsing state "10222", the same state set at load and on
        ' cancel.
        Call CRTBAR1.CR_SetBarra("10222")
        Exit Sub
L2:
        Dim lbDummy As Short
        lbDummy = oErr.CR_ExibeErros((Err.Number), (Err.Description), 16, "Monta Lista", 0)
    End Sub

    ''' <summary>
    ''' This and the three handlers below switch the toolbar to the editing state "22011" only when
    ''' the user types, never while lfLoading is set.
    ''' </summary>
    Private Sub txCstDescr_Change() Handles txCstDescr.Change
        If Not lfLoading Then
            Call CRTBAR1.CR_SetBarra("22011")
        End If
    End Sub

	Private Sub txCstEXEC_Change() Handles txCstEXEC.Change
		If Not lfLoading Then
			Call CRTBAR1.CR_SetBarra("22011")
		End If
	End Sub

	Private Sub txCstLCom_Change() Handles txCstLCom.Change
		If Not lfLoading Then
			Call CRTBAR1.CR_SetBarra("22011")
		End If
	End Sub

	Private Sub txCstTitulo_Change() Handles txCstTitulo.Change
		If Not lfLoading Then
			Call CRTBAR1.CR_SetBarra("22011")
		End If
	End Sub
End Class
