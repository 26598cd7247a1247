' Maintains the access profiles: lists them in gdPerfil, loads the one picked into the edit frame,
' and saves or deletes it through the shared Perfil object oPerfil. Toolbar clicks arrive in
' CRTBAR1_Clicado, which moves liModoEdicao between 0 (idle or showing a row), 1 (editing) and 2
' (including). Grid clicks fill the fields and the G_GEN profile values. The four privilege boxes
' travel as a string of one digit per box in G_GEN.G_sPrivPerfil, which sSetPrivilegios writes
' back to the boxes while also deciding which controls are enabled. lfLoading is raised while code
' fills fields, so the change handlers that test it leave the toolbar alone.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports adodb
Imports CRSegMgr80
Partial Friend Class f76Perfis
	Inherits VB6Form

    ''' <summary>
    ''' Mode 0 is set by CANCELA, Form_Load and briefly inside EDITA; SALVA calls Salva(1) and
    ''' upper-cases the code only in mode 2, and sSetPrivilegios enables the linked-dialog buttons
    ''' in every mode but 1.
    ''' </summary>
    Private liModoEdicao As Short 'controla o modo de edição (1=atualizando ou 2=incluindo)
    ''' <summary>
    ''' Set by sLimpaTela and gdPerfil_Click around their field writes; only the handlers that test
    ''' it skip their toolbar switch.
    ''' </summary>
    Private lfLoading As Boolean 'controla o evento Change
    ''' <summary>
    ''' Code of the last grid row chosen by click or double-click, copied to txCodPerfil and
    ''' G_GEN.G_sCodPerfil.
    ''' </summary>
    Private sCodPerfil As String = ""
    ''' <summary>
    ''' A single object serves every Busca, LeProximo, Salva and Exclui; after each call its Retorno
    ''' is read, where 0 means the call worked and, in the read loop, that a record is current.
    ''' </summary>
    Private oPerfil As CRSegMgr80.Perfil = New CRSegMgr80.Perfil

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
        ' The toolbar event is wired here by AddHandler rather than Handles; every toolbar action
        ' is routed through CRTBAR1_Clicado.
        AddHandler CRTBAR1.Clicado, AddressOf CRTBAR1_Clicado
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        opTpPerfil = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {opTpPerfil_001, opTpPerfil_000})
        chkPriv = New VB6ControlArray(Of VB6CheckBox)(New VB6CheckBox() {chkPriv_000, chkPriv_003, chkPriv_002, chkPriv_001})
        Me.ObjectIsInitializing = False
    End Sub

	''' <summary>
	''' A user change puts the toolbar into the same pattern INCLUI sets, with the longer pattern
	''' when CustomID is CST0004.
	''' </summary>
	Private Sub chkDesabilitado_Click() Handles chkDesabilitado.Click
		If (lfLoading = False) Then
			If HSIS.CustomID = "CST0004" Then
				CRTBAR1.CR_SetBarra("2221102")
			Else
				CRTBAR1.CR_SetBarra("22211")
			End If
		End If
	End Sub
	
	''' <summary>
	''' Same toolbar switch as the other edit handlers, but without the lfLoading test.
	''' </summary>
	Private Sub chkExecSP_Click() Handles chkExecSP.Click
		If HSIS.CustomID = "CST0004" Then
			CRTBAR1.CR_SetBarra("2221102")
		Else
			CRTBAR1.CR_SetBarra("22211")
		End If
	End Sub
	
	Private Sub chkPerfilBasico_Click() Handles chkPerfilBasico.Click
		If (lfLoading = False) Then
			If HSIS.CustomID = "CST0004" Then
				CRTBAR1.CR_SetBarra("2221102")
			Else
				CRTBAR1.CR_SetBarra("22211")
			End If
		End If
	End Sub
	
	''' <summary>
	''' Rebuilds G_sPrivPerfil from the boxes, one digit per box in index order; boxes 0 and 1
	''' checked give "1100". That string is what chkSupervisor_Click later passes back to
	''' sSetPrivilegios.
	''' </summary>
	Private Sub chkPriv_Click(ByRef Index As Short)
		Dim i As Short
        G_GEN.G_sPrivPerfil = "" 'atualiza a variável com os privilégios
		For i = 0 To 3
			G_GEN.G_sPrivPerfil = G_GEN.G_sPrivPerfil & CStr(chkPriv(i).Value)
		Next i
		If HSIS.CustomID = "CST0004" Then
			CRTBAR1.CR_SetBarra("2221102")
		Else
			CRTBAR1.CR_SetBarra("22211")
		End If
		
	End Sub
	
	''' <summary>
	''' Every linked-dialog button is disabled first and re-enabled only for a non-supervisor
	''' outside mode 1. A supervisor gets "1111" whatever pPriv holds, with ExecSP forced on, basic
	''' profile cleared and frPriv disabled. The privilege boxes, chkExecSP and chkPerfilBasico then
	''' copy frPriv's enabled state, and the string is padded and written to chkPriv.
	''' </summary>
	Private Sub sSetPrivilegios(ByVal pPriv As String)
		On Error Resume Next
		
		
		Dim iPrivAtu As Short
		Dim iCount As Short
		
		Dim iTamPriv As Short
		
		Dim sPrivAdicional As String '----> Privilégios adicionais que serão concedidos para usuários Gerenciadores
        sPrivAdicional = ""

		'configura o enabled dos objetos que não dependem do tipo de perfil
        cmdEmpresas.Enabled = False
        cmdModulos.Enabled = False
        cmdRecursos.Enabled = False
        cmdTpPessoas.Enabled = False
        cmdCopia.Enabled = False
        cmdCopiaPerfilBasico.Enabled = False
        cmdTpFolha.Enabled = False
        cmdRestrHorario.Enabled = False

        If G_GEN.G_UsuarioControle = 0 Then
			'SUPERVISOR -> TODOS OS PRIVILÉGIOS ESTÃO LIBERADOS PARA TODOS OS OBJETOS DO SISTEMA DE CONTROLE
            If chkSupervisor.Value = 1 Then
                ' The supervisor branch ignores pPriv, so a supervisor always shows all four boxes
                ' checked.
                sPrivAdicional = "1111" 'concede todos os privilégios de acesso
                chkExecSP.Value = 1 'concede acesso a atualização e ao dicionário
                chkExecSP.Enabled = False
                chkPerfilBasico.Value = 0 'desmarca os perfis básicos
                chkPerfilBasico.Enabled = False
                frPriv.Enabled = False
            Else
                sPrivAdicional = pPriv
                frPriv.Enabled = True
                If liModoEdicao <> 1 Then
                    ' Não habilita os campos na edição pois eles estão habilitados na inclusão.
                    cmdEmpresas.Enabled = True
                    cmdModulos.Enabled = True
                    cmdRecursos.Enabled = True
                    cmdTpPessoas.Enabled = True
                    cmdCopia.Enabled = True
                    cmdCopiaPerfilBasico.Enabled = True
                    cmdTpFolha.Enabled = True
                    cmdRestrHorario.Enabled = True
                End If

                'fim da permissão para o usuário do sistema de controle visualizar/modificar os perfis do sistema
            End If
		Else
            'SUPERVISOR -> TODOS OS PRIVILÉGIOS ESTÃO LIBERADOS PARA TODOS OS OBJETOS DO SISTEMA DE GERENCIAMENTO
            If chkSupervisor.Value = 1 Then
                sPrivAdicional = "1111" 'concede todos os privilégios de acesso

                chkExecSP.Value = 1 'concede acesso a atualização e ao dicionário
                chkExecSP.Enabled = False
                chkPerfilBasico.Value = 0 'desmarca os perfis básicos
                chkPerfilBasico.Enabled = False
                frPriv.Enabled = False

            Else
                ' A non-supervisor shows exactly the string passed in; INCLUI passes "" so every
                ' box ends unchecked.
                sPrivAdicional = pPriv
                frPriv.Enabled = True
                If liModoEdicao <> 1 Then
                    ' Não habilita os campos na edição pois eles estão habilitados na inclusão.
                    cmdModulos.Enabled = True
                    cmdRecursos.Enabled = True
                    cmdCopia.Enabled = True
                    cmdCopiaPerfilBasico.Enabled = True
                    cmdRestrHorario.Enabled = True

                    ' In control mode, the companies, person-type and payroll buttons are enabled
                    ' only when opTpPerfil(0) is selected. Otherwise the supervisor flag is cleared
                    ' and locked.
                    If opTpPerfil(0).Value = True Then
                        chkSupervisor.Enabled = True
                        cmdEmpresas.Enabled = True
                        cmdTpPessoas.Enabled = True
                        cmdTpFolha.Enabled = True
                    Else
                        chkSupervisor.Value = 0
                        chkSupervisor.Enabled = False
                        cmdEmpresas.Enabled = False
                        cmdTpPessoas.Enabled = False
                        cmdTpFolha.Enabled = False
                    End If
                End If
            End If
        End If

        ' The boxes follow frPriv here, after both branches, so the supervisor lock above also
        ' covers chkExecSP and chkPerfilBasico even though they were disabled earlier.
        For iCount = 0 To 3
            chkPriv(iCount).Enabled = frPriv.Enabled
        Next iCount

        chkExecSP.Enabled = frPriv.Enabled
        chkPerfilBasico.Enabled = frPriv.Enabled

        ' Short strings are padded with zeros to four characters: "1" becomes "1000" and ""
        ' becomes "0000". Only the first four characters are read, so anything longer is cut off.
        iTamPriv = Len(VB.Trim(sPrivAdicional))
        If iTamPriv < 4 Then
            sPrivAdicional = sPrivAdicional & New String("0", 4 - iTamPriv)
        End If
        ' Character n goes to chkPriv(n - 1); "1010" checks boxes 0 and 2.
        For iCount = 1 To 4
            iPrivAtu = CShort(Mid(sPrivAdicional, iCount, 1))
            chkPriv(iCount - 1).Value = iPrivAtu
        Next iCount

    End Sub
	
	''' <summary>
	''' Refills the grid with the current filter so the active-only choice takes effect at once.
	''' </summary>
	Private Sub chkSomenteAtivos_Click() Handles chkSomenteAtivos.Click
		Call sMostraGrid(txFiltraCodPerfil.Text)
	End Sub
	
	''' <summary>
	''' Passes the stored G_sPrivPerfil, not the boxes, so unchecking supervisor shows the string
	''' held there instead of the "1111" the supervisor branch wrote.
	''' </summary>
	Private Sub chkSupervisor_Click() Handles chkSupervisor.Click

        sSetPrivilegios(G_GEN.G_sPrivPerfil)
		If (lfLoading = False) Then
			If HSIS.CustomID = "CST0004" Then
				CRTBAR1.CR_SetBarra("2221102")
			Else
				CRTBAR1.CR_SetBarra("22211")
			End If
		End If
		
	End Sub
	
	''' <summary>
	''' Only control users are checked, for the inclusion right on system profiles when
	''' opTpPerfil(0) is selected and on control profiles otherwise. The same check guards every
	''' linked-dialog button below.
	''' </summary>
	Private Sub cmdCopia_Click() Handles cmdCopia.Click
		
		If (G_GEN.G_UsuarioControle = 1) Then
            If opTpPerfil(0).Value = True Then
				If (CR_f76ChecaUsrPriv(P_Priv.PerfilSist, crEnumPrivilegios.crePrvInclusao, 0) = False) Then Exit Sub
			Else 
				If (CR_f76ChecaUsrPriv(P_Priv.PerfilCtrl, crEnumPrivilegios.crePrvInclusao, 0) = False) Then Exit Sub
			End If
		End If
		' Show(1, ...) is modal, so the grid refill below runs only after the dialog closes and
		' lists the table as it stands then.
		f76PerfilCopiaPadrao.Show(1, Nothing)
		
		Call sMostraGrid(txFiltraCodPerfil.Text)
		
	End Sub
	
	Private Sub cmdCopiaPerfilBasico_Click() Handles cmdCopiaPerfilBasico.Click
		
		If (G_GEN.G_UsuarioControle = 1) Then
            If opTpPerfil(0).Value = True Then
				If (CR_f76ChecaUsrPriv(P_Priv.PerfilSist, crEnumPrivilegios.crePrvInclusao, 0) = False) Then Exit Sub
			Else 
				If (CR_f76ChecaUsrPriv(P_Priv.PerfilCtrl, crEnumPrivilegios.crePrvInclusao, 0) = False) Then Exit Sub
			End If
		End If
		' Modal like the copy dialog, with the same refill afterwards.
		f76PerfilReplicaPerfilBasico.Show(1, Nothing)
		
		Call sMostraGrid(txFiltraCodPerfil.Text)
		
	End Sub
	
	Private Sub cmdEmpresas_Click() Handles cmdEmpresas.Click
		If (G_GEN.G_UsuarioControle = 1) Then
            If opTpPerfil(0).Value = True Then
				If (CR_f76ChecaUsrPriv(P_Priv.PerfilSist, crEnumPrivilegios.crePrvInclusao, 0) = False) Then Exit Sub
			Else 
				If (CR_f76ChecaUsrPriv(P_Priv.PerfilCtrl, crEnumPrivilegios.crePrvInclusao, 0) = False) Then Exit Sub
			End If
		End If
		' Unlike the two copy buttons, no grid refill follows this dialog.
		f76PerfilEmpresa.Show(1, Nothing)
	End Sub
	
	Private Sub cmdModulos_Click() Handles cmdModulos.Click
		If (G_GEN.G_UsuarioControle = 1) Then
            If opTpPerfil(0).Value = True Then
				If (CR_f76ChecaUsrPriv(P_Priv.PerfilSist, crEnumPrivilegios.crePrvInclusao, 0) = False) Then Exit Sub
			Else 
				If (CR_f76ChecaUsrPriv(P_Priv.PerfilCtrl, crEnumPrivilegios.crePrvInclusao, 0) = False) Then Exit Sub
			End If
		End If
		f76PerfilModulo.Show(1, Nothing)
	End Sub
	
	Private Sub cmdRecursos_Click() Handles cmdRecursos.Click
		On Error Resume Next
		If (G_GEN.G_UsuarioControle = 1) Then
            If opTpPerfil(0).Value = True Then
                If (CR_f76ChecaUsrPriv(P_Priv.PerfilSist, crEnumPrivilegios.crePrvInclusao, 0) = False) Then Exit Sub
            Else
                If (CR_f76ChecaUsrPriv(P_Priv.PerfilCtrl, crEnumPrivilegios.crePrvInclusao, 0) = False) Then Exit Sub
			End If
		End If
		f76PerfilRecursos.Show(1, Nothing)
	End Sub
	
	Private Sub cmdRestrHorario_Click() Handles cmdRestrHorario.Click
		On Error Resume Next
		If (G_GEN.G_UsuarioControle = 1) Then
            If opTpPerfil(0).Value = True Then
                If (CR_f76ChecaUsrPriv(P_Priv.PerfilSist, crEnumPrivilegios.crePrvInclusao, 0) = False) Then Exit Sub
            Else
                If (CR_f76ChecaUsrPriv(P_Priv.PerfilCtrl, crEnumPrivilegios.crePrvInclusao, 0) = False) Then Exit Sub
			End If
		End If
		f77PerfilRestrHorario.Show(1, Nothing)
	End Sub
	
	Private Sub cmdTpFolha_Click() Handles cmdTpFolha.Click
		If (G_GEN.G_UsuarioControle = 1) Then
            If opTpPerfil(0).Value = True Then
                If (CR_f76ChecaUsrPriv(P_Priv.PerfilSist, crEnumPrivilegios.crePrvInclusao, 0) = False) Then Exit Sub
            Else
                If (CR_f76ChecaUsrPriv(P_Priv.PerfilCtrl, crEnumPrivilegios.crePrvInclusao, 0) = False) Then Exit Sub
            End If
        End If
		f76PerfilFolha.Show(1, Nothing)
	End Sub
	
	Private Sub cmdTpPessoas_Click() Handles cmdTpPessoas.Click
		If (G_GEN.G_UsuarioControle = 1) Then
            If opTpPerfil(0).Value = True Then
                If (CR_f76ChecaUsrPriv(P_Priv.PerfilSist, crEnumPrivilegios.crePrvInclusao, 0) = False) Then Exit Sub
            Else
                If (CR_f76ChecaUsrPriv(P_Priv.PerfilCtrl, crEnumPrivilegios.crePrvInclusao, 0) = False) Then Exit Sub
			End If
		End If
		f76PerfilTipoPessoa.Show(1, Nothing)
	End Sub
	
	''' <summary>
	''' Every toolbar key is handled here. INCLUI, EDITA and CANCELA set the mode; SALVA and EXCLUI
	''' work through oPerfil and end by clicking the toolbar's cancel button. Any error jumps to
	''' TrataErro, which shows it and resumes at Sai, so the hourglass set by SALVA or EXCLUI is
	''' always reset.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button)
		Dim iCount As Short
		Dim sPriv As String

		On Error GoTo TrataErro

		Select Case Button.Key
			Case "SAI"
				' The close goes through Form_QueryUnload, which offers to save pending changes.
				VB6Methods.Unload6(Me)
				Exit Sub

			Case "INCLUI"
				If Not fTemPrivilegio(crEnumPrivilegios.crePrvInclusao) Then Exit Sub
				' The privilege boxes take frPriv's state, read as off while frEdita is off: the frame
				' comes first and the boxes are set again for the new profile.
				frEdita.Enabled = True
				' "" pads to "0000", so the boxes start unchecked. sLimpaTela then clears the
				' fields, the G_GEN profile values and the linked-dialog buttons under lfLoading.
				Call sSetPrivilegios("")
				Call sLimpaTela()
				' Mode 2 is set only after the clearing, so the mode check in sSetPrivilegios
				' above saw the previous mode.
				liModoEdicao = 2
				frEdita.Caption = "Inclusão"
				txCodPerfil.Enabled = True
				If HSIS.CustomID = "CST0004" Then
					CRTBAR1.CR_SetBarra("2221102")
				Else
					CRTBAR1.CR_SetBarra("22211")
				End If
				txCodPerfil.SetFocus()

			Case "EDITA"
				If Not fTemPrivilegio(crEnumPrivilegios.crePrvInclusao) Then Exit Sub
				' The grid's row must still be the chosen profile (a refill of the grid moves it).
				gdPerfil.Col = 0
				If Trim(G_GEN.G_sCodPerfil) = "" Or gdPerfil.Text <> G_GEN.G_sCodPerfil Then Exit Sub
				' The row is shown again outside edit mode, so the linked-dialog buttons of the
				' saved profile stay enabled while it is edited.
				frEdita.Enabled = True
				liModoEdicao = 0
				Call gdPerfil_Click()
				liModoEdicao = 1
				frEdita.Caption = "Edição"
				txCodPerfil.Enabled = False
				txDenom.SetFocus()

			Case "EXCLUI"
				If Not fTemPrivilegio(crEnumPrivilegios.crPrivExclusao) Then Exit Sub
				' Exclui works only from the code in txCodPerfil, so a blank code deletes nothing.
				If Trim(txCodPerfil.Text) = "" Then Exit Sub
				' Continues only when the confirmation returns Yes.
				If oErr.CR_Msg(12, 292, "Exclusão") <> vbYes Then Exit Sub
				MousePointer = VBRUN.MousePointerConstants.vbHourglass
				With oPerfil
					.Codigo = Trim(txCodPerfil.Text)
					.Exclui()
					If .Retorno <> 0 Then
						Call oErr.CR_Msg(.Retorno, 16, "Exclusão")
					Else
						' Raised after each successful delete, as after each successful save.
						G_GEN.G_fPrivAlterado = True
						oAudit.CR_aNroModulo = HSIS.NroModulo
						Call oAudit.CR_Registra("Cad. Perfis/Exclui: " & .Codigo & "-" & txDenom.Text)
						Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
					End If
				End With

			Case "SALVA"
				If Not fTemPrivilegio(crEnumPrivilegios.crePrvInclusao) Then Exit Sub
				' Code and name are both required; the focus goes to the first empty one and
				' nothing is saved.
				If Trim(txCodPerfil.Text) = "" Then
					Call oErr.CR_Msg(24, 16, "Crítica")
					txCodPerfil.SetFocus()
					Exit Sub
				End If
				If Trim(txDenom.Text) = "" Then
					Call oErr.CR_Msg(24, 16, "Crítica")
					txDenom.SetFocus()
					Exit Sub
				End If
				' Profile codes are upper case: the links, replication and duplication use them so.
				If liModoEdicao = 2 Then txCodPerfil.Text = UCase(txCodPerfil.Text)
				MousePointer = VBRUN.MousePointerConstants.vbHourglass
				' The privileges are read from the boxes in chkPriv index order (A, I, E, X).
				sPriv = ""
				' Same digit order as chkPriv_Click; boxes 0 and 1 checked save "1100".
				For iCount = 0 To 3
					sPriv = sPriv & CStr(chkPriv(iCount).Value)
				Next iCount
				With oPerfil
					.Codigo = Trim(txCodPerfil.Text)
					.Denominacao = txDenom.Text
					.Descricao = txDescricao.Text
					.Desabilitado = chkDesabilitado.Value
					.Privilegios = sPriv
					' The inverse of gdPerfil_Click: 0 is supervisor; otherwise 1 plus ExecSP, and 3
					' plus ExecSP for a basic profile.
					If chkSupervisor.Value = 1 Then
						.Supervisor = 0
					ElseIf chkPerfilBasico.Value = 1 Then
						' A basic profile with ExecSP checked saves 3 + 1 = 4, and gdPerfil_Click
						' reads 4 back as basic (4 >= 3) with ExecSP (4 - 1) Mod 2 = 1.
						.Supervisor = 3 + chkExecSP.Value
					Else
						.Supervisor = 1 + chkExecSP.Value
					End If
					' TipoPerfil is 1 when opTpPerfil(1) is selected and 0 otherwise;
					' gdPerfil_Click selects the option back by the same rule.
					.TipoPerfil = IIf(opTpPerfil(1).Value, 1, 0)
					' Mode 2 includes; an edited or shown profile is updated.
					.Salva(IIf(liModoEdicao = 2, 1, 0))
					If .Retorno <> 0 Then
						Call oErr.CR_Msg(.Retorno, 16, "Gravação")
					Else
						G_GEN.G_fPrivAlterado = True
						oAudit.CR_aNroModulo = HSIS.NroModulo
						' The audit text takes its action word from the mode, so it must be
						' written before the cancel click below resets liModoEdicao.
						Call oAudit.CR_Registra("Cad. Perfis/" & IIf(liModoEdicao = 2, "Inclui", "Altera") & ": " & .Codigo & "-" & .Denominacao)
						Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
					End If
				End With

			' Returns to mode 0 with the edit frame disabled and the code box locked, puts the
			' toolbar in the pattern Form_Load also sets, and refills the grid with the current
			' filter.
			Case "CANCELA"
				Call sLimpaTela()
				liModoEdicao = 0
				frEdita.Caption = "<>"
				frEdita.Enabled = False
				txCodPerfil.Enabled = False
				If HSIS.CustomID = "CST0004" Then
					CRTBAR1.CR_SetBarra("1222201")
				Else
					CRTBAR1.CR_SetBarra("1222200")
				End If
				Call sMostraGrid(txFiltraCodPerfil.Text)

			Case "IMPRIME"
				' An MDI child, like the index screen it opens: shown modeless.
				f77PerfisImprime.Show(0, Nothing)
		End Select

