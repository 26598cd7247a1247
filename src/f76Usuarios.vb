' Maintains user accounts: it lists them, edits one user's name, password, validity rules, status,
' type and e-mail, and links or unlinks access profiles. The toolbar drives the flow. Its buttons
' arrive in CRTBAR1_Clicado, which sets liModoEdicao and fills or clears the screen through
' sLimpaTela and sMostraTela. Field handlers re-enable saving unless lfLoading marks a fill done
' by the code itself. The selected account is kept in lsUsrID, which the list events set, and the
' single oUsr object serves the user list, the screen and the profile list. Profile additions go
' through the picklist PL1, whose answer arrives later in PL1_Change, and every successful change
' to a user or profile is written to the audit log and raises G_fPrivAlterado.
Partial Friend Class f76Usuarios
	Inherits VBLibrary.VB6Form
	
	Private oUsr As New CRSegMgr80.Usuario 'DLL com as classes do Usuario
	
	Private liModoEdicao As Short 'Modo de Edição Atual (0-Nenhum, 1-Inclui, 2-Altera, 3-Exclui)
	Private lsUsrID As String = "" 'Conta de Acesso do Usuário
	Private lsCodPerfil As String = "" 'Código do Perfil
	
	''' <summary>
	''' Set while the code itself fills controls, so the change and click handlers neither turn the
	''' save button back on nor, for the password box, flag a new password.
	''' </summary>
	Private lfLoading As Boolean 
	
	Private lfSenhaNova As Boolean 'Indica se o conteúdo da senha foi alterado ou não
	''' <summary>
	''' Filled by sMostraTela with the stored value, or by SALVA with the encrypted new password,
	''' and written back by SALVA; an edit with no retyped password writes the loaded value back
	''' unchanged.
	''' </summary>
	Private sSenha As String = "" 'Guarda a identificação da senha do usuário
	Private sSenhaNova As String = "" 'Primeira digitação da senha nova, à espera da confirmação
	Private fSenhaValidada As Boolean 'A primeira digitação da senha nova foi aceita
	Private iTipoRateioProjeto As Short 'Identifica opção do módulo com mesmo nome
	Private oPerfil As New CRSegMgr80.Perfil
	Private oEmlCtrAvs As New o77EmlControleAviso 'variável da classe de armazenamento do controle do envio da e-mail letter
	Private sCodUsrCtrAvs As String = "" 'Variável que recebe o código do usuário que receberá a e-mail letter
	Private sAtuAutomaticas As String = "" 'Variável que recebe opção de fad que informa se o módulo de atualizações está apto a receber atualizações automáticas
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponents()
		' The toolbar event has no Handles clause, so it is wired here once the controls exist.
		AddHandler CRTBAR1.Clicado, AddressOf CRTBAR1_Clicado
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		opTpUsuario = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opTpUsuario_000, opTpUsuario_001})
		MyBase.ObjectIsInitializing = False
	End Sub
	
	''' <summary>
	''' Walks oUsr like a cursor: Busca(True) opens the list and BuscaProximoUsuario advances it
	''' until Retorno turns nonzero, so an empty result leaves the list empty.
	''' </summary>
	Private Sub sMostraUsuarios()
		On Error Resume Next
		List1.Clear()
		With oUsr
			.TipoRateioProjeto = iTipoRateioProjeto
			Call .Busca(True)
		End With
		While oUsr.Retorno = 0
			
			' With the box checked, only rows whose Situacao is 0 are listed; otherwise every row
			' is shown.
			If chkSomenteAtivos.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
				If oUsr.Situacao = 0 Then
					' When G_UsuarioControle is not 0, each code gets a four-character prefix,
					' "(S) " for TipoUsuario 0 and "(C) " otherwise, which List1_Click and
					' List1_DblClick later remove with Mid(..., 5).
					If G_UsuarioControle = 0 Then
						List1.AddItem(oUsr.Codigo, -1)
					Else
						If oUsr.TipoUsuario = 0 Then
							List1.AddItem("(S) " & oUsr.Codigo, -1)
						Else
							List1.AddItem("(C) " & oUsr.Codigo, -1)
						End If
					End If
				End If
			Else
				If G_UsuarioControle = 0 Then
					List1.AddItem(oUsr.Codigo, -1)
				Else
					If oUsr.TipoUsuario = 0 Then
						List1.AddItem("(S) " & oUsr.Codigo, -1)
					Else
						List1.AddItem("(C) " & oUsr.Codigo, -1)
					End If
				End If
			End If
			
			Call oUsr.BuscaProximoUsuario()
			' Lets pending window messages run between rows, so a long list does not freeze the
			' form.
			VBLibrary.VB6Methods.DoEvents6()
		End While
		' Selecting the first row raises List1_Click, which sets lsUsrID; callers set lfLoading
		' around this so that the click leaves the toolbar alone.
		If List1.ListCount > 0 Then List1.ListIndex = 0
	End Sub
	
	Private Sub sLimpaTela()

        ' Guarded by lfLoading, so clearing the boxes does not trigger their change handlers into
        ' enabling save.
        lfLoading = True
        txUsrID.Text = ""
        txUsrID.Enabled = True
        txUsrNome.Text = ""
        txSenha.Text = ""
        txEmailUsuario.Text = ""
        chkTipoValidade.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
        txPrazoValidade.Text = CStr(0)
        txValidadeMinima.Text = CStr(0)
        chkTrocaProxAcesso.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
        chkInativo.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
        List2.Clear()
        cmdPerfilInclui.Enabled = False 'Apenas limpa, por segurança, processos de manutenção nos perfis
        cmdPerfilExclui.Enabled = False 'são controlados apenas pelo processo Usuários e Perfis
        chkAdmAtu.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
        lfLoading = False
	End Sub
	
	Private Sub chkInativo_Click() Handles chkInativo.Click
		If Not lfLoading Then
			Call CRTBAR1.CR_SetBarra("2221102")
		End If
	End Sub
	
	Private Sub chkSomenteAtivos_Click() Handles chkSomenteAtivos.Click
		Call sMostraUsuarios()
	End Sub
	
	''' <summary>
	''' A checked box disables the period and minimum-validity fields and the next-access option,
	''' and both branches uncheck that option.
	''' </summary>
	Private Sub chkTipoValidade_Click() Handles chkTipoValidade.Click
		If chkTipoValidade.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
			Label3.Enabled = False
			Label5.Enabled = False
			txPrazoValidade.Enabled = False
			Label6.Enabled = False
			Label8.Enabled = False
			txValidadeMinima.Enabled = False
			chkTrocaProxAcesso.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkTrocaProxAcesso.Enabled = False
		Else
			Label3.Enabled = True
			Label5.Enabled = True
			txPrazoValidade.Enabled = True
			Label6.Enabled = True
			Label8.Enabled = True
			txValidadeMinima.Enabled = True
			chkTrocaProxAcesso.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkTrocaProxAcesso.Enabled = True
		End If
		If Not lfLoading Then
			Call CRTBAR1.CR_SetBarra("2221102")
		End If
	End Sub
	
	Private Sub chkTrocaProxAcesso_Click() Handles chkTrocaProxAcesso.Click
		If Not lfLoading Then
			Call CRTBAR1.CR_SetBarra("2221102")
		End If
	End Sub
	
	''' <summary>
	''' Removes the profile whose code List2_Click stored in lsCodPerfil from lsUsrID, then reloads
	''' List2; on a nonzero Retorno nothing is logged or reloaded.
	''' </summary>
	Private Sub cmdPerfilExclui_Click() Handles cmdPerfilExclui.Click
		If G_UsuarioControle = 1 Then
			If opTpUsuario(0).Value = True Then
				If Not CR_f76ChecaUsrPriv(P_Priv.UsuariosSist, CRSegMgr80.crEnumPrivilegios.crPrivInclusao, 0) Then
					Exit Sub
				End If
			Else
				If Not CR_f76ChecaUsrPriv(P_Priv.UsuariosCtrl, CRSegMgr80.crEnumPrivilegios.crPrivInclusao, 0) Then
					Exit Sub
				End If
			End If
		End If
		
		With oUsr
			Call .RemovePerfil(lsUsrID, lsCodPerfil)
			If oUsr.Retorno = 0 Then
				G_fPrivAlterado = True
				oAudit.CR_aNroModulo = HSIS.NroModulo
				Call oAudit.CR_Registra("Cad. Usuários/Remove Perfil: " & UCase(txUsrID.Text) & "-" & txUsrNome.Text & "-" & lsCodPerfil)
				Call sCarregaPerfis()
			End If
		End With
	End Sub

    ''' <summary>
    ''' Both profile buttons check the inclusion right of the user type on screen before doing
    ''' anything.
    ''' </summary>
    Private Sub cmdPerfilInclui_Click() Handles cmdPerfilInclui.Click
        Dim sSql As String = ""
        If G_UsuarioControle = 1 Then
            If opTpUsuario(0).Value = True Then
                If Not CR_f76ChecaUsrPriv(P_Priv.UsuariosSist, CRSegMgr80.crEnumPrivilegios.crPrivInclusao, 0) Then
                    Exit Sub
                End If
            Else
                If Not CR_f76ChecaUsrPriv(P_Priv.UsuariosCtrl, CRSegMgr80.crEnumPrivilegios.crPrivInclusao, 0) Then
                    Exit Sub
                End If
            End If
        End If
        ' For this custom id, the data is handed to a modal linking form through globals and the
        ' profile list is reloaded afterwards; every other install uses the picklist.
        If HSIS.CustomID = "CST0004" Then
            G_sCodUsuario = txUsrID.Text
            G_sNomeUsuario = txUsrNome.Text
            If G_UsuarioControle = 0 Then
                G_TipoUsuario = 0
            Else
                If opTpUsuario(0).Value = True Then
                    G_TipoUsuario = 0
                Else
                    G_TipoUsuario = 1
                End If
            End If
            My.Forms.f76UsuarioVinculaPerfil.Show(1, Nothing)
            Call sCarregaPerfis()
        Else
            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
            With PL1
                .Tipo = CRPLst80.crEnumTipoPickList.crPLTabela
                .TituloCol1 = "Código"
                .TituloCol2 = "Denominação"
                .Campo1 = "Codigo"
                .Campo2 = "Denominacao"

                If G_UsuarioControle = 0 Then
                    sSql = "SIS_PERFIL"
                    If oModObj.CR_f77ExisteColunaTabela("SIS_PERFIL", "Desabilitado") = True Then
                        sSql = sSql & " WHERE Desabilitado = 0 OR Desabilitado is Null"
                    End If
                    .Sql = sSql
                Else
                    ' Example for a control-user install with the Desabilitado column and the
                    ' first type chosen: "SIS_PERFIL WHERE (Desabilitado = 0 OR Desabilitado is
                    ' Null) AND  (TipoPerfil = 0 OR TipoPerfil is Null)".
                    sSql = "SIS_PERFIL WHERE"
                    If oModObj.CR_f77ExisteColunaTabela("SIS_PERFIL", "Desabilitado") = True Then
                        sSql = sSql & " (Desabilitado = 0 OR Desabilitado is Null) AND "
                    End If
                    If opTpUsuario(0).Value = True Then
                        sSql = sSql & " (TipoPerfil = 0 OR TipoPerfil is Null)"
                    Else
                        sSql = sSql & " TipoPerfil = 1"
                    End If
                    .Sql = sSql
                End If
                .SqlOrdAlfa = "Denominacao"
                .SqlOrdCod = "Codigo"
                ' The chosen code arrives in PL1_Change; the hourglass set above is reset there or
                ' in PL1_TrapError.
                Call .Ativa()
            End With
        End If
    End Sub
	
	Private Sub cmdTipoAprovador_Click() Handles cmdTipoAprovador.Click
		My.Forms.f77TipoAprovador.Show(0, Nothing)
	End Sub
	
	''' <summary>
	''' Runs each toolbar button by its Key; any error is shown and the mouse pointer is restored at
	''' Sai.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button)
		Dim sOper As String

		On Error GoTo TrataErro

		Select Case Button.Key
			Case "SAI"
				' The close goes through Form_QueryUnload, which offers to save pending changes.
				VBLibrary.VB6Methods.Unload6(Me)
				Exit Sub

			Case "INCLUI"
				If Not fTemPrivilegio(CRSegMgr80.crEnumPrivilegios.crPrivInclusao) Then Exit Sub
				Call sLimpaTela()
				' 1 marks insertion, which SALVA uses to require a password and to pass 1 to
				' Salva.
				liModoEdicao = 1
				lfSenhaNova = False
				Call sReiniciaSenha()
				frEdicao.Caption = "Inclusão"
				frEdicao.Enabled = True
				frTipoUsuario.Enabled = True
				Call CRTBAR1.CR_SetBarra("2221102")
				txUsrID.SetFocus()

			Case "EDITA"
				If Not fTemPrivilegio(CRSegMgr80.crEnumPrivilegios.crPrivInclusao) Then Exit Sub
				' Editing and deleting need an account already selected in the list.
				If lsUsrID.Trim = "" Then Exit Sub
				liModoEdicao = 2
				lfSenhaNova = False
				Call sReiniciaSenha()
				Call sMostraTela()
				frEdicao.Caption = "Edição"
				frEdicao.Enabled = True
				Call CRTBAR1.CR_SetBarra("2112101")
				txUsrNome.SetFocus()

			Case "EXCLUI"
				If Not fTemPrivilegio(CRSegMgr80.crEnumPrivilegios.crPrivExclusao) Then Exit Sub
				If lsUsrID.Trim = "" Then Exit Sub
				' 6 is vbYes; any other answer leaves the account untouched.
				If oErr.CR_Msg(12, 292, "Exclusão") <> 6 Then Exit Sub
				MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				With oUsr
					.Codigo = lsUsrID.Trim
					.Exclui()
					If .Retorno <> 0 Then
						Call oErr.CR_Msg(.Retorno, 16, "Exclusão")
					Else
						G_fPrivAlterado = True
						oAudit.CR_aNroModulo = HSIS.NroModulo
						Call oAudit.CR_Registra("Cad. Usuários/Exclui: " & UCase(lsUsrID.Trim))
						' Clicking Cancel clears the screen and reloads the list, so the deleted
						' account disappears.
						Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
					End If
				End With

			Case "SALVA"
				' Nothing is saved outside insert or edit mode.
				If liModoEdicao = 0 Then Exit Sub
				If Not fTemPrivilegio(CRSegMgr80.crEnumPrivilegios.crPrivInclusao) Then Exit Sub
				If txUsrID.Text.Trim = "" Then
					Call oErr.CR_Msg(24, 16, "Crítica")
					txUsrID.SetFocus()
					Exit Sub
				End If
				If txUsrNome.Text.Trim = "" Then
					Call oErr.CR_Msg(24, 16, "Crítica")
					txUsrNome.SetFocus()
					Exit Sub
				End If
				' A new or retyped password is entered twice, as the administrator's is: the first
				' pass validates and keeps it, the second must match before anything is written.
				If liModoEdicao = 1 Or lfSenhaNova Then
					If txSenha.Text.Trim = "" Then
						Call oErr.CR_ExibeErros(520, "", vbCritical, "Crítica", 1)
						Call sReiniciaSenha()
						txSenha.SetFocus()
						Exit Sub
					End If
					If Not fSenhaValidada Then
						' First pass: the password is checked against the rules for this account,
						' kept in sSenhaNova, and the box is emptied for the confirmation.
						If Not oLogin.CR_ValidaSenha(txSenha.Text, txUsrID.Text.Trim) Then
							txSenha.SetFocus()
							Exit Sub
						End If
						sSenhaNova = txSenha.Text
						fSenhaValidada = True
						Call oErr.CR_ExibeErros(1041, "", vbOKOnly, "Crítica", 1)
						' Clearing the box runs txSenha_Change, which only sets lfSenhaNova and
						' the toolbar again, so the next save returns here with fSenhaValidada
						' True.
						txSenha.Text = ""
						txSenha.SetFocus()
						Exit Sub
					End If
					' A mismatch drops the first entry as well, so both entries must be typed
					' again.
					If txSenha.Text <> sSenhaNova Then
						Call oErr.CR_ExibeErros(1042, "", vbCritical, "Crítica", 1)
						Call sReiniciaSenha()
						txSenha.Text = ""
						txSenha.SetFocus()
						Exit Sub
					End If
					' An empty result from the encryption counts as a failure and stops the save.
					sSenha = oLogin.CR_EncriptaSenha(sSenhaNova)
					If sSenha = "" Then
						Call oErr.CR_ExibeErros(1021, "", vbCritical, "Crítica", 1)
						Call sReiniciaSenha()
						Exit Sub
					End If
				End If
				MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				With oUsr
					.Codigo = txUsrID.Text.Trim
					.Nome = txUsrNome.Text
					.Senha = sSenha
					.SenhaTipoValidade = chkTipoValidade.Value
					' Val reads the leading number: "30" gives 30 and an empty box gives 0.
					.SenhaPrazoValidade = CShort(Val(txPrazoValidade.Text))
					.SenhaValidadeMinima = CShort(Val(txValidadeMinima.Text))
					.SenhaTrocaProxAcesso = chkTrocaProxAcesso.Value
					.Situacao = chkInativo.Value
					' Type 1 when the second option is chosen, otherwise 0.
					.TipoUsuario = IIf(opTpUsuario(1).Value, 1, 0)
					.Email = txEmailUsuario.Text
					' Without option 9/27 the box is hidden: an edited user keeps the stored flag.
					If sAtuAutomaticas.Trim = "1" Or liModoEdicao = 1 Then .AdmAtualizacoes = chkAdmAtu.Value
					.TipoRateioProjeto = iTipoRateioProjeto
					' Passes 1 when inserting and 0 when updating.
					.Salva(IIf(liModoEdicao = 1, 1, 0))
					If .Retorno <> 0 Then
						Call oErr.CR_Msg(.Retorno, 16, "Gravação")
						' Leaving the Select skips the audit entry, the e-mail letter and the
						' cancel click, so the screen stays in edit mode for a correction.
						Exit Select
					End If
					sOper = IIf(liModoEdicao = 1, "Inclui", "Altera")
					oAudit.CR_aNroModulo = HSIS.NroModulo
					Call oAudit.CR_Registra("Cad. Usuários/" & sOper & ": " & UCase(.Codigo) & "-" & .Nome)
				End With
				' The user of option 9/18 receives the e-mail letter at the address saved here.
				If sCodUsrCtrAvs.Trim <> "" And UCase(sCodUsrCtrAvs.Trim) = UCase(txUsrID.Text.Trim) Then
					With oEmlCtrAvs
						.CodUsuario = txUsrID.Text.Trim
						.Email = txEmailUsuario.Text
						Call .Salva()
					End With
				End If
				' Cancel resets the mode and the password state and reloads the list.
				Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)

			Case "CANCELA"
				Call sLimpaTela()
				txUsrID.Enabled = False
				liModoEdicao = 0
				lfSenhaNova = False
				Call sReiniciaSenha()
				frEdicao.Caption = "<>"
				frEdicao.Enabled = False
				frTipoUsuario.Enabled = True
				Call CRTBAR1.CR_SetBarra("1222201")
				' Keeps the list's first-row click from changing the toolbar state just set.
				lfLoading = True
				Call sMostraUsuarios()
				lfLoading = False

			Case "IMPRIME"
				' The selected account reaches the modal print form through the global G_sUsrID.
				G_sUsrID = lsUsrID.Trim
				f76UsuarioPermissaoImp.Show(1, Nothing)
		End Select

