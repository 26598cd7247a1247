' Starts the application and manages its login state. Main reads the configuration, opens the
' database connection, checks for automatic updates, runs the login and decrypts a secondary value
' from a file in Bin, then loads the main MDI window. sLogin chains the login, boot-up,
' program-data and security-manager steps, and any failing step jumps to a handler that calls
' sLogout. sLogout and sSetStatus reset the menus, toolbar and status bar of MDIGen, so each path
' leaves the window logged in or logged out. The inactivity and time-restriction globals set in
' sLogin decide whether sLogout must stop the validation timer.
Option Strict Off
Option Explicit On

Imports VBLibrary
Module G_Main
	
	
	'=========================================================================
	'   Gerenciador de Modulos
	'   Arquivo: G_Main.Bas
	'=========================================================================
	
	' Sistema            : CR - Gerenciador de Modulos
	' Aplicacao          : CR - Classes
	'
	' Funcao Principal   : sub Main()
	'                      Rotina de inicio da Aplicacao
	'
	'=========================================================================
	' VARIAVEIS GLOBAIS
	'=========================================================================
    '=====================================================================
    ' Data de Criacao   : 29/02/2008
    ' Atualizacao       : Inclusao do login unico no Humanus / Automacao Folha
    '=====================================================================
    ' Senha Secundaria
    '=====================================================================
    Public mSenhaSecundariaTIHumNuvem As String = ""
	''' <summary>
	''' With On Error Resume Next below, a failing step is skipped and startup goes on, so MDIGen is
	''' loaded at the end even when configuration, connection or login fail. Only an update check
	''' result outside 0 to 1 ends Main before that load.
	''' </summary>
	Sub Main()
		'=========================================================================
		' MODULO MAIN
		'=========================================================================
		' Modulo              : Main
		' Objetivo            : Rotina de Inicializacao do Programa
		'
		' Entrada             :  gsCommand      = Linha de Comando
		'
		' Atualizacao         : 04/12/2000
        '----------------------------------------------------------------------------
        On Error Resume Next
        ' Library initialization comes before visual styles and before any form is touched, since
        ' the later steps use VB6Methods, Screen6 and App6.
        EnsureVB6LibraryInitialization()
        Application.EnableVisualStyles()

		Dim l_iErros As Short
		
		Dim lCaminhoApp As String
        Dim lIniciaCarregamento As Boolean = True
		Dim lS As Object
		Dim lPath As String
		Dim lMsg As String
		Dim lRet As Short
		Dim lModoCliente As Boolean
		Dim lCmd As String
		
		' Incluido 190502
        Dim mLinhaTIHUMNuvem As String
        'Chave de criptografia Tihumanus Nuvem
        Dim mSenhaTIHumNuvem As String
        Dim mStream As System.IO.StreamReader
        ' The decryptor is built once and reused for every line read from the connection file in
        ' Bin.
        Dim clsSimple3Des As New Simple3Des("CHAVE_CRIPTOGRAFIA")
		
		
		
		' FUNCOES BASICAS - INICIALIZACAO
		
		' Define Informacao do Produto
		' Atualiza Informacao do Produto
		
        HSIS.VERSAO = CStr(App6.Major) & "." & CStr(App6.Minor)
		' The module number is the index into CR_vModulo for audit and status texts, and it is
		' passed to the access and station checks in sLogin.
		HSIS.NroModulo = 9
		
		' CONFIGURACAO
		' Verifica Configuracao
		
		
		
		If Not CR_f77BuscaConfiguracao() Then
			' Without configuration no connection or login is tried, and only the configuration
			' menu stays usable. sLogout must run before the menu lines, because its sSetStatus
			' call re-enables the login menu and button, which are then disabled again here.
			lIniciaCarregamento = False
			Call sLogout()
			MDIGen.mnuConfig.Enabled = True
			MDIGen.mnuConfigOpc(0).Enabled = True
            MDIGen.mnuArqLogin.Enabled = False
            MDIGen.Toolbar.Buttons.Item("LOGIN").Enabled = False
		End If
		
		' Obtem comando de Linha
		gsCommand = Command()
		
		' The connection, update check, login and secondary value load run only when configuration
		' was found.
		If lIniciaCarregamento Then
			' ABRI CONEXAO
			
			HSIS.BDAberto = CR_f77AbreConexao(0, False, 0, False, "", "")
			
			' A failed connection leaves the same configuration-only menus as a missing
			' configuration. sLogin is then skipped below, but the update check still runs.
			If Not HSIS.BDAberto Then
				Call sLogout()
                MDIGen.mnuConfig.Enabled = True
				MDIGen.mnuConfigOpc(0).Enabled = True
                MDIGen.mnuArqLogin.Enabled = False
                MDIGen.Toolbar.Buttons.Item("LOGIN").Enabled = False
			End If
			
			' VERSAO COM SERVIDOR - INICIALIZACAO
			' Atualiza informacao de versao
			'-----------------------------------------------------------------------
			' Verifica Atualizacao Automatica
			'-----------------------------------------------------------------------
			lRet = CR_f77VerificaAtualizacao()
			'-----------------------------------------------------------------------
			If lRet < 0 Or lRet > 1 Then
				' Only 0 and 1 are accepted from the update check; any other value ends startup
				' before MDIGen is loaded.
				Exit Sub
			End If
			
			'==========================================
			' Inicia Aplicacao
			'==========================================
			' Inicializa Globais
			G_fPrivAlterado = False
			' The login flag is reset here so that only a successful sLogin sets it again.
			G_fLoginOK = False
			' INICIALIZACAO DO SISTEMA
			' mostra tela de login
			If HSIS.BDAberto Then
				Call sLogin()
			End If
			
			' Carrega senha secundaria
			lCaminhoApp = HSIS.DiretorioRoot
			' Ensures one separator before Bin is appended, e.g. a root of "D:\Sis" becomes
			' "D:\Sis\Bin\", and a root already ending in "\" is not doubled.
			If Right(lCaminhoApp, 1) <> "\" Then
				lCaminhoApp = lCaminhoApp & "\"
			End If
			lCaminhoApp = lCaminhoApp & "Bin\"
			
			' Each line read is decrypted into the module-level field, so after the loop it holds
			' the value from the last line read. A file with no lines leaves the field unchanged.
			' ReadLine returning Nothing ends the loop.
			If System.IO.File.Exists(lCaminhoApp & "SisMgr80.cnx") Then
				mStream = New System.IO.StreamReader(lCaminhoApp & "SisMgr80.cnx", System.Text.Encoding.Default)
				Do
					mLinhaTIHUMNuvem = mStream.ReadLine()
					If Not IsNothing(mLinhaTIHUMNuvem) Then
						mSenhaSecundariaTIHumNuvem = clsSimple3Des.Decifrar(mLinhaTIHUMNuvem)
					End If
				Loop Until mLinhaTIHUMNuvem Is Nothing
				mStream.Close()
			End If
		End If
		
		' Carrega Programa Principal
		VB6Methods.Load6(MDIGen)
	End Sub
	
	''' <summary>
	''' Runs the login steps in a fixed order: credential login, boot-up, program data check,
	''' parameter read, security manager initialization and user option load. Each must succeed
	''' before the next, and any failure jumps to ErrHandler, which calls sLogout.
	''' </summary>
	Private Sub sLogin()
		'=========================================================================
		' MODULO sLogin
		'=========================================================================
		' Modulo              : sLogin
		' Objetivo            : Faz login no sistema
		'
		' Janelas             : frmLogin
		'                       MDIGen
		'
		' Atualizacao         : 04/12/2000
		'----------------------------------------------------------------------------
		
		
        'STATUS - Trata Erros
        '-------------------------------
        On Error GoTo ErrHandler
		
		' INICIALIZA VARIAVEIS
		Dim lCodEmpresa As String
		Dim lNomeEmpresa As String
		Dim lCodFunc As String
		Dim lNomeFunc As String
		
		Dim lmsg As String
		Dim lSuccess As Boolean
		Dim lSingUser As Boolean
		Dim lpFlgErro As Boolean
		Dim lpMsgErro As String
		
		Dim llcUltimoAcesso As String = ""
		Dim llcHoraAcesso As String = ""
		Dim llcEstacao As String = ""
		Dim llcNumTentativasInvalidas As String = ""
		
		Dim llcUsuario As String
		Dim llcMsgAcesso As String = ""
		Dim llcRetorno As Boolean
		Dim llcRetFAD As Short
		Dim lcValorOpcao As String = ""
		
		Screen6.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		' Menus and buttons are disabled before the login dialog, so nothing can be used until
		' login succeeds.
		Call sSetStatus(False)
		
		Screen6.MousePointer = VBRUN.MousePointerConstants.vbDefault
		
		G_fLoginOK = CR_f77Login(True, False, "")
		
        ' A cancelled or failed login also goes through ErrHandler, so sLogout resets the window.
        If Not G_fLoginOK Then
            GoTo ErrHandler
        End If
		
		Screen6.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		'==================================================
		' BootUp
		'==================================================
		If Not CR_f77BootUp() Then
			GoTo ErrHandler
		End If
		
		If Not CR_f76GetDadosPrograma(App6.Path, App6.EXEName) Then 'Verifica dados EXE
			GoTo ErrHandler
		End If
		
		' Parametros
		Call oFAD.CR_fGetParamGEF(0, "", 0, 6, HSIS.CustomID)
		
		'=== Inicializa Gerenciador de Modulos
		' Inicializa classe de seguranca
		oOpcMgr.CR_NomeModulo = HSIS.CustomID
		' The security manager gets connection, module, user and audit settings from HSIS. The
		' CR_NomeModulo assignment inside this block replaces the CustomID set just above.
		With oOpcMgr
			.CR_Conexao = HSIS.BDConexao
			.CR_NroModulo = HSIS.NroModulo
			.CR_NomeModulo = CR_vModulo(HSIS.NroModulo).Nome
			.CR_ClasseBD = HSIS.BDClasse
			.CR_UserNivel = HSIS.UsrNivel
			.CR_NomeComputador = HSIS.NomeEstacao
			.CR_UserID = UCase(HSIS.UsrNome)
			.CR_AuditAtiva = HSIS.GeraTrilha
			If Not .CR_Inicializa() Then
				GoTo ErrHandler
			End If
			
			' Carrega Opcoes do usuario
			Call G_s76CarregaOpcoes()
		End With
		
		
		
		'==================================================
		' Apresenta resultados
		'==================================================
		' Exibe banco de dados
        MDIGen.stBar.Panels.Item(1).Text = HSIS.BDDSN
		
		' Exibe diretorio do banco de dados
		If HSIS.BDClasse = 0 Then
            ' For database class 0 the default database name is appended in parentheses after the
            ' DSN.
            MDIGen.stBar.Panels.Item(1).Text &= " (" & HSIS.BDConexao.DefaultDatabase & ")"
		End If
		
		' Exibe usuario
        MDIGen.stBar.Panels.Item(2).Text = HSIS.UsrNome
		
		' Exibe nivel
		If HSIS.SysAdmin Then
            MDIGen.stBar.Panels.Item(3).Text = "Admin. Interno"
		Else
            ' Level 0 is shown as Supervisor and any other level as Operador.
            MDIGen.stBar.Panels.Item(3).Text = If(HSIS.UsrNivel = 0, "Supervisor", "Operador")
		End If
		
		' Internal admins get a fixed set of menu items and toolbar buttons, whatever
		' G_UsuarioControle holds.
		If HSIS.SysAdmin Then
            MDIGen.mnuCadastros.Enabled = True
            MDIGen.mnuCadOpc(0).Enabled = True
            MDIGen.mnuCadOpc(1).Enabled = True
            MDIGen.mnuCadOpc(3).Enabled = True

            MDIGen.mnuConfig.Enabled = True
            MDIGen.mnuConfigOpc(0).Enabled = True
            MDIGen.mnuConfigOpc(2).Enabled = True
            MDIGen.mnuConfigOpc(4).Enabled = True

            MDIGen.mnuSeguranca.Enabled = True
            MDIGen.mnuSegOpc(0).Enabled = True
            MDIGen.mnuSegOpc(2).Enabled = True

            MDIGen.mnuCustom.Enabled = True
            MDIGen.mnuCustomOpc(0).Enabled = True

            MDIGen.mnuOpcoes.Enabled = True
            MDIGen.mnuOpcoes.Visible = True

            With MDIGen.Toolbar
                .Buttons.Item("USUARIOS").Enabled = True
                .Buttons.Item("PERFIL").Enabled = True
                .Buttons.Item("RECURSOS").Enabled = True
                .Buttons.Item("AUDITORIA").Enabled = True
            End With
		Else
			' With user control 0, every user gets the configuration menu and its first option,
			' and levels 0 or below also get the customization menu.
			If G_UsuarioControle = 0 Then
                If HSIS.UsrNivel <= 0 Then
                    MDIGen.mnuConfig.Enabled = True
                    MDIGen.mnuConfigOpc(0).Enabled = True
                    MDIGen.mnuCustom.Enabled = True
                Else
                    MDIGen.mnuConfig.Enabled = True
                    MDIGen.mnuConfigOpc(0).Enabled = True
                End If
            Else
				' Otherwise everything is enabled first and G_fVerificaAcesso decides. If it
				' fails, sSetStatus(False) leaves only login and exit available. The items below
				' are disabled or hidden in both cases.
				Call sSetStatus(True)
				
				If Not G_fVerificaAcesso() Then
					Call sSetStatus(False)
				End If
                MDIGen.mnuSegOpc(2).Enabled = False
                MDIGen.mnuConfigOpc(2).Enabled = False
                MDIGen.mnuOpcoes.Visible = False
				
			End If
			
		End If
		
        ' Every path that reaches here switches the window to the logged-in state.
        MDIGen.mnuArqLogout.Enabled = True
		
        MDIGen.Toolbar.Buttons.Item("LOGOUT").Enabled = True
        MDIGen.mnuArqLogin.Enabled = False
		
        MDIGen.Toolbar.Buttons.Item("LOGIN").Enabled = False
        MDIGen.Toolbar.Buttons.Item("SAI").Enabled = True
		
		' SEGURANCA - VERIFICA ACESSO
		' Verifica Acesso
		If G_UsuarioControle = 1 And Not HSIS.SysAdmin Then
			' Under user control 1 a non-admin needs a result of exactly 1 from the access check.
			' Any other value shows message 9 and logs out.
			If oSegMgr.CR_UsuarioTemAcesso(HSIS.UsrNome, HSIS.NroModulo) <> 1 Then
				Call oErr.CR_Msg(9, 16, "Inicialização")
				GoTo ErrHandler
			End If
		End If
		
        If HSIS.SysAdmin Then
            MDIGen.mnuAltSenha.Visible = False
            MDIGen.mnuArqHfnAltSenha.Visible = False
        ElseIf G_UsuarioControle = 1 Then
            MDIGen.mnuAltSenha.Visible = True
            MDIGen.mnuArqHfnAltSenha.Visible = True
        Else
            MDIGen.mnuAltSenha.Visible = False
            MDIGen.mnuArqHfnAltSenha.Visible = False
        End If
		
		
		' The station check runs only when a user name is set. A refusal is audited and ends the
		' login through sLogout, and an accepted entry is recorded for this module.
		If HSIS.UsrNome <> "" Then
			llcRetorno = oModObj.CR_f77VerifEntradaEstacao(HSIS.UsrNome, HSIS.NomeEstacao)
			
			If Not llcRetorno Then
				oAudit.CR_aCodEmpresa = "000"
                oAudit.CR_Registra("Entrada " & CR_vModulo(HSIS.NroModulo).Nome & " Cancelada por excesso de estações")
				GoTo ErrHandler
			End If
			llcRetorno = oModObj.CR_f77SalvaEntradaModulo(HSIS.UsrNome, HSIS.NomeEstacao, HSIS.NroModulo)
			
		End If
		
		If G_RegistroUltimoAcesso = 1 Then
			' The last access is shown only when a non-blank date comes back.
			llcRetFAD = oModObj.CR_f77BuscaUltimoAcesso(HSIS.UsrNome, llcUltimoAcesso, llcHoraAcesso, llcEstacao, llcNumTentativasInvalidas)
			
			If Trim(llcUltimoAcesso) <> "" Then
				llcMsgAcesso = "Data: " & llcUltimoAcesso & "   Hora :" & llcHoraAcesso & "   Estação: " & llcEstacao & "   Tentativas Inválidas: " & llcNumTentativasInvalidas
				
				Call VB6Methods.MsgBox6(llcMsgAcesso, MsgBoxStyle.Information, "Último Acesso ao Humanus")
			End If
		End If
		
		' define prazo de inatividade do login no sistema
		I_TempoMaxInatividade = 0
		' Option 6 of module 9 gives the inactivity limit. A numeric value such as "15" becomes 15
		' through Val. A blank or non-numeric value keeps 0, which leaves the timer to the time
		' restriction alone.
		llcRetorno = oFAD.CR_fGetOpcaoModulo(9, 6, lcValorOpcao)
		
        If Trim(lcValorOpcao) <> "" Then
            If VB6Methods.IsNumeric6(Trim(lcValorOpcao)) Then
                I_TempoMaxInatividade = Val(Trim(lcValorOpcao))
            End If
        End If

        ' define restricao de horario do login no sistema
        llcRetorno = oFAD.CR_fGetOpcaoModulo(9, 10, lcValorOpcao)
        ' Only the trimmed value "1" turns on the time restriction.
        If Trim(lcValorOpcao) = "1" Then
            I_RestricaoHorario = 1
        Else
            I_RestricaoHorario = 0
        End If
		
		' inicia timer, caso seja necessario validar o login ligado
        If I_TempoMaxInatividade > 0 Or I_RestricaoHorario = 1 Then
            ' The timer fires every second while either check is active, and sLogout turns it off
            ' using the same condition.
            MDIGen.Timer1.Interval = 1000 ' 1 segundo
            MDIGen.Timer1.Enabled = True
        End If

        ' The company code is set to "000" before each audit entry, as at the other audit calls.
        oAudit.CR_aCodEmpresa = "000"
        oAudit.CR_Registra("Login " & CR_vModulo(HSIS.NroModulo).Nome)
		
		Screen6.MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