Sai:
		MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub

TrataErro:
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		Resume Sai
	End Sub

	''' <summary>
	''' Only control users are checked, against the right of the profile type on screen, as the
	''' linked-dialog buttons do.
	''' </summary>
	Private Function fTemPrivilegio(ByVal pTipo As crEnumPrivilegios) As Boolean
		' Starts True, so a user who is not a control user always passes.
		fTemPrivilegio = True
		If (G_GEN.G_UsuarioControle = 1) Then
			If opTpPerfil(0).Value = True Then
				fTemPrivilegio = CR_f76ChecaUsrPriv(P_Priv.PerfilSist, pTipo, 0)
			Else
				fTemPrivilegio = CR_f76ChecaUsrPriv(P_Priv.PerfilCtrl, pTipo, 0)
			End If
		End If
	End Function

	''' <summary>
	''' Runs its steps in order: linked-button visibility from module options, the toolbar pattern,
	''' the profile-type limits for control users, grid headers, the optional Desabilitado layout,
	''' and finally the first grid fill with no filter.
	''' </summary>
	Private Sub Form_Load() Handles MyBase.Load
        Dim sOpcaoTipoFolha As String 'Armazena a opção ativa ou não para Cadastro de Tipos de Folhas
        Dim sOpcaoRestrHorario As String 'Armazena a opção ativa ou não para Cadastro de Restrição de Horário
        Call setaHelpContextID(Me)
        sOpcaoTipoFolha = "" 'Atualizaçao, leitura
        sOpcaoRestrHorario = ""

        Top = 30
        Left = 30

		CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		
		' cmdTpFolha is shown only when the option read here is "1" after trimming; any other
		' value, empty included, hides it. cmdRestrHorario follows the same rule below.
		Call oFAD.CR_fGetOpcaoModulo(6, 10, sOpcaoTipoFolha)
		If (Trim(sOpcaoTipoFolha) = "1") Then
			cmdTpFolha.Visible = True
		Else
			cmdTpFolha.Visible = False
		End If
		
		Call oFAD.CR_fGetOpcaoModulo(9, 10, sOpcaoRestrHorario)
		If (Trim(sOpcaoRestrHorario) = "1") Then
			cmdRestrHorario.Visible = True
		Else
			cmdRestrHorario.Visible = False
		End If
		
		If HSIS.CustomID = "CST0004" Then
            cmdCopiaPerfilBasico.Visible = True
            chkPerfilBasico.Visible = True
            'Botões habilitados conforme opções desbloqueadas para o grupo de opção de menu de Cadastros
            CRTBAR1.CR_SetBarra("1222201")
        Else
            cmdCopiaPerfilBasico.Visible = False
            chkPerfilBasico.Visible = False
            'Botões habilitados conforme opções desbloqueadas para o grupo de opção de menu de Cadastros
            CRTBAR1.CR_SetBarra("1222200")
		End If

        ' For a control user who is not SysAdmin, lacking the system-profile right forces the
        ' control type and locks its rival, and lacking the control right does the reverse.
        ' Lacking both, the second block runs last, so opTpPerfil(0) ends selected with both
        ' options disabled.
        If (G_GEN.G_UsuarioControle = 1) Then
            frTipoPerfil.Visible = True
            If (HSIS.SysAdmin = False) Then
                If (G_GEN.PerfilSistema = False) Then
                    opTpPerfil(1).Value = True
                    opTpPerfil(0).Enabled = False
                End If
                If (G_GEN.PerfilControle = False) Then
                    opTpPerfil(0).Value = True
                    opTpPerfil(1).Enabled = False
                End If
            End If
        Else
            frTipoPerfil.Visible = False
        End If


        liModoEdicao = 0

        'Configuração inicial do grid
        With gdPerfil
            ' The grid is filled with blank rows to its visible height; a height of 2775 gives
            ' 2775 / 230 = 12.07, stored as 12 rows.
            .Rows = gdPerfil.Height / 230
            .Cols = 4
            .Row = 0
            .Col = 0
            .set_ColWidth(0, 1100)
            .set_FixedAlignment(0, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .Text = "Código"
            .Col = 1
            .set_ColWidth(1, 5900)
            .set_FixedAlignment(1, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .Text = "Denominação"
            .Col = 2
            .set_ColWidth(2, 1100)
            .set_FixedAlignment(2, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .Text = "Supervisor"
            .Col = 3
            .set_ColWidth(3, 1100)
            .set_FixedAlignment(3, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .Text = "Habilitado"
        End With

        'Caso necessário, as colunas Desabilitado serão excluídas.
        If (oModObj.CR_f77ExisteColunaTabela("SIS_PERFIL", "Desabilitado") = False) Then
            chkDesabilitado.Visible = False
            frmDescricao.Visible = False
            chkDesabilitado.Visible = False
            chkSomenteAtivos.Visible = False
            gdPerfil.Top = 1320
            gdPerfil.Height = 2775
            frEdita.Height = 3015
            Me.Height = 7695
            gdPerfil.set_ColWidth(1, 7000)
            gdPerfil.set_ColWidth(3, 0)
        End If

        Call sMostraGrid("")
	End Sub
	
	Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
		' Acts only when the toolbar reports its crSair button active. A Yes cancels this unload
		' and clicks that button instead; any other answer lets the form close.
		If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crSair) Then
            If oErr.CR_Msg(1, 36, "Saída") = vbYes Then
                Cancel = True
                Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crSair)
            End If
        End If
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        MousePointer = VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	''' <summary>
	''' A click on a blank row starts an inclusion through the toolbar. Otherwise the row's code and
	''' name go to G_GEN, Busca(False) reads that single profile by Codigo, and its values fill the
	''' fields under lfLoading.
	''' </summary>
	Private Sub gdPerfil_Click() Handles gdPerfil.Click
		On Error Resume Next
		With gdPerfil
            .Col = 0
            If .Text = "" Then
                Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crIncluir)
				Exit Sub
            Else
                sCodPerfil = .Text
                G_GEN.G_sCodPerfil = sCodPerfil
            End If
            txCodPerfil.Text = sCodPerfil
            .Col = 1
            G_GEN.G_sNomePerfil = .Text
            With oPerfil
                .Codigo = txCodPerfil.Text
                .Busca(False)
                If .Retorno = 0 Then
                    lfLoading = True
                    txDenom.Text = .Denominacao
                    txDescricao.Text = .Descricao
                    chkDesabilitado.Value = .Desabilitado
                    G_GEN.G_sPrivPerfil = .Privilegios
                    ' Supervisor carries three flags. 0 means supervisor, with ExecSP on. Otherwise
                    ' 1/2 is a profile and 3/4 a basic profile, without/with ExecSP.
                    If .Supervisor = 0 Then
                        chkSupervisor.Value = 1
                        chkExecSP.Value = 1
                    Else
                        chkSupervisor.Value = 0
                        chkPerfilBasico.Value = IIf(.Supervisor >= 3, 1, 0)
                        ' Supervisor 2 gives ExecSP (2 - 1) Mod 2 = 1 and is not basic; Supervisor
                        ' 3 is basic with ExecSP (3 - 1) Mod 2 = 0.
                        chkExecSP.Value = (.Supervisor - 1) Mod 2
                    End If
                    If .TipoPerfil = 0 Then
                        opTpPerfil(0).Value = True
                    Else
                        opTpPerfil(1).Value = True
                    End If
                    G_GEN.G_iTipoPerfil = .TipoPerfil

                    ' Runs after the type option is set, because the control-user branch of
                    ' sSetPrivilegios reads opTpPerfil(0) to enable or lock supervisor and three
                    ' of the buttons.
                    sSetPrivilegios(G_GEN.G_sPrivPerfil)
                    lfLoading = False
                End If
            End With 'oPerfil

            CRTBAR1.CR_SetBarra("21121")
            If HSIS.CustomID = "CST0004" Then
                CRTBAR1.CR_SetBarra("2112102")
            Else
                CRTBAR1.CR_SetBarra("21121")
            End If
            'deseleciona o grid
            .Col = 0
            .ColSel = .Cols - 1
        End With
	End Sub
	
	''' <summary>
	''' Clearing G_sCodPerfil here is what makes a later EDITA exit until a row is chosen again.
	''' </summary>
	Private Sub sLimpaTela()
		
		On Error Resume Next
		Dim iCount As Short
        'tela em carregamento,é só mostrar os dados
        lfLoading = True


        txCodPerfil.Text = ""
        txDenom.Text = ""
        txCodPerfil.Text = ""
        txDescricao.Text = ""
        chkDesabilitado.Value = 0
        chkSupervisor.Value = 0
        For iCount = 0 To 3
            chkPriv(iCount).Value = 0
        Next iCount

        chkExecSP.Value = 0
        chkPerfilBasico.Value = 0

        G_GEN.G_sCodPerfil = ""
        G_GEN.G_sNomePerfil = ""
        G_GEN.G_sPrivPerfil = ""


        cmdEmpresas.Enabled = False
        cmdModulos.Enabled = False
        cmdRecursos.Enabled = False
        cmdTpPessoas.Enabled = False
        cmdCopia.Enabled = False
        cmdCopiaPerfilBasico.Enabled = False
        cmdTpFolha.Enabled = False
        cmdRestrHorario.Enabled = False

        lfLoading = False
    End Sub
	
	''' <summary>
	''' Reads every profile with Busca(True) and LeProximo until Retorno is nonzero. A profile is
	''' listed when the filter is blank or appears anywhere in its code, ignoring case; filter "adm"
	''' matches code "XADMIN". Rows grow so one blank row always follows the last profile, and
	''' gdPerfil_Click treats that blank row as a request to include.
	''' </summary>
	Private Sub sMostraGrid(ByVal pCodPerfil As String)
        Dim iRow As Short
        Dim iPos As Short
        On Error GoTo Resume_TrataErro
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        With gdPerfil
            ' Dropping to the header row first removes every old data row, so a shorter list
            ' leaves no stale rows before the blank rows are recreated.
            .Rows = 1
            .Rows = gdPerfil.Height / 230

            With oPerfil
                .Busca(True) 'lê todos
                iRow = 1
                Do While .Retorno = 0
                    If VB.Trim(pCodPerfil) = "" Then
                        iPos = 1
                    Else
                        iPos = InStr(UCase(.Codigo), UCase(pCodPerfil))
                    End If

                    If iPos > 0 Then

                        ' The active-only branch lists only profiles with Desabilitado 0; the
                        ' other branch writes the same four columns for every matching profile.
                        If chkSomenteAtivos.Value = 1 Then
                            'exibe somente os habilitados
                            If .Desabilitado = 0 Then
                                gdPerfil.Row = iRow
                                gdPerfil.Col = 0
                                gdPerfil.Text = .Codigo
                                gdPerfil.Col = 1
                                gdPerfil.set_ColAlignment(1, MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
                                ' Control users see the type in front of the name: "(S) " for
                                ' TipoPerfil 0 and "(C) " otherwise.
                                If G_GEN.G_UsuarioControle = 0 Then
                                    gdPerfil.Text = .Denominacao
                                Else
                                    If .TipoPerfil = 0 Then
                                        gdPerfil.Text = "(S) " & .Denominacao
                                    Else
                                        gdPerfil.Text = "(C) " & .Denominacao
                                    End If
                                End If
                                gdPerfil.Col = 2
                                gdPerfil.set_ColAlignment(2, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
                                ' "Sim" only for Supervisor 0, the same encoding gdPerfil_Click
                                ' reads as supervisor.
                                If .Supervisor = 0 Then
                                    gdPerfil.Text = "Sim"
                                Else
                                    gdPerfil.Text = "Não"
                                End If
                                gdPerfil.Col = 3
                                gdPerfil.set_ColAlignment(3, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
                                ' Column 3 is the inverse of Desabilitado: 1 shows "Não", anything
                                ' else "Sim".
                                If (.Desabilitado = 1) Then
                                    gdPerfil.Text = "Não"
                                Else
                                    gdPerfil.Text = "Sim"
                                End If
                                iRow = iRow + 1 'inclui uma linha para depois
                                'verifica se tem que incluir mais uma linha em branco
                                If iRow > gdPerfil.Rows - 1 Then
                                    gdPerfil.Rows = iRow + 1
                                End If
                            End If
                        Else
                            'inclui todos e não verifica permissão de acesso
                            gdPerfil.Row = iRow
                            gdPerfil.Col = 0
                            gdPerfil.Text = .Codigo
                            gdPerfil.Col = 1
                            gdPerfil.set_ColAlignment(1, MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
                            If G_GEN.G_UsuarioControle = 0 Then
                                gdPerfil.Text = .Denominacao
                            Else
                                If .TipoPerfil = 0 Then
                                    gdPerfil.Text = "(S) " & .Denominacao
                                Else
                                    gdPerfil.Text = "(C) " & .Denominacao
                                End If
                            End If
                            gdPerfil.Col = 2
                            gdPerfil.set_ColAlignment(2, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
                            If .Supervisor = 0 Then
                                gdPerfil.Text = "Sim"
                            Else
                                gdPerfil.Text = "Não"
                            End If
                            gdPerfil.Col = 3
                            gdPerfil.set_ColAlignment(3, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
                            If (.Desabilitado = 1) Then
                                gdPerfil.Text = "Não"
                            Else
                                gdPerfil.Text = "Sim"
                            End If

                            iRow = iRow + 1 'inclui uma linha para depois
                            'verifica se tem que incluir mais uma linha em branco
                            If iRow > gdPerfil.Rows - 1 Then
                                gdPerfil.Rows = iRow + 1
                            End If
                        End If 'fim da exibição do somente ativos
                    End If 'fim da verificação da existência do texto na pesquisa
                    .LeProximo()
                Loop

            End With 'oPerfil
        End With 'gdPerfil
Resume_SaiSub:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Resume_TrataErro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume Resume_SaiSub
	End Sub
	
	''' <summary>
	''' Same row handling as gdPerfil_Click, but instead of loading the fields it presses the
	''' toolbar's Alterar button with G_sCodPerfil already holding the row's code.
	''' </summary>
	Private Sub gdPerfil_DblClick() Handles gdPerfil.DblClick
		On Error Resume Next
		
		With gdPerfil
            .Col = 0
            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crIncluir)
				Exit Sub
            Else
                sCodPerfil = .Text
                G_GEN.G_sCodPerfil = sCodPerfil
            End If
            .Col = 1
            G_GEN.G_sNomePerfil = .Text


            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crAlterar)
            'deseleciona o grid
            .Col = 0
            .ColSel = .Cols - 1
        End With
	End Sub
	
	''' <summary>
	''' Same rule as the control-user branch of sSetPrivilegios: supervisor may be set only for
	''' opTpPerfil(0), and switching away clears it.
	''' </summary>
	Private Sub opTpPerfil_Click(ByRef Index As Short)
		
		If opTpPerfil(0).Value = True Then
            'Para perfis de controle não pode estar habilitado o supervisor
            chkSupervisor.Enabled = True
		Else
            chkSupervisor.Value = 0
            chkSupervisor.Enabled = False
		End If
		
	End Sub
	
	''' <summary>
	''' Typing in the name switches the toolbar only when the change comes from the user, not from
	''' gdPerfil_Click or sLimpaTela.
	''' </summary>
	Private Sub txDenom_Change() Handles txDenom.Change
		If (lfLoading = False) Then
			CRTBAR1.CR_SetBarra("22211")
			If HSIS.CustomID = "CST0004" Then
				CRTBAR1.CR_SetBarra("2221102")
			Else
				CRTBAR1.CR_SetBarra("22211")
			End If
		End If
	End Sub
	
	Private Sub txDescricao_Change() Handles txDescricao.Change
		If (lfLoading = False) Then
			If HSIS.CustomID = "CST0004" Then
				CRTBAR1.CR_SetBarra("2221102")
			Else
				CRTBAR1.CR_SetBarra("22211")
			End If
		End If
	End Sub
	
	''' <summary>
	''' Upper-cases each typed character by turning KeyAscii into a character and back; 97 ("a")
	''' becomes 65 ("A").
	''' </summary>
	Private Sub Text1_KeyPress(ByRef KeyAscii As Short)
		KeyAscii = VB.Asc(VB.UCase(VB6VariantMethods.Chr6(KeyAscii)))
	End Sub
	
	''' <summary>
	''' Each keystroke rereads every profile and refills the grid with the new filter.
	''' </summary>
	Private Sub txFiltraCodPerfil_Change() Handles txFiltraCodPerfil.Change
		Call sMostraGrid(txFiltraCodPerfil.Text)
	End Sub
End Class