Sai:
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub

TrataErro:
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		Resume Sai
	End Sub

	''' <summary>Drops a first password entry, so the next save starts the confirmation again.</summary>
	Private Sub sReiniciaSenha()
		fSenhaValidada = False
		sSenhaNova = ""
	End Sub

	''' <summary>
	''' Only control users are checked, against the right of the user type on screen, as the profile
	''' buttons do.
	''' </summary>
	Private Function fTemPrivilegio(ByVal pTipo As CRSegMgr80.crEnumPrivilegios) As Boolean
		' Starts as True, so when G_UsuarioControle is not 1 every operation is allowed without a
		' check.
		fTemPrivilegio = True
		If G_UsuarioControle = 1 Then
			If opTpUsuario(0).Value = True Then
				fTemPrivilegio = CR_f76ChecaUsrPriv(P_Priv.UsuariosSist, pTipo, 0)
			Else
				fTemPrivilegio = CR_f76ChecaUsrPriv(P_Priv.UsuariosCtrl, pTipo, 0)
			End If
		End If
	End Function

	''' <summary>
	''' Positions the form, wires the database connection into the e-mail letter store and the
	''' picklist, reads module options 9/18 and 9/27, and adjusts the controls before loading the
	''' list.
	''' </summary>
	Private Sub Form_Load() Handles MyBase.Load
		Call setaHelpContextID(Me)
		On Error GoTo TrataErro
		Top = 45
		Left = 45
		Call CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        Call CRTBAR1.CR_SetBarra("1222201")
		lblSenha.Caption = "(De " & CStr(G_TamMinSenha) & " até 10 caracteres)"
		
		'Definições para o mailletter
		With oEmlCtrAvs
			.BDConexao = HSIS.BDConexao
			.BDClasse = HSIS.BDClasse
		End With
		
		With PL1
			.DBClasse = HSIS.BDClasse
			.DBConexao = HSIS.BDConexao
		End With
		
		
		Call oFAD.CR_fGetOpcaoModulo(9, 18, sCodUsrCtrAvs)
		
		Call oFAD.CR_fGetOpcaoModulo(9, 27, sAtuAutomaticas)


        ' The administrator box appears only when option 9/27 is "1" and the table has the
        ' AdmAtualizacoes column.
        If sAtuAutomaticas.Trim = "1" AndAlso oModObj.CR_f77ExisteColunaTabela("SIS_USUARIO", "AdmAtualizacoes") Then
            chkAdmAtu.Visible = True
        End If

        iTipoRateioProjeto = 1 'fixado pois antes era lido via opção do módulo que não existe e estourava erro
        lblEmailUsuario.Visible = True
        txEmailUsuario.Visible = True
        frValSenha.Top = 2640 'valor padrão é 2880
        ' A non-administrator without the right for one user type gets the other type selected and
        ' locked.
        If G_UsuarioControle = 1 Then
            frTipoUsuario.Visible = True
            If Not HSIS.SysAdmin Then
                If Not UsuariosSistema Then
                    opTpUsuario(1).Value = True
                    opTpUsuario(0).Enabled = False
                End If
                If Not UsuariosControle Then
                    opTpUsuario(0).Value = True
                    opTpUsuario(1).Enabled = False
                End If
            End If
        Else
            frTipoUsuario.Visible = False
        End If
        If HSIS.CustomID = "CST0021" Then
            cmdTipoAprovador.Visible = True
            List1.Height = 3765
        Else
            cmdTipoAprovador.Visible = False
        End If

        'CST0106 e CST0139
        If HSIS.CustomID = "CST0139" Or HSIS.CustomID = "CST0106" Then
            ' Allows longer account codes for these custom ids.
            Me.txUsrID.MaxLength = 64
        End If

        liModoEdicao = 0
		' Guarded by lfLoading so that the first-row click does not change the initial toolbar.
		lfLoading = True
		lfSenhaNova = False
		G_iUsrTlAtiva = 0
		Call sMostraUsuarios()
		lfLoading = False
		Exit Sub
		
