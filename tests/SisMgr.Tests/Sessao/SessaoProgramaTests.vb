Imports VBLibrary
Imports Xunit

''' <summary>
''' The session as the program runs it: Sub Main (configuration in Mono's HKLM, the connection
''' record of the test cluster in a system folder of the test's own, login), then MDIGen's menus.
''' </summary>
Public Class SessaoProgramaTests
    Implements IDisposable

    Friend Shared ReadOnly Pasta As String = IO.Path.Combine(IO.Path.GetTempPath(), "sismgr-sessao")
    Private ReadOnly mPastas() As String = {CR77LibLogin.HSIS.DiretorioRoot, CR77LibLogin.HSIS.DiretorioTemp}

    Public Sub New()
        Limpa()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Limpa()
        CR77LibLogin.HSIS.DiretorioRoot = mPastas(0)
        CR77LibLogin.HSIS.DiretorioTemp = mPastas(1)
    End Sub

    ''' <summary>
    ''' Closes the main window as Arquivo › Sair does, ends the session, empties the configuration
    ''' (read again: no system folder) and removes the session's rows.
    ''' </summary>
    Friend Shared Sub Limpa()
        VB6Methods.MsgBoxAnswer = Function(t, b, ti) MsgBoxResult.Yes
        ' The default form instances are the UI thread's.
        Ui.Run(Sub()
                   Dim m As MDIGen = Global.SisMgr.My.MyProject.Forms.m_MDIGen
                   If m IsNot Nothing AndAlso Not m.IsDisposed Then VB6Methods.Unload6(m)
               End Sub)
        VB6Methods.MsgBoxAnswer = Nothing
        CR77LibLogin.CR_s77LogOut()
        G_GEN.G_fPrivAlterado = False
        ' Emptied, not deleted: the configuration screen leaves a key open that is saved when collected.
        Call New CRCfgMgr80.CRGerenciadorConfiguracao().CR_SalvaCfgAplicativo("8.0", New CRCfgMgr80.CRCfgAplicativo)
        CR77LibLogin.CR_f77BuscaConfiguracao()
        If IO.Directory.Exists(Pasta) Then IO.Directory.Delete(Pasta, True)
        For Each tabela As String In {"SIS_AUDITORIA", "SIS_ESTACAO_ENTRADA", "SIS_USUARIO_ACESSO"}
            Db.Sql("DELETE FROM " & tabela & " WHERE CodUsuario = 'SYSADMIN'")
        Next
    End Sub

    Friend Shared ReadOnly Property Tela As MDIGen
        Get
            Return Global.SisMgr.My.MyProject.Forms.MDIGen
        End Get
    End Property

    ''' <summary>
    ''' What Configurações › Configuração do Sistema and its Relação de Conexões save: the system
    ''' folder (ending in a separator, as the folder picker gives it) and a default PostgreSQL
    ''' record of the test cluster.
    ''' </summary>
    Friend Shared Sub Configura(Optional confirmaEncerramento As String = "0")
        Dim cfg As New CRCfgMgr80.CRGerenciadorConfiguracao
        cfg.CR_SalvaCfgAplicativo("8.0", New CRCfgMgr80.CRCfgAplicativo With {.CR_DirSistema = Pasta & IO.Path.DirectorySeparatorChar, .CR_ConfEncerraModulo = confirmaEncerramento})
        GravaConexao()
    End Sub

    Private Shared Sub GravaConexao()
        Dim regs As New Collection From {New CRCfgMgr80.CRRegConexao With {.Metodo = 1, .TipoBD = 3, .DSNDefault = 1,
            .Servidor = Db.Env("SISMGR_PGHOST", "127.0.0.1") & ":" & Db.Env("SISMGR_PGPORT", "55432"),
            .FonteDados = Db.Env("SISMGR_PGDATABASE", "sismgr"), .UserID = Db.Env("SISMGR_PGUSER", "postgres")}}
        Assert.True(New CRCfgMgr80.CRRegConexaoMgr With {.DirSistema = IO.Path.Combine(Pasta, "Bin")}.GravaRegistros(regs))
    End Sub

    ''' <summary>Answers the next login dialogs as SYSADMIN, with each password in turn.</summary>
    Private Shared Sub Responde(senhas As String())
        If senhas.Length = 0 Then Return
        Ui.Responde(Of CRLgnMgr80.FrmLogin)(Sub(f)
                                                f.txUsuario.Text = "SYSADMIN"
                                                f.txSenha.Text = senhas(0)
                                                Responde(senhas.Skip(1).ToArray())
                                                f.cmdOK.PerformClick()
                                            End Sub)
    End Sub

    ''' <summary>
    ''' Starts the program (Sub Main) from the UI thread's loop, the login dialog answered with these
    ''' passwords, and waits for the main window. Main may stay in the main window's own message loop
    ''' (VB6Methods.Load6) until the window is unloaded, as the program does.
    ''' </summary>
    Friend Shared Sub Inicia(ParamArray senhas() As String)
        Responde(senhas)
        Ui.Posta(AddressOf G_Main.Main)
        Dim limite As Date = Now.AddSeconds(60)
        Do Until Ui.Run(Function() Global.SisMgr.My.MyProject.Forms.m_MDIGen IsNot Nothing AndAlso Tela.Visible)
            Assert.True(Now < limite, "Sub Main did not show the main window; open: " & Ui.Run(Function() String.Join(", ",
                        Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form)().Select(Function(f) f.GetType().Name & "(" & f.Text & ")"))))
            Threading.Thread.Sleep(50)
        Loop
    End Sub

    Private Shared Function Auditoria() As String()
        Return Db.Linhas("SELECT Operacao FROM SIS_AUDITORIA WHERE CodUsuario = 'SYSADMIN' ORDER BY DataHora").Select(Function(l) CStr(l(0))).ToArray()
    End Function

    Private Shared Function Estacoes() As Integer
        Return Db.Linhas("SELECT 1 FROM SIS_ESTACAO_ENTRADA WHERE CodUsuario = 'SYSADMIN'").Count
    End Function

    ''' <summary>
    ''' With no configuration only Configurações › Configuração do Sistema is usable and no login
    ''' is offered; there the application folder is saved and, with a default connection record, the
    ''' next start opens the connection and asks for the login.
    ''' </summary>
    <Fact>
    Public Sub InicioSemConfiguracaoSoLiberaConfiguracaoEConfiguradoConectaEPedeOLogin()
        Inicia()
        Ui.Run(Sub()
                   Assert.True(Tela.Visible)
                   Assert.Equal({True, True, False, False, False}, {Tela.mnuConfig.Enabled, Tela.mnuConfigOpc(0).Enabled, Tela.mnuConfigOpc(2).Enabled, Tela.mnuCadastros.Enabled, Tela.mnuArqLogin.Enabled})
                   Tela.mnuConfigOpc(0).PerformClick()
                   Dim cfg As f77Configura = Global.SisMgr.My.MyProject.Forms.f77Configura
                   cfg.txDirSistema.Text = Pasta
                   cfg.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBSalva)
                   VB6Methods.Unload6(Tela)
               End Sub)
        GravaConexao()
        Dim pediu As Boolean
        Ui.Responde(Of CRLgnMgr80.FrmLogin)(Sub(f) pediu = True)
        Inicia()
        Assert.True(pediu)
        Assert.True(CR77LibLogin.HSIS.BDAberto)
        Ui.Run(Sub() Assert.Equal({True, True, False}, {Tela.Visible, Tela.mnuArqLogin.Enabled, Tela.mnuCadastros.Enabled}))
    End Sub

    ''' <summary>
    ''' A wrong password is refused and asked again; SYSADMIN then gets every menu and the
    ''' toolbar, the status bar shows data source, user and level, and "Login …" is audited.
    ''' </summary>
    <Fact>
    Public Sub LoginRecusaSenhaErradaELiberaTudoAoSysadmin()
        Configura()
        Dim msgs As List(Of String) = Apoio.Mensagens()
        Inicia("errada1", "sysadmin")
        Assert.Equal({"Usuário ou senha inválidos!"}, msgs)
        Ui.Run(Sub()
                   With Tela
                       Assert.Equal({Db.Env("SISMGR_PGDATABASE", "sismgr"), "SYSADMIN", "Admin. Interno"}, {.stBar.Panels(1).Text, .stBar.Panels(2).Text, .stBar.Panels(3).Text})
                       Assert.All({ .mnuCadastros, .mnuCadOpc(0), .mnuCadOpc(1), .mnuCadOpc(3), .mnuConfig, .mnuConfigOpc(0), .mnuConfigOpc(2), .mnuConfigOpc(4),
                                   .mnuSeguranca, .mnuSegOpc(0), .mnuSegOpc(2), .mnuCustom, .mnuCustomOpc(0), .mnuOpcoes, .mnuArqLogout}, Sub(m) Assert.True(m.Enabled, m.Text))
                       Assert.All({"SAI", "LOGOUT", "PERFIL", "USUARIOS", "RECURSOS", "AUDITORIA"}, Sub(k) Assert.True(.Toolbar.Buttons(k).Enabled, k))
                       Assert.False(.Toolbar.Buttons("LOGIN").Enabled)
                   End With
               End Sub)
        Assert.Equal({"Login " & CR77Lib.CR_vModulo(9).Nome}, Auditoria())
    End Sub

    ''' <summary>Logout is refused (message 727) while another window is open; then menus go off and "Logout …" is audited.</summary>
    <Fact>
    Public Sub LogoutRecusadoComJanelaAbertaDepoisDesligaOsMenus()
        Configura()
        Inicia("sysadmin")
        Dim msgs As List(Of String) = Apoio.Mensagens()
        Ui.Run(Sub()
                   Tela.mnuConfigOpc(0).PerformClick()
                   Tela.mnuArqLogout.PerformClick()
                   Assert.Equal("SYSADMIN", Tela.stBar.Panels(2).Text)
                   VB6Methods.Unload6(Global.SisMgr.My.MyProject.Forms.f77Configura)
                   Tela.mnuArqLogout.PerformClick()
                   Assert.Equal("", Tela.stBar.Panels(2).Text)
                   Assert.Equal({False, False, True}, {Tela.mnuCadastros.Enabled, Tela.mnuArqLogout.Enabled, Tela.mnuArqLogin.Enabled})
               End Sub)
        Assert.Equal({"Feche as janelas abertas antes de efetuar o logout!"}, msgs)
        Dim nome As String = CR77Lib.CR_vModulo(9).Nome
        Assert.Equal({"Login " & nome, "Logout " & nome}, Auditoria())
    End Sub

    ''' <summary>
    ''' Sair warns of changed privileges and asks as configured; "No" keeps the program, "Yes"
    ''' closes it and removes the station entry.
    ''' </summary>
    <Fact>
    Public Sub SairAvisaPerguntaERemoveAEntradaDaEstacao()
        Configura("1")
        Inicia("sysadmin")
        G_GEN.G_fPrivAlterado = True
        Dim textos As New List(Of String), resposta As MsgBoxResult = MsgBoxResult.No
        VB6Methods.MsgBoxAnswer = Function(t, b, ti)
                                      textos.Add(t.Split(" "c)(0))
                                      Return resposta
                                  End Function
        Dim janela As MDIGen = Ui.Run(Function() Tela)
        Ui.Run(Sub() janela.mnuArqSair.PerformClick())
        Assert.False(janela.IsDisposed)
        Assert.Equal(1, Estacoes())
        resposta = MsgBoxResult.Yes
        Ui.Run(Sub() janela.mnuArqSair.PerformClick())
        Assert.True(janela.IsDisposed)
        Assert.Equal(0, Estacoes())
        Assert.Equal({"Privilégios", "Confirma", "Privilégios", "Confirma"}, textos)
    End Sub

    ''' <summary>Ajuda › Sobre shows the session in use.</summary>
    <Fact>
    Public Sub SobreMostraASessao()
        Configura()
        Inicia("sysadmin")
        Dim lidos As String() = Nothing
        Ui.Responde(Of f77InfoSessao)(Sub(f) lidos = {f.lblUsuario.Text, f.lblNivel.Text, f.lblFonteDados.Text, f.lblBancoDados.Text})
        Ui.Run(Sub() Tela.mnuAjuSobre.PerformClick())
        Dim banco As String = Db.Env("SISMGR_PGDATABASE", "sismgr")
        Assert.Equal({"SYSADMIN", "Admin. Interno", banco, banco}, lidos)
    End Sub

End Class
