' Runs a login session from the main MDI window. It enables menus and toolbar buttons by the
' signed-in user's privilege, locks the module on inactivity or restricted hours, and routes
' toolbar keys to the matching menu handlers. sLogin first disables everything through sSetStatus,
' and on any failure or runtime error it jumps to Falha, where sLogout rolls the UI back. sLogin
' also reads the inactivity and hour-restriction options into shared globals and starts Timer1
' only when one is active; sLogout stops it under the same test. The Options and Customization
' handlers rely on the AcessoLiberado flag, which the access-check dialog writes back into this
' form.
#Region " Option "

Option Explicit On
Option Strict Off

#End Region

#Region " Imports's "

Imports VBLibrary

#End Region

Partial Friend Class MDIGen
    Inherits VB6MdiForm

#Region " Variáveis Locais "

    Private AppRodando As Short
    ''' <summary>
    ''' Starts True on load. The Customization and Options handlers read it through AcessoLiberado
    ''' only after showing the access-check dialog, and only when a secondary password is
    ''' configured.
    ''' </summary>
    Private mAcessoLiberado As Boolean

#End Region

#Region " Properties "

    ''' <summary>
    ''' Read right after the access-check dialog closes. The dialog sets it False when it loads and
    ''' True only when the password matches.
    ''' </summary>
    Public Property AcessoLiberado() As Boolean
        Get
            AcessoLiberado = mAcessoLiberado
        End Get
        Set(ByVal value As Boolean)
            mAcessoLiberado = value
        End Set
    End Property

#End Region

#Region " Form Eventos "

    ''' <summary>
    ''' When another instance is already running, Load shows message 5, unloads the form and
    ''' returns, so none of the later setup runs. Otherwise it maximizes, applies the option that
    ''' can hide Toolbar_Button99, points the help file at the chm and shows the form modeless; no
    ''' login happens here.
    ''' </summary>
    Private Sub MDIForm_Load() Handles MyBase.Load
        mAcessoLiberado = True

        Call CR_s76SetMDI(Me)

        WindowState = FormWindowState.Maximized
        If App6.PrevInstance Then
            Call oErr.CR_Msg(5, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Gerenciador")
            VB6Methods.Unload6(Me)
            Exit Sub
        End If

        MousePointer = VBRUN.MousePointerConstants.vbDefault

        'Verifica se oculta o botão de gravar
        Dim ProcessaOcultaTBarDados As String = ""
        Call oFAD.CR_fGetOpcaoModulo(9, 26, ProcessaOcultaTBarDados)
        ' Only the trimmed value "1" hides the button; an empty or any other value from
        ' CR_fGetOpcaoModulo leaves it visible.
        If ProcessaOcultaTBarDados.Trim() = "1" Then
            Toolbar_Button99.Visible = False
        End If

        'seta caminho do arquivo de ajuda
        App6.HelpFile = CR_f76SetCaminhoAjuda("CRMgr77.chm")

        Call setaHelpContextID(Me)

        'Carga do programa
        Call Me.Show(0, Nothing)
        MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Sets the main menus and every toolbar button to pModo, then forces the logged-out layout
    ''' whatever pModo is: Login enabled, Logout disabled, LOGIN and SAI enabled. Callers that pass
    ''' True must re-enable Logout afterwards, as sLogin does. The mnuSegOpc and mnuCustomOpc items
    ''' and mnuCadOpc(4) are not touched here.
    ''' </summary>
    Private Sub sSetStatus(ByVal pModo As Boolean)

        ' With Resume Next, a missing menu item or toolbar key skips that one assignment and the
        ' rest still run.
        On Error Resume Next
        TryCast(mnuCadastros, ToolStripMenuItem).Enabled = pModo
        TryCast(mnuCadOpc(0), ToolStripMenuItem).Enabled = pModo
        TryCast(mnuCadOpc(1), ToolStripMenuItem).Enabled = pModo
        TryCast(mnuCadOpc(3), ToolStripMenuItem).Enabled = pModo
        TryCast(mnuConfig, ToolStripMenuItem).Enabled = pModo
        TryCast(mnuConfigOpc(0), ToolStripMenuItem).Enabled = pModo
        TryCast(mnuConfigOpc(2), ToolStripMenuItem).Enabled = pModo
        TryCast(mnuConfigOpc(4), ToolStripMenuItem).Enabled = pModo
        TryCast(mnuSeguranca, ToolStripMenuItem).Enabled = pModo
        TryCast(mnuCustom, ToolStripMenuItem).Enabled = pModo
        TryCast(mnuOpcoes, ToolStripMenuItem).Enabled = pModo

        Dim I As Short
        ' Toolbar buttons are indexed from 1 to Count here, so a toolbar with no buttons just
        ' skips the loop.
        For I = 1 To Toolbar.Buttons.Count
            Toolbar.Buttons(I).Enabled() = pModo
        Next I

        TryCast(mnuArqLogin, ToolStripMenuItem).Enabled = True
        TryCast(mnuArqLogout, ToolStripMenuItem).Enabled = False

        Toolbar.Buttons.Item("LOGIN").Enabled() = True
        Toolbar.Buttons.Item("SAI").Enabled() = True

    End Sub

    ''' <summary>
    ''' Shows a warning when G_fPrivAlterado is set, sets the name of entry 9 in CR_vModulo, then
    ''' lets CR_f76ConfirmaEncerramento decide. Its result goes to Cancel, and a nonzero Cancel
    ''' keeps the form open, as in VB6 QueryUnload.
    ''' </summary>
    Private Sub MDIForm_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload

        Dim mMsg As String

        mMsg = "Privilégios de Perfís ou Usuários foram alterados. Estas alterações somente surtirão efeito no próximo Login do Usuário." & vbNewLine & vbNewLine
        mMsg &= "Para efetuar manutenção no sistema de segurança é recomendável que nenhum Módulo do Sistema esteja em execução em qualquer Estação de Trabalho."

        If G_fPrivAlterado Then
            Call VB6Methods.MsgBox6(mMsg, MsgBoxStyle.Information, "Aviso")
        End If

        CR_vModulo(9).Nome = "CR Gerenciador do Sistema V.8.0"

        Cancel = CR_f76ConfirmaEncerramento()

    End Sub

    ''' <summary>
    ''' Removes the user, station and module entry that sLogin saved through
    ''' CR_f77SalvaEntradaModulo. Resume Next keeps an error here from stopping the unload.
    ''' </summary>
    Private Sub MDIForm_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        On Error Resume Next
        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        ' An empty UsrNome skips the removal, matching sLogin, which saves the entry only when
        ' UsrNome is non-empty.
        If (HSIS.UsrNome <> "") Then
            Call oModObj.CR_f77RemoveEntradaModulo(HSIS.UsrNome, HSIS.NomeEstacao, HSIS.NroModulo)
        End If

    End Sub