' Every failure path and a cancelled login end here, and the mouse pointer is restored after
' sLogout.
ErrHandler: 
		Call sLogout()
		Screen6.MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		Resume
	End Sub
	
	''' <summary>
	''' Refuses to log out while any visible form other than MDIGen and fSplash is open: it shows
	''' message 727 and leaves the state as it was. Otherwise it clears the status bar and company,
	''' calls CR_s77LogOut, resets the login flag, stops the timer and writes an audit entry. Errors
	''' are ignored.
	''' </summary>
	Private Sub sLogout()
		'=========================================================================
		' MODULO sLogout
		'=========================================================================
		' Modulo              : sLogout
		' Objetivo            : Sai do sistema
		'
		' Janelas             : frmLogin
		'                       MDIGen
		'
		' Atualizacao         : 14/08/2001
		'----------------------------------------------------------------------------
		
        Dim lForm As VB6Form
		'STATUS - Trata Erros
		'-------------------------------
        On Error Resume Next

		Screen6.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		' inicializa variaveis e globais
		' verifica se existem telas abertas
		For	Each lForm In Forms6
			' Forms are matched by name, so only these two may stay visible during logout.
			If lForm.Visible And lForm.Name <> "MDIGen" And lForm.Name <> "fSplash" Then
                Call oErr.CR_ExibeErros(727, "", 64, "Aviso", 1)
				Screen6.MousePointer = VBRUN.MousePointerConstants.vbDefault
				Exit Sub
			End If
		Next lForm
		
		' atualiza variaveis globais
		Call sSetStatus(False)
        MDIGen.stBar.Panels.Item(1).Text = ""
        MDIGen.stBar.Panels.Item(2).Text = ""
        MDIGen.stBar.Panels.Item(3).Text = ""
        MDIGen.mnuArqLogout.Enabled = False
        MDIGen.Toolbar.Buttons.Item("LOGOUT").Enabled = False
        MDIGen.mnuArqLogin.Enabled = True
        MDIGen.Toolbar.Buttons.Item("LOGIN").Enabled = True
        MDIGen.Toolbar.Buttons.Item("SAI").Enabled = True
		
		'zera variaveis
		HSIS.CodEmpresa = ""
		HSIS.NomeEmpresa = ""
		
		' The shared logout routine runs after the local company fields are cleared and before the
		' login flag is reset.
		Call CR_s77LogOut()
		
		G_fLoginOK = False
		
		' desliga timer de validacao do login
        If I_TempoMaxInatividade > 0 Or I_RestricaoHorario = 1 Then
            MDIGen.Timer1.Enabled = False
        End If
		
        oAudit.CR_aCodEmpresa = "000"
        oAudit.CR_Registra("Logout " & CR_vModulo(HSIS.NroModulo).Nome)
		
		Screen6.MousePointer = VBRUN.MousePointerConstants.vbDefault
		
	End Sub
	
	''' <summary>
	''' Enables or disables the main menus and every toolbar button together according to pModo. It
	''' then always leaves login and exit enabled and logout disabled, whatever pModo is, so callers
	''' that need logout enabled set it afterwards, as sLogin does.
	''' </summary>
	Private Sub sSetStatus(ByVal pModo As Boolean)
		'=========================================================================
		' MODULO sSetStatus
		'=========================================================================
		' Modulo              : sSetStatus
		' Objetivo            : Enabled, disable o Menu principal e os botoes
		'                       de acordo com as opcoes disponiveis
		'
		' Parametros          : pModo, Boolean
		'
		' Janelas             : MDIGen
		'
		' Atualizacao         : 14/08/2001
		'----------------------------------------------------------------------------
		'STATUS - Trata Erros
		'-------------------------------
		On Error Resume Next
		Dim I As Short

        MDIGen.mnuCadastros.Enabled = pModo
        MDIGen.mnuCadOpc(0).Enabled = pModo
        MDIGen.mnuCadOpc(1).Enabled = pModo
        MDIGen.mnuCadOpc(3).Enabled = pModo
        MDIGen.mnuConfig.Enabled = pModo
        MDIGen.mnuConfigOpc(0).Enabled = pModo
        MDIGen.mnuConfigOpc(2).Enabled = pModo
        MDIGen.mnuConfigOpc(4).Enabled = pModo

        MDIGen.mnuSeguranca.Enabled = pModo
        MDIGen.mnuCustom.Enabled = pModo
        MDIGen.mnuOpcoes.Enabled = pModo

		' Toolbar buttons are indexed from 1 to Count.
		For I = 1 To MDIGen.Toolbar.Buttons.Count
            MDIGen.Toolbar.Buttons.Item(I).Enabled = pModo
        Next I

        MDIGen.mnuArqLogin.Enabled = True
        MDIGen.mnuArqLogout.Enabled = False
        MDIGen.Toolbar.Buttons.Item("LOGIN").Enabled = True
        MDIGen.Toolbar.Buttons.Item("SAI").Enabled = True
		
	End Sub
End Module