' Any error while loading is shown and the form is closed.
TrataErro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Cadastro de Usuários", 0)
        VBLibrary.VB6Methods.Unload6(Me)
		
	End Sub
	
    ''' <summary>
    ''' If save is still enabled, there are unsaved changes; answering yes (6) cancels the close and
    ''' runs the save instead.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crTBSalva) Then
            If oErr.CR_Msg(1, 36, "Saída") = 6 Then
                Cancel = True
                Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBSalva)
            End If
        End If
    End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
    ''' <summary>
    ''' Loads lsUsrID through oUsr.Busca(False) and fills the screen; a nonzero Retorno leaves the
    ''' fields as they were, and lfLoading and the pointer are always restored at Sair.
    ''' </summary>
    Private Sub sMostraTela()
        On Error GoTo TrataErro
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        lfLoading = True

        txUsrID.Text = lsUsrID.Trim
        With oUsr
            .Codigo = lsUsrID.Trim
            .TipoRateioProjeto = iTipoRateioProjeto
            .Busca(False)
            If .Retorno = 0 Then
                txUsrNome.Text = .Nome
                sSenha = .Senha
                ' Loaded with lfLoading set, so showing the stored value does not count as a new
                ' password.
                txSenha.Text = sSenha
                chkTipoValidade.Value = .SenhaTipoValidade
                txPrazoValidade.Text = CStr(.SenhaPrazoValidade)
                txValidadeMinima.Text = CStr(.SenhaValidadeMinima)
                chkTrocaProxAcesso.Value = .SenhaTrocaProxAcesso
                chkInativo.Value = .Situacao
                If .TipoUsuario = 0 Then
                    opTpUsuario(0).Value = True
                Else
                    opTpUsuario(1).Value = True
                End If
                If iTipoRateioProjeto = 1 Then 'Só habilita se estiver configurado.
                    txEmailUsuario.Text = .Email
                Else
                    txEmailUsuario.Text = ""
                End If
                ' The stored administrator flag is shown only when option 9/27 is "1"; SALVA
                ' writes it back under the same condition.
                If sAtuAutomaticas.Trim = "1" Then chkAdmAtu.Value = .AdmAtualizacoes
                ' An existing user's type and code are locked; only INCLUI enables them again.
                frTipoUsuario.Enabled = False
                Call sCarregaPerfis()
                txUsrID.Enabled = False
            End If
        End With

Sair:
        lfLoading = False
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume Sair
    End Sub

    ''' <summary>
    ''' Lists the profiles of the user last loaded into oUsr, looking up each code in oPerfil to get
    ''' its name, and enables the include button when done.
    ''' </summary>
    Private Sub sCarregaPerfis()
        List2.Clear()
        With oUsr
            Call .BuscaPerfil(True)
            While oUsr.Retorno = 0
                With oPerfil
                    .Codigo = oUsr.CodPerfil.Trim
                    Call .Busca(False)
                    ' The code is padded to 10 characters before the name: "ADM" becomes "ADM"
                    ' plus seven spaces and then the name, which List2_Click splits at the first
                    ' double space.
                    List2.AddItem(oUsr.CodPerfil & Space(10 - VBLibrary.VB6Methods.Len6(oUsr.CodPerfil)) & oPerfil.Denominacao, -1)
                End With
                Call .BuscaProximoPerfil()
                VBLibrary.VB6Methods.DoEvents6()
            End While
        End With
        cmdPerfilInclui.Enabled = True
    End Sub
	
	''' <summary>
	''' Only the code and type are taken here; the screen is filled only through EDITA.
	''' </summary>
	Private Sub List1_Click() Handles List1.Click
		If List1.ListCount = 0 Then Exit Sub
		'NÃO MOSTRA OS DADOS NESTE EVENTO! SE ESTIVER INCLUINDO, ELE CAUSA PROBLEMA
		If G_UsuarioControle = 1 Then
			' "(S) JOAO" gives "JOAO", since the prefix takes four characters.
			lsUsrID = Mid(List1.List(List1.ListIndex), 5)
		Else
			lsUsrID = List1.List(List1.ListIndex)
		End If
		txUsrID.Text = lsUsrID.Trim
		If G_UsuarioControle = 1 Then
			If Strings.Left(List1.List(List1.ListIndex), 3) = "(S)" Then
				opTpUsuario(0).Value = True
			Else
				opTpUsuario(1).Value = True
			End If
		End If
		
		If Not lfLoading Then
			Call CRTBAR1.CR_SetBarra("2112101")
		End If
	End Sub
	
	''' <summary>
	''' Selects the row's account and clicks the edit button, which loads it into the screen.
	''' </summary>
	Private Sub List1_DblClick() Handles List1.DblClick
		If List1.ListCount = 0 Then Exit Sub

        If G_UsuarioControle = 1 Then
            lsUsrID = Mid(List1.List(List1.ListIndex), 5)
        Else
            lsUsrID = List1.List(List1.ListIndex)
        End If
        lfSenhaNova = False

        Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crAlterar)
    End Sub
	
	''' <summary>
	''' Takes the profile code from the padded row: for "ADM" plus spaces and a name, the double
	''' space is found at position 4 and the first 3 characters are kept.
	''' </summary>
	Private Sub List2_Click() Handles List2.Click
		On Error Resume Next
        Dim iPos As Short
		
		If List2.ListCount = 0 Then Exit Sub
		iPos = InStr(1, List2.List(List2.ListIndex), "  ")
		lsCodPerfil = Mid(List2.List(List2.ListIndex), 1, iPos - 1)
		If Not lfLoading Then
			cmdPerfilExclui.Enabled = True
		End If
	End Sub
	
	''' <summary>
	''' Status True means a profile was chosen in the picklist; it is linked to lsUsrID, logged and
	''' the list reloaded, and a failed link leaves everything unchanged.
	''' </summary>
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
		If Status = True Then
			lsCodPerfil = PL1.Retorno1
            With oUsr
                Call .IncluiPerfil(lsUsrID, lsCodPerfil)
                If oUsr.Retorno = 0 Then
                    G_fPrivAlterado = True
                    oAudit.CR_aNroModulo = HSIS.NroModulo
                    Call oAudit.CR_Registra("Cad. Usuários/Inclui Perfil: " & UCase(txUsrID.Text) & "-" & txUsrNome.Text & "-" & lsCodPerfil)
                    Call sCarregaPerfis()
                End If
            End With
		End If
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
		Call oErr.CR_ExibeErros(CodErro, Descricao, 16, "Picklist", 0)
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	Private Sub txEmailUsuario_Change() Handles txEmailUsuario.Change
		If Not lfLoading Then
			Call CRTBAR1.CR_SetBarra("2221102")
		End If
	End Sub
	
	Private Sub txPrazoValidade_Change() Handles txPrazoValidade.Change
		If Not lfLoading Then
			Call CRTBAR1.CR_SetBarra("2221102")
		End If
	End Sub
	
	''' <summary>
	''' Enter (13), comma (44) and period (46) are discarded, so the period holds a whole number for
	''' Val in SALVA.
	''' </summary>
	Private Sub txPrazoValidade_KeyPress(ByRef KeyAscii As Short) Handles txPrazoValidade.KeyPress
		If KeyAscii = 13 Then KeyAscii = 0
		If KeyAscii = 44 Then KeyAscii = 0
		If KeyAscii = 46 Then KeyAscii = 0
	End Sub
	
	Private Sub txUsrNome_Change() Handles txUsrNome.Change
		If Not lfLoading Then
			Call CRTBAR1.CR_SetBarra("2221102")
		End If
	End Sub
	
	''' <summary>
	''' Any typed change marks the password as new, so SALVA requires the double entry even when
	''' editing.
	''' </summary>
	Private Sub txSenha_Change() Handles txSenha.Change
		If Not lfLoading Then
			Call CRTBAR1.CR_SetBarra("2221102")
			lfSenhaNova = True
		End If
	End Sub
	
	Private Sub txValidadeMinima_Change() Handles txValidadeMinima.Change
		If Not lfLoading Then
			Call CRTBAR1.CR_SetBarra("2221102")
		End If
	End Sub
	
	Private Sub txValidadeMinima_KeyPress(ByRef KeyAscii As Short) Handles txValidadeMinima.KeyPress
		If KeyAscii = 13 Then KeyAscii = 0
		If KeyAscii = 44 Then KeyAscii = 0
		If KeyAscii = 46 Then KeyAscii = 0
	End Sub
	
	Private Sub chkAdmAtu_Click() Handles chkAdmAtu.Click
		If Not lfLoading Then
			Call CRTBAR1.CR_SetBarra("2221102")
		End If
	End Sub
End Class