#End Region

#Region " Menu Eventos "

    Private Sub mnuAjuConteudo_Click() Handles mnuAjuConteudo.Click

        On Error Resume Next
        Call CR_s77ObtemAjuda(App6.HelpFile)

    End Sub

    ''' <summary>
    ''' Show(1) opens the session-information form modally.
    ''' </summary>
    Private Sub mnuAjuSobre_Click() Handles mnuAjuSobre.Click

        Call f77InfoSessao.Show(1, Nothing)

    End Sub

    Private Sub mnuAltSenha_Click() Handles mnuAltSenha.Click

        Dim Resp As Short

        Resp = oLogin.CR_TrocaSenha(HSIS.UsrNome)

    End Sub

    Private Sub mnuArqLogin_click() Handles mnuArqLogin.Click

        Call sLogin()
        '** Cancela MousePointerConstants Inserido por Motivo de Erro de cursor ao minimizar ...,
        'visto segunda vez como está não é possível identificar a causa,
        'Então como gambiarra está aqui ...
        MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub mnuArqLogout_Click() Handles mnuArqLogout.Click

        Call sLogout()

    End Sub

    Private Sub mnuArqSair_Click() Handles mnuArqSair.Click

        VB6Methods.Unload6(Me)

    End Sub

    ''' <summary>
    ''' Index 0 opens profiles, 1 users, 3 system resources and 4 portal menu maintenance; any other
    ''' index only flips the mouse pointer. The toolbar reaches indices 1, 0 and 3 through the
    ''' USUARIOS, PERFIL and RECURSOS keys.
    ''' </summary>
    Private Sub mnuCadOpc_Click(ByRef Index As Short)

        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        Select Case Index

            Case 0

                Call f76Perfis.Show(0, Nothing)

            Case 1

                Call f76Usuarios.Show(0, Nothing)

            Case 3

                Call f76RecursosSistema.Show(0, Nothing)

            ' For index 4, a False from CR_f77ExisteColunaTabela for WEB_MENU_PORTAL shows a
            ' message instead of opening the form.
            Case 4
                'Exibe tela de manutenção dos menus do portal...
                'Verifica se o Operador executou o serviço 734
                If Not oModObj.CR_f77ExisteColunaTabela("WEB_MENU_PORTAL", "*") Then
                    MsgBox("Para utilizar esta rotina você deve primeiro rodar o serviço 734!", MsgBoxStyle.Information, "Aviso")
                Else
                    Call f77ManutMenusPortal1.Show(0, Nothing)
                End If

        End Select

        MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Index 0 opens configuration, 2 the use license and 4 the startup parameters; other indices
    ''' only toggle the pointer. sLogin and the timer disable index 2 whenever G_UsuarioControle is
    ''' not 0 and the user is not an administrator.
    ''' </summary>
    Private Sub mnuConfigOpc_Click(ByRef Index As Short)

        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        Select Case Index

            Case 0
                Call f77Configura.Show(0, Nothing)

            Case 2
                Call f77LicencaUso.Show(0, Nothing)

            Case 4
                Call f77ParamInicializacao.Show(0, Nothing)
        End Select

        MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' When G_Main.mSenhaSecundariaTIHumNuvem is non-blank, the modal dialog must leave
    ''' AcessoLiberado True, or the method returns before opening f76RegCustomizacao; a blank
    ''' password skips the check. Index is not used, so every customization item opens the same
    ''' form.
    ''' </summary>
    Private Sub mnuCustomOpc_Click(ByRef Index As Short)
        If G_Main.mSenhaSecundariaTIHumNuvem.Trim() <> "" Then
            f77VerifAcessoTI.ShowDialog()
            If AcessoLiberado = False Then Exit Sub
        End If
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        Call f76RegCustomizacao.Show(0, Nothing)
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Runs the whole login in a fixed order: lock the UI, login dialog, CR_f77BootUp, program
    ''' data, option manager setup, status bar, privilege layout, access and station checks,
    ''' last-access notice, timer options, audit record. Each early failure, and through On Error
    ''' GoTo each runtime error, lands at Falha, which calls sLogout to restore the logged-out
    ''' layout.
    ''' </summary>
    Private Sub sLogin()

        On Error GoTo Falha

        Dim Resp As Short
        Dim RespOk As Boolean
        Dim mScrData As String = ""
        Dim mScrHora As String = ""
        Dim mNomeEstacao As String = ""
        Dim mCnt As String = ""
        Dim mMsg As String = ""
        Dim StRes As String = ""

        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        ' Disabling before the dialog means a cancelled or failed login leaves the menus locked,
        ' even when sLogout returns early.
        Call sSetStatus(False)
        MousePointer = VBRUN.MousePointerConstants.vbDefault

        'exibe janela de login para Informar ID e Senha
        G_fLoginOK = CR_f77Login(True, False, "")

        If Not G_fLoginOK Then
            GoTo Falha
        End If

        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        If Not CR_f77BootUp() Then
            GoTo Falha
        End If

        If Not CR_f76GetDadosPrograma(App6.Path, App6.EXEName) Then
            GoTo Falha
        End If

        ' HSIS.CustomID is filled here and later passed to CR_s76SetaImgFundo on every resize;
        ' Resp is not checked.
        Resp = oFAD.CR_fGetParamGEF(0, "", 0, 6, HSIS.CustomID)

        oOpcMgr.CR_NomeModulo = HSIS.CustomID

        With oOpcMgr

            .CR_Conexao = HSIS.BDConexao
            .CR_NroModulo = HSIS.NroModulo
            .CR_NomeModulo = CR_vModulo(HSIS.NroModulo).Nome
            .CR_ClasseBD = HSIS.BDClasse
            .CR_UserNivel = HSIS.UsrNivel
            .CR_NomeComputador = HSIS.NomeEstacao
            .CR_UserID = UCase(HSIS.UsrNome)
            .CR_AuditAtiva = HSIS.GeraTrilha

            'Inicializa GerenciadorOpções
            If Not .CR_Inicializa() Then
                GoTo Falha
            End If

            Call G_s76CarregaOpcoes()

        End With

        ' mensagens de usuário logado e DSN utilizado
        stBar.Panels(1).Text() = HSIS.BDDSN

        If HSIS.BDClasse = 0 Then
            stBar.Panels(1).Text() += " (" & HSIS.BDConexao.DefaultDatabase() & ")"
        End If

        stBar.Panels(2).Text() = HSIS.UsrNome

        ' SysAdmin shows "Admin. Interno"; otherwise UsrNivel 0 shows "Supervisor" and any other
        ' level shows "Operador".
        If HSIS.SysAdmin Then
            stBar.Panels(3).Text() = "Admin. Interno"
        Else
            stBar.Panels(3).Text() = IIf(HSIS.UsrNivel = 0, "Supervisor", "Operador")
        End If

        ' Three layouts. A system administrator gets every menu, the listed submenus and the four
        ' management buttons. With G_UsuarioControle 0, levels at or below 0 get configuration
        ' item 0 and customization, and higher levels get configuration item 0 only. Any other
        ' G_UsuarioControle enables everything, G_fVerificaAcesso may lock it again, and security
        ' item 2, configuration item 2 and Options are withheld. The timer's unlock path repeats
        ' this block.
        If HSIS.SysAdmin Then 'se administrador do sistema, libera tudo

            TryCast(mnuCadastros, ToolStripMenuItem).Enabled = True

            TryCast(Me.mnuCadOpc(0), ToolStripMenuItem).Enabled = True
            TryCast(Me.mnuCadOpc(1), ToolStripMenuItem).Enabled = True
            TryCast(Me.mnuCadOpc(3), ToolStripMenuItem).Enabled = True

            TryCast(mnuConfig, ToolStripMenuItem).Enabled = True

            TryCast(Me.mnuConfigOpc(0), ToolStripMenuItem).Enabled = True
            TryCast(Me.mnuConfigOpc(2), ToolStripMenuItem).Enabled = True
            TryCast(Me.mnuConfigOpc(4), ToolStripMenuItem).Enabled = True

            TryCast(mnuSeguranca, ToolStripMenuItem).Enabled = True

            TryCast(Me.mnuSegOpc(0), ToolStripMenuItem).Enabled = True
            TryCast(Me.mnuSegOpc(2), ToolStripMenuItem).Enabled = True

            TryCast(mnuCustom, ToolStripMenuItem).Enabled = True

            TryCast(Me.mnuCustomOpc(0), ToolStripMenuItem).Enabled = True

            TryCast(mnuOpcoes, ToolStripMenuItem).Enabled = True
            mnuOpcoes.Visible = True

            With Toolbar

                .Buttons.Item("USUARIOS").Enabled() = True
                .Buttons.Item("PERFIL").Enabled() = True
                .Buttons.Item("RECURSOS").Enabled() = True
                .Buttons.Item("AUDITORIA").Enabled() = True

            End With

        Else

            If G_UsuarioControle = 0 Then  'não é administrador e usuários controlados internamente

                If HSIS.UsrNivel <= 0 Then 'se for supervisor libera alguns menus

                    TryCast(mnuConfig, ToolStripMenuItem).Enabled = True

                    TryCast(Me.mnuConfigOpc(0), ToolStripMenuItem).Enabled = True

                    TryCast(mnuCustom, ToolStripMenuItem).Enabled = True

                Else 'se for operador libera menus do modulo

                    TryCast(mnuConfig, ToolStripMenuItem).Enabled = True
                    TryCast(Me.mnuConfigOpc(0), ToolStripMenuItem).Enabled = True

                End If

            Else

                Call sSetStatus(True)

                'sut (security update test) verificação de acesso
                If Not G_fVerificaAcesso() Then
                    Call sSetStatus(False)
                End If

                TryCast(Me.mnuSegOpc(2), ToolStripMenuItem).Enabled = False
                TryCast(Me.mnuConfigOpc(2), ToolStripMenuItem).Enabled = False

                mnuOpcoes.Visible = False

            End If

        End If

        ' Runs for every layout, because sSetStatus, whichever value it got, leaves Logout
        ' disabled and Login enabled.
        TryCast(mnuArqLogout, ToolStripMenuItem).Enabled() = True
        Toolbar.Buttons.Item("LOGOUT").Enabled() = True
        TryCast(mnuArqLogin, ToolStripMenuItem).Enabled = False
        Toolbar.Buttons.Item("LOGIN").Enabled() = False
        Toolbar.Buttons.Item("SAI").Enabled() = True

        ' With G_UsuarioControle 1, a non-administrator whose CR_UsuarioTemAcesso result is
        ' anything but 1 gets message 9 and is logged out, even though menus were already enabled
        ' above.
        If G_UsuarioControle = 1 And Not HSIS.SysAdmin Then
            With oSegMgr
                If .CR_UsuarioTemAcesso(HSIS.UsrNome, HSIS.NroModulo) <> 1 Then
                    Call oErr.CR_Msg(9, MsgBoxStyle.Critical, "Inicialização")
                    GoTo Falha
                End If
            End With
        End If

        ' Only non-administrators with G_UsuarioControle 1 see the password-change items; everyone
        ' else has them hidden.
        If HSIS.SysAdmin Then 'administrador não muda senha
            mnuAltSenha.Visible = False
            mnuArqHfnAltSenha.Visible = False

        Else

            If G_UsuarioControle = 1 Then 'mostra o operador que pode mudar a sua senha
                mnuAltSenha.Visible = True
                mnuArqHfnAltSenha.Visible = True
            Else 'não permite que outros usuários mudem a senha
                mnuAltSenha.Visible = False
                mnuArqHfnAltSenha.Visible = False
            End If

        End If


        'Block sessão de login
        If HSIS.UsrNome <> "" Then
            RespOk = oModObj.CR_f77VerifEntradaEstacao(HSIS.UsrNome, HSIS.NomeEstacao)

            If Not RespOk Then
                oAudit.CR_aCodEmpresa = "000"
                Call oAudit.CR_Registra("Entrada " & CR_vModulo(HSIS.NroModulo).Nome & " Cancelada por excesso de estações")

                GoTo Falha
            End If

            RespOk = oModObj.CR_f77SalvaEntradaModulo(HSIS.UsrNome, HSIS.NomeEstacao, HSIS.NroModulo)

        End If

        If G_RegistroUltimoAcesso = 1 Then
            'Exibição do Último Acesso
            Resp = oModObj.CR_f77BuscaUltimoAcesso(HSIS.UsrNome, mScrData, mScrHora, mNomeEstacao, mCnt)

            ' The notice appears only when the trimmed date is non-blank, so a user with no
            ' recorded access sees nothing.
            If Trim(mScrData) <> "" Then
                mMsg = "Data: " & mScrData & _
                        "   Hora :" & mScrHora & _
                        "   Estação: " & mNomeEstacao & _
                        "   Tentativas Inválidas: " & mCnt

                Call VB6Methods.MsgBox6(mMsg, MsgBoxStyle.Information, "Último Acesso ao Humanus")
            End If
        End If


        'Busca Tempo Máximo de Inatividade
        I_TempoMaxInatividade = 0
        'verifica Tempo Máximo de Inatividade
        RespOk = oFAD.CR_fGetOpcaoModulo(9, 6, StRes)

        If Trim(StRes) <> "" Then
            If VB6Methods.IsNumeric6(Trim(StRes)) Then
                I_TempoMaxInatividade = Val(Trim(StRes))
            End If
        End If

        'verifica se bloqueia horário de acesso
        RespOk = oFAD.CR_fGetOpcaoModulo(9, 10, StRes)

        ' Only the trimmed value "1" turns the hour restriction on; any other value turns it off.
        If Trim(StRes) = "1" Then
            I_RestricaoHorario = 1
        Else
            I_RestricaoHorario = 0
        End If

        ' Timer1 ticks every second only when a limit is active, and sLogout disables it using the
        ' same condition.
        If I_TempoMaxInatividade > 0 Or I_RestricaoHorario = 1 Then
            FMDI.Timer1.Interval = 1000
            FMDI.Timer1.Enabled = True
        End If

        oAudit.CR_aCodEmpresa = "000"
        Call oAudit.CR_Registra("Login " & CR_vModulo(HSIS.NroModulo).Nome)

        MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub

' Reached by each GoTo Falha above and by any runtime error after On Error GoTo. sLogout may
' itself return early when other forms are open, leaving the session data in place.
Falha:

        Call sLogout()

        MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Refuses to log out while any visible form other than MDIGen or fSplash is open: it shows
    ''' message 727 and returns with the session untouched. Otherwise it locks the UI, clears the
    ''' status bar and company fields, calls CR_s77LogOut, clears G_fLoginOK, stops the timer and
    ''' writes an audit record.
    ''' </summary>
    Private Sub sLogout()

        ' With Resume Next, a failing step is skipped and the rest of the logout still runs.
        On Error Resume Next
        Dim Forms_Renamed As VB6Form

        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        For Each Forms_Renamed In Forms6

            If Forms_Renamed.Visible And (Forms_Renamed.Name <> "MDIGen") And (Forms_Renamed.Name <> "fSplash") Then

                Dim ret As Short = oErr.CR_ExibeErros(727, "", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Aviso", 1)

                MousePointer = VBRUN.MousePointerConstants.vbDefault

                Exit Sub

            End If

        Next Forms_Renamed

        Call Me.sSetStatus(False)

        stBar.Panels(1).Text() = ""
        stBar.Panels(2).Text() = ""
        stBar.Panels(3).Text() = ""

        TryCast(mnuArqLogout, ToolStripMenuItem).Enabled() = False
        Toolbar.Buttons.Item("LOGOUT").Enabled() = False

        TryCast(mnuArqLogin, ToolStripMenuItem).Enabled = True
        Toolbar.Buttons.Item("LOGIN").Enabled() = True

        Toolbar.Buttons.Item("SAI").Enabled() = True

        HSIS.CodEmpresa = ""
        HSIS.NomeEmpresa = ""

        Call CR_s77LogOut()

        G_fLoginOK = False

        ' Uses the same condition sLogin used to start Timer1.
        If I_TempoMaxInatividade > 0 Or I_RestricaoHorario = 1 Then
            FMDI.Timer1.Enabled = False
        End If

        oAudit.CR_aCodEmpresa = "000"
        Call oAudit.CR_Registra("Logout " & CR_vModulo(HSIS.NroModulo).Nome)

        MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub

    End Sub

    ''' <summary>
    ''' Gated by the secondary password the same way as mnuCustomOpc_Click. After the options dialog
    ''' closes, the options are reloaded, and when the users form is the active child its toolbar
    ''' cancel button is clicked.
    ''' </summary>
    Private Sub mnuOpcoes_Click() Handles mnuOpcoes.Click

        On Error Resume Next
        If G_Main.mSenhaSecundariaTIHumNuvem.Trim() <> "" Then
            f77VerifAcessoTI.ShowDialog()
            If AcessoLiberado = False Then Exit Sub
        End If

        With oOpcMgr
            .CR_MostraTitulo = HSIS.MostraTituloTBar
            Call .CR_Exibe()
            Call G_s76CarregaOpcoes()

            If (FMDI.ActiveForm Is My.Forms.m_f76Usuarios) Then f76Usuarios.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
        End With

    End Sub

    ''' <summary>
    ''' Index 0 opens the audit form, which the AUDITORIA key also reaches; index 2 opens the
    ''' administrator password form; other indices do nothing.
    ''' </summary>
    Private Sub mnuSegOpc_Click(ByRef Index As Short)

        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        Select Case Index

            Case 0
                Call f76Aditoria.Show(0, Nothing)

            Case 2
                Call f76SenhaSysAdmin.Show(0, Nothing)

        End Select

        MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

#End Region

#Region " Timer Eventos "

    ''' <summary>
    ''' Ticks once a second after sLogin enables it. While the module is unlocked, it decides
    ''' whether to lock from idle time and the hour restriction; afterwards it decides whether to
    ''' run the login re-check that unlocks the module.
    ''' </summary>
    Private Sub Timer1_Timer() Handles Timer1.Timer

        Dim uInfo As LASTINPUTINFO
        ' GetLastInputInfo requires cbSize to hold the structure size before the call.
        uInfo.cbSize = VB6Methods.Len6(uInfo)

        GetLastInputInfo(uInfo)

        Dim X As Integer 'Segundos
        ' Idle seconds are the milliseconds since the last input, rounded: GetTickCount 125400 and
        ' dwTime 65000 give 60.4, formatted to "60", so X is 60.
        X = FormatNumber((GetTickCount() - uInfo.dwTime) / 1000, 0)

        ' I_TempoAnterior keeps the idle time of the last unlocked tick; the unlock test further
        ' down compares against it.
        If Not I_ModBloqInatRestAcesso Then

            I_TempoAnterior = X

            ' UsrNivel 0 skips the hour check and falls to the inactivity-only branch.
            If I_RestricaoHorario = 1 And HSIS.UsrNivel <> 0 Then 'não verifica se for administrador do sistema

                ' A True result locks at once and records the restricted-hour entry. On False, the
                ' inactivity limit decides when it is set; without one the tick never locks.
                If Not oModObj.CR_f77VerificaRestrHorario(HSIS.UsrNome, I_ProcGeracaoAtivo) Then

                    If I_TempoMaxInatividade > 0 Then 'se tiver restrição de horário verifica o tempo

                        ' A limit of 10 gives 600 seconds: X 599 returns, and X 600 writes the
                        ' audit record and locks.
                        If X < (I_TempoMaxInatividade * 60) Then
                            Exit Sub
                        Else
                            oAudit.CR_Registra("Módulo bloqueado por limite do tempo de inatividade")
                        End If
                    Else
                        Exit Sub
                    End If

                    'está entrando fora do horário válido

                Else

                    oAudit.CR_Registra("Módulo bloqueado por entrada em horário restrito")

                End If
            Else

                If I_TempoMaxInatividade > 0 Then 'se não tiver restrição de horário verifica apenas o tempo
                    If X < (I_TempoMaxInatividade * 60) Then
                        Exit Sub
                    Else
                        oAudit.CR_Registra("Módulo bloqueado por limite do tempo de inatividade")
                    End If
                Else
                    Exit Sub
                End If

            End If

            ' Locks: setting I_ModBloqInatRestAcesso makes later ticks skip this whole block. It
            ' disables every menu, toolbar button, Login, Logout, Exit and password change, and
            ' each visible form except this one.
            FMDI.Timer1.Interval = 1000

            I_ModBloqInatRestAcesso = True

            TryCast(mnuCadastros, ToolStripMenuItem).Enabled = False

            TryCast(Me.mnuCadOpc(0), ToolStripMenuItem).Enabled = False
            TryCast(Me.mnuCadOpc(1), ToolStripMenuItem).Enabled = False
            TryCast(Me.mnuCadOpc(3), ToolStripMenuItem).Enabled = False

            TryCast(mnuConfig, ToolStripMenuItem).Enabled = False

            TryCast(Me.mnuConfigOpc(0), ToolStripMenuItem).Enabled = False
            TryCast(Me.mnuConfigOpc(2), ToolStripMenuItem).Enabled = False
            TryCast(Me.mnuConfigOpc(4), ToolStripMenuItem).Enabled = False

            TryCast(mnuSeguranca, ToolStripMenuItem).Enabled = False

            TryCast(mnuCustom, ToolStripMenuItem).Enabled = False

            TryCast(mnuOpcoes, ToolStripMenuItem).Enabled = False

            Dim I As Short
            For I = 1 To Toolbar.Buttons.Count
                Toolbar.Buttons(I).Enabled() = False
            Next I

            TryCast(mnuArqLogin, ToolStripMenuItem).Enabled = False
            TryCast(mnuArqLogout, ToolStripMenuItem).Enabled = False

            Toolbar.Buttons.Item("LOGIN").Enabled = False
            Toolbar.Buttons.Item("SAI").Enabled() = False

            TryCast(mnuAltSenha, ToolStripMenuItem).Enabled = False
            TryCast(mnuArqSair, ToolStripMenuItem).Enabled = False

            For Each Forms_Renamed As VB6Form In Forms6

                If Forms_Renamed.Visible And Forms_Renamed.Name <> Me.Name Then 'não bloquea a mdi e nem as janelas que podem ficar visiveis, apenas bloqueia as janelas normais do programa

                    Forms_Renamed.Enabled = False

                End If
            Next Forms_Renamed

        End If

        ' Skipped only when I_ProcGeracaoAtivo is above 0 and idle time has not dropped below
        ' I_TempoAnterior. While unlocked, I_TempoAnterior was just set to X, so with
        ' I_ProcGeracaoAtivo above 0 nothing runs, and with it at 0 or less the re-check runs on
        ' every tick. When locked at X 600, new input drops X to 0, below 600, and the re-check
        ' runs.
        If Not (I_ProcGeracaoAtivo > 0 And X >= I_TempoAnterior) Then

            Dim Perfil As CRLgnMgr80.CRPerfil

            ' A result of Nothing, or an empty CR_UserNomeNivel, leaves the current state as it
            ' is, and the next tick tries again.
            Perfil = oLogin.CR_LoginGerenciadorInterno(HSIS.UsrNome, HSIS.SysAdmin)

            If Not Perfil Is Nothing Then
                If Perfil.CR_UserNomeNivel <> "" Then

                    ' Restores the same layout sLogin builds, then also enables Exit and password
                    ' change and re-enables every disabled form, including any that were disabled
                    ' before the lock.
                    If HSIS.SysAdmin Then 'se administrador do sistema, libera tudo

                        TryCast(mnuCadastros, ToolStripMenuItem).Enabled = True

                        TryCast(Me.mnuCadOpc(0), ToolStripMenuItem).Enabled = True
                        TryCast(Me.mnuCadOpc(1), ToolStripMenuItem).Enabled = True
                        TryCast(Me.mnuCadOpc(3), ToolStripMenuItem).Enabled = True

                        TryCast(mnuConfig, ToolStripMenuItem).Enabled = True

                        TryCast(Me.mnuConfigOpc(0), ToolStripMenuItem).Enabled = True
                        TryCast(Me.mnuConfigOpc(2), ToolStripMenuItem).Enabled = True
                        TryCast(Me.mnuConfigOpc(4), ToolStripMenuItem).Enabled = True

                        TryCast(mnuSeguranca, ToolStripMenuItem).Enabled = True

                        TryCast(Me.mnuSegOpc(0), ToolStripMenuItem).Enabled = True
                        TryCast(Me.mnuSegOpc(2), ToolStripMenuItem).Enabled = True

                        TryCast(mnuCustom, ToolStripMenuItem).Enabled = True

                        TryCast(Me.mnuCustomOpc(0), ToolStripMenuItem).Enabled = True

                        TryCast(mnuOpcoes, ToolStripMenuItem).Enabled = True
                        mnuOpcoes.Visible = True

                        With Toolbar

                            .Buttons.Item("USUARIOS").Enabled() = True
                            .Buttons.Item("PERFIL").Enabled() = True
                            .Buttons.Item("RECURSOS").Enabled() = True
                            .Buttons.Item("AUDITORIA").Enabled() = True

                        End With

                    Else

                        If G_UsuarioControle = 0 Then  'não é administrador e usuários controlados internamente

                            If HSIS.UsrNivel <= 0 Then 'se for supervisor libera alguns menus

                                TryCast(mnuConfig, ToolStripMenuItem).Enabled = True

                                TryCast(Me.mnuConfigOpc(0), ToolStripMenuItem).Enabled = True

                                TryCast(mnuCustom, ToolStripMenuItem).Enabled = True

                            Else 'se for operador libera menus do modulo

                                TryCast(mnuConfig, ToolStripMenuItem).Enabled = True
                                TryCast(Me.mnuConfigOpc(0), ToolStripMenuItem).Enabled = True

                            End If

                        Else

                            Call sSetStatus(True)

                            'sut (security update test) verificação de acesso
                            If Not G_fVerificaAcesso() Then
                                Call sSetStatus(False)
                            End If

                            TryCast(Me.mnuSegOpc(2), ToolStripMenuItem).Enabled = False
                            TryCast(Me.mnuConfigOpc(2), ToolStripMenuItem).Enabled = False

                            mnuOpcoes.Visible = False

                        End If

                    End If

                    TryCast(mnuArqLogout, ToolStripMenuItem).Enabled() = True
                    Toolbar.Buttons.Item("LOGOUT").Enabled() = True
                    TryCast(mnuArqLogin, ToolStripMenuItem).Enabled = False
                    Toolbar.Buttons.Item("LOGIN").Enabled() = False
                    Toolbar.Buttons.Item("SAI").Enabled() = True
                    TryCast(mnuArqSair, ToolStripMenuItem).Enabled = True
                    TryCast(mnuAltSenha, ToolStripMenuItem).Enabled = True

                    For Each Forms_Renamed As VB6Form In Forms6

                        If Not Forms_Renamed.Enabled Then
                            Forms_Renamed.Enabled = True
                        End If

                    Next Forms_Renamed

                    If HSIS.SysAdmin Then 'administrador não muda senha
                        mnuAltSenha.Visible = False
                        mnuArqHfnAltSenha.Visible = False

                    Else

                        If G_UsuarioControle = 1 Then 'mostra o operador que pode mudar a sua senha
                            mnuAltSenha.Visible = True
                            mnuArqHfnAltSenha.Visible = True
                        Else 'não permite que outros usuários mudem a senha
                            mnuAltSenha.Visible = False
                            mnuArqHfnAltSenha.Visible = False
                        End If

                    End If

                    ' Clearing the flag and storing X makes the next tick start its lock checks
                    ' from the current idle time.
                    I_ModBloqInatRestAcesso = False
                    FMDI.Timer1.Interval = 1000
                    I_TempoAnterior = X

                    oAudit.CR_Registra("Módulo desbloqueado")

                End If

            End If

        End If

        Exit Sub

    End Sub

#End Region

#Region " Toolbar Eventos "

    ''' <summary>
    ''' Maps toolbar keys to the menu handlers, so the same gating and pointer handling apply;
    ''' GRAVATELA calls sAbreGravador, and unknown keys are ignored.
    ''' </summary>
    Private Sub Toolbar_ButtonClick(ByVal Button As VB6Button) Handles Toolbar.ButtonClick

        Select Case Button.Key

            Case "SAI"

                Call mnuArqSair_Click()

            Case "LOGIN"

                Call mnuArqLogin_click()

            Case "LOGOUT"

                Call mnuArqLogout_Click()

            Case "USUARIOS"

                Call mnuCadOpc_Click(1)

            Case "PERFIL"

                Call mnuCadOpc_Click(0)

            Case "RECURSOS"

                Call mnuCadOpc_Click(3)

            Case "AUDITORIA"

                Call mnuSegOpc_Click(0)

            Case "GRAVATELA"

                Call sAbreGravador()

        End Select

    End Sub

#End Region


    Private Sub MDIGen_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        Call GetPosMonitor()
    End Sub

    ''' <summary>
    ''' Resize also redraws the background image for HSIS.CustomID, which sLogin fills.
    ''' </summary>
    Private Sub MDIGen_Resize() Handles MyBase.Resize
        Call GetPosMonitor()
        Call CR_s76SetaImgFundo(HSIS.CustomID)
    End Sub

    ''' <summary>
    ''' With two or more screens, compares the form's horizontal center with screen 0's width.
    ''' Screen 0 width 1920 and a form at X 1800 with width 800 give center 2200, so FMDINroTela is
    ''' 1; a center of 1500 gives 0. A single screen always gives 0.
    ''' </summary>
    Private Sub GetPosMonitor()
        If Screen.AllScreens.Count >= 2 Then
            If (Me.Location.X + (Me.Size.Width \ 2)) > Screen.AllScreens(0).Bounds.Width Then
                CR77LibView.FMDINroTela = 1
            Else
                CR77LibView.FMDINroTela = 0
            End If
        Else
            CR77LibView.FMDINroTela = 0
        End If
    End Sub

End Class
