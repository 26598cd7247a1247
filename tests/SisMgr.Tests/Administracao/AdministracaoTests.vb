Imports System.Security.Cryptography
Imports SisMgr
Imports VBLibrary
Imports Xunit

''' <summary>
''' Session, configuration and administration jobs from the program's start (Sub Main, login, MDIGen
''' menus), as the session tests start it; user "TA1" of profile "TA" for the operator's jobs. The
''' options, SYSADMIN's password, licence rows and parameters they change are put back.
''' </summary>
Partial Public Class AdministracaoTests
    Implements IDisposable

    ''' <summary>
    ''' Field initializers run before New's body. So these values are read before Limpa and before
    ''' any login the test makes. Dispose writes each one back.
    ''' </summary>
    Private ReadOnly mOpcoes As String()
    ' What the logins leave in the program's globals (a control user's also its privileges).
    Private ReadOnly mControle As Short = G_GEN.G_UsuarioControle, mTamMinSenha As Short = G_GEN.G_TamMinSenha, mPriv As TD_Privilegio = G_GEN.P_Priv
    Private ReadOnly mAcessos As Boolean() = {G_GEN.PerfilSistema, G_GEN.PerfilControle, G_GEN.UsuariosSistema, G_GEN.UsuariosControle}

    ''' <summary>
    ''' xUnit builds a new instance for each Fact, so this constructor and Dispose run around every
    ''' test. Limpa runs before the inserts so that rows left by an earlier failed run don't collide
    ''' with profile TA and user TA1.
    ''' </summary>
    Public Sub New()
        SessaoProgramaTests.Limpa()
        Limpa()
        ' Each call sets an option and gives back the value it held, which Dispose restores.
        ' Option 1 becomes "6", and options 3 and 10 become "0". Tests that need 3 or 10 on set
        ' them again before logging in.
        mOpcoes = {Apoio.Opcao(1, "6"), Apoio.Opcao(3, "0"), Apoio.Opcao(10, "0")}
        Db.Sql("INSERT INTO SIS_PERFIL (Codigo, Denominacao, Supervisor, Privilegios, TipoPerfil) VALUES ('TA', 'Operador', 1, '1000', 1)")
        Db.Sql("INSERT INTO SIS_PERFIL_MODULO (CodPerfil, NroModulo) VALUES ('TA', 9)")
        ' The password is stored through the same CR_EncriptaSenha that the asserts use, so stored
        ' and expected values compare as equal strings.
        Db.Sql("INSERT INTO SIS_USUARIO (Codigo, Nome, Senha, Situacao, SenhaTipoValidade, SenhaTrocaProxAcesso, TipoUsuario) VALUES ('TA1', 'Operador', ?, 0, 1, 0, 1)",
               CR77LibLogin.oLogin.CR_EncriptaSenha("ta123456"))
        Db.Sql("INSERT INTO SIS_USUARIO_PERFIL (CodUsuario, CodPerfil) VALUES ('TA1', 'TA')")
    End Sub

    ''' <summary>
    ''' Dispose undoes what the tests change: database rows, options, SYSADMIN's password, the saved
    ''' "8.0" connection settings and the globals the logins set.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        SessaoProgramaTests.Limpa()
        Limpa()
        Apoio.Opcao(1, mOpcoes(0))
        Apoio.Opcao(3, mOpcoes(1))
        Apoio.Opcao(10, mOpcoes(2))
        ' SenhaAdministrador_RecusaAtualErradaCurtaEDiferenteETroca changes this password to
        ' troca123. Putting "sysadmin" back keeps Entra("SYSADMIN", "sysadmin") working for the
        ' next test.
        Db.Sql("UPDATE SIS_SYSADMIN SET Senha = ?", CR77LibLogin.oLogin.CR_EncriptaSenha("sysadmin"))
        ' Saving a new, empty CRCfgConexao for "8.0" overwrites what
        ' Configuracao_RecusaSemDiretorioDaAplicacaoESalvaERele stored.
        Call New CRCfgMgr80.CRGerenciadorConfiguracao().CR_SalvaCfgConexao("8.0", New CRCfgMgr80.CRCfgConexao)
        G_Main.mSenhaSecundariaTIHumNuvem = ""
        G_GEN.G_UsuarioControle = mControle
        G_GEN.G_TamMinSenha = mTamMinSenha
        G_GEN.P_Priv = mPriv
        G_GEN.PerfilSistema = mAcessos(0) : G_GEN.PerfilControle = mAcessos(1) : G_GEN.UsuariosSistema = mAcessos(2) : G_GEN.UsuariosControle = mAcessos(3)
        CR77Lib.I_ModBloqInatRestAcesso = False
        ' Each module's Chave goes back to 0 after tests that import or edit module keys.
        For Each m As TD_Modulo In CR77Lib.CR_vModulo
            m.Chave = 0
        Next
    End Sub

    ''' <summary>
    ''' Limpa first removes TA1's and SYSADMIN's rows from the tables keyed by CodUsuario. It then
    ''' removes the TA1 and TA rows of the user and profile tables, and finally empties the licence
    ''' and installation-parameter tables. Limpa also runs in Dispose, so each test starts and ends
    ''' from the same rows.
    ''' </summary>
    Private Shared Sub Limpa()
        ' Clearing the canned message-box answer keeps one test's reply from answering the next
        ' test's prompts.
        VB6Methods.MsgBoxAnswer = Nothing
        For Each t As String In {"SIS_AUDITORIA", "SIS_ESTACAO_ENTRADA", "SIS_USUARIO_ACESSO", "SIS_USUARIO_SENHA", "SIS_USUARIO_PERFIL"}
            Db.Sql("DELETE FROM " & t & " WHERE CodUsuario IN ('TA1', 'SYSADMIN')")
        Next
        ' Each string already ends with its key column, so the loop only appends the list. For
        ' example, "SIS_PERFIL WHERE Codigo" becomes "DELETE FROM SIS_PERFIL WHERE Codigo IN
        ' ('TA1', 'TA')". One list serves both user and profile codes.
        For Each t As String In {"SIS_USUARIO WHERE Codigo", "SIS_PERFIL WHERE Codigo", "SIS_PERFIL_MODULO WHERE CodPerfil", "SIS_PERFIL_RESTRICAO WHERE CodPerfil"}
            Db.Sql("DELETE FROM " & t & " IN ('TA1', 'TA')")
        Next
        For Each t As String In {"SIS_LICENCA", "SIS_LICENCA_MODULO", "PARAMETRO_INSTALACAO"}
            Db.Sql("DELETE FROM " & t)
        Next
    End Sub

    Private Shared ReadOnly Property Tela As MDIGen
        Get
            Return SessaoProgramaTests.Tela
        End Get
    End Property

    ''' <summary>Configures the system folder and starts the program, logged in as pUsuario.</summary>
    Private Shared Sub Entra(pUsuario As String, pSenha As String)
        SessaoProgramaTests.Configura()
        Ui.Responde(Of CRLgnMgr80.FrmLogin)(Sub(f)
                                                f.txUsuario.Text = pUsuario
                                                f.txSenha.Text = pSenha
                                                f.cmdOK.PerformClick()
                                            End Sub)
        SessaoProgramaTests.Inicia()
    End Sub

    ''' <summary>
    ''' Rows are ordered by DataHora, so asserts can compare the exact sequence of operations a user
    ''' produced.
    ''' </summary>
    Private Shared Function Auditoria(pUsuario As String) As String()
        Return Db.Linhas("SELECT Operacao FROM SIS_AUDITORIA WHERE CodUsuario = ? ORDER BY DataHora", pUsuario).Select(Function(l) CStr(l(0))).ToArray()
    End Function

    ''' <summary>Arquivo › Altera a Senha, shown to a user in control mode, changes the user's own password.</summary>
    <Fact>
    Public Sub AlteraASenha_OperadorTrocaAPropriaSenha()
        ' The constructor left option 3 at "0". This test and the help test set it to "1" before
        ' Entra, which reads the options at login.
        Apoio.Opcao(3, "1")
        Entra("TA1", "ta123456")
        ' This answer waits for the password form that the menu click below opens. It types the
        ' current password and then the new one twice.
        Ui.Responde(Of CRLgnMgr80.FrmTrocaSenha)(Sub(f)
                                                     f.txSenhaAtual.Text = "ta123456"
                                                     f.txSenhaNova.Text = "nova4321"
                                                     f.txConfirma.Text = "nova4321"
                                                     f.cmdOK.PerformClick()
                                                 End Sub)
        Ui.Run(Sub()
                   Assert.True(Tela.mnuAltSenha.Available)
                   Tela.mnuAltSenha.PerformClick()
               End Sub)
        Assert.Equal(CR77LibLogin.oLogin.CR_EncriptaSenha("nova4321"), Db.Linhas("SELECT Senha FROM SIS_USUARIO WHERE Codigo = 'TA1'").Single()(0))
        Assert.Contains("Alteração de Senha do Usuário TA1", Auditoria("TA1"))
    End Sub

    ''' <summary>
    ''' In a restricted hour the timer locks every menu and asks for the password again; the
    ''' user's login unlocks, Exit and Altera a Senha included.
    ''' </summary>
    <Fact>
    Public Sub Bloqueio_HorarioRestritoBloqueiaEOLoginDesbloqueia()
        Apoio.Opcao(10, "1")
        ' Weekday gives 1 to 7 for today, and the period covers the whole day. The login therefore
        ' falls inside the restriction, except in the day's last second.
        Db.Sql("INSERT INTO SIS_PERFIL_RESTRICAO (CodPerfil, DiaSemana, InicioRestricao, FimRestricao) VALUES ('TA', ?, '00:00:00', '23:59:59')", CShort(Weekday(Now)))
        Entra("TA1", "ta123456")
        Dim bloqueado As Boolean() = Nothing
        ' This second login answer fires when the timer locks the screen. It records the menu and
        ' toolbar states while they are locked. It also deletes the restriction before re-entering
        ' the password, so the next tick finds nothing to lock again.
        Ui.Responde(Of CRLgnMgr80.FrmLogin)(Sub(f)
                                                bloqueado = {Tela.mnuConfig.Enabled, Tela.mnuArqSair.Enabled, Tela.Toolbar.Buttons("SAI").Enabled}
                                                Db.Sql("DELETE FROM SIS_PERFIL_RESTRICAO WHERE CodPerfil = 'TA'")
                                                f.txSenha.Text = "ta123456"
                                                f.cmdOK.PerformClick()
                                            End Sub)
        ' The check polls for the "Módulo desbloqueado" audit row every 100 ms, reading it through
        ' Ui.Run, and fails after 20 s.
        Dim limite As Date = Now.AddSeconds(20)
        Do Until Ui.Run(Function() Auditoria("TA1").Contains("Módulo desbloqueado"))
            Assert.True(Now < limite, "The timer did not lock and unlock.")
            Threading.Thread.Sleep(100)
        Loop
        Assert.Equal({False, False, False}, bloqueado)
        Ui.Run(Sub() Assert.Equal({True, True, True}, {Tela.mnuConfig.Enabled, Tela.mnuArqSair.Enabled, Tela.mnuAltSenha.Enabled}))
        ' Expected order: the login itself, the lock, then the unlock. Module 9 is the module
        ' profile TA was given in the constructor.
        Assert.Equal({"Login " & CR77Lib.CR_vModulo(9).Nome, "Módulo bloqueado por entrada em horário restrito", "Módulo desbloqueado"}, Ui.Run(Function() Auditoria("TA1")))
    End Sub

    ''' <summary>With the hour restriction on, outside a restricted period and with no idle limit, the timer doesn't lock.</summary>
    <Fact>
    Public Sub Bloqueio_ForaDoHorarioRestritoSemLimiteDeInatividadeNaoBloqueia()
        Apoio.Opcao(10, "1")
        Entra("TA1", "ta123456")
        ' The wait gives the timer time to run. With option 10 on but no restriction row, only the
        ' login should be audited.
        Threading.Thread.Sleep(2500)
        Ui.Run(Sub() Assert.True(Tela.mnuConfig.Enabled))
        Assert.Equal({"Login " & CR77Lib.CR_vModulo(9).Nome}, Ui.Run(Function() Auditoria("TA1")))
    End Sub

    ''' <summary>Ajuda › Procurar ajuda and "Grava a tela" say that their outside program can't be started.</summary>
    <Fact>
    Public Sub AjudaEGravaTela_DizemQueOProgramaNaoPodeSerIniciado()
        Apoio.Opcao(3, "1")
        Entra("TA1", "ta123456")
        ' The list is taken before the clicks, so it holds only the two messages the help menu and
        ' the screen recorder produce.
        Dim msgs As List(Of String) = Apoio.Mensagens()
        Ui.Run(Sub()
                   Tela.mnuAjuConteudo.PerformClick()
                   Assert.True(Tela.Toolbar.Buttons("GRAVATELA").Enabled)
                   Tela.Toolbar_Button99.PerformClick()
               End Sub)
        Assert.Equal(2, msgs.Count)
        Assert.StartsWith("Não foi possível abrir a ajuda ", msgs(0))
        Assert.StartsWith("Não foi possível iniciar o gravador de tela ", msgs(1))
    End Sub

    ''' <summary>Menu Opções saves the options dialog and the program reloads them.</summary>
    <Fact>
    Public Sub Opcoes_SalvaERecarrega()
        Entra("SYSADMIN", "sysadmin")
        Ui.Responde(Of CROpcMgr80.fOpcoes)(Sub(f)
                                              ' txOpcao(0) is option 1, as the query below shows.
                                              ' It goes from the constructor's "6" to "8", and the
                                              ' reload makes G_TamMinSenha 8.
                                              f.txOpcao(0).Text = "8"
                                              f.cmdSalva.PerformClick()
                                          End Sub)
        Ui.Run(Sub() Tela.mnuOpcoes.PerformClick())
        Assert.Equal("8", Db.Linhas("SELECT Valor FROM SIS_MODULO_OPCAO WHERE NroModulo = 9 AND NroOpcao = 1").Single()(0))
        Assert.Equal(8, G_GEN.G_TamMinSenha)
    End Sub

    ''' <summary>The Visual Basic guide's Simple3Des encryption: how the secondary password file's lines are made.</summary>
    Private Shared Function Cifra(pTexto As String) As String
        Using des As New TripleDESCryptoServiceProvider, sha As New SHA1CryptoServiceProvider
            Dim chave() As Byte = sha.ComputeHash(Text.Encoding.Unicode.GetBytes("CHAVE_CRIPTOGRAFIA"))
            ReDim Preserve chave(23)
            Dim iv() As Byte = sha.ComputeHash(Text.Encoding.Unicode.GetBytes(""))
            ReDim Preserve iv(7)
            Dim dados() As Byte = Text.Encoding.Unicode.GetBytes(pTexto)
            Return Convert.ToBase64String(des.CreateEncryptor(chave, iv).TransformFinalBlock(dados, 0, dados.Length))
        End Using
    End Function

    ''' <summary>With Bin\SisMgr80.cnx, Customização › Registro asks for its password: a wrong one is refused, the right one opens the screen.</summary>
    <Fact>
    Public Sub SenhaSecundaria_RecusaAErradaELiberaACerta()
        IO.Directory.CreateDirectory(IO.Path.Combine(SessaoProgramaTests.Pasta, "Bin"))
        ' The file holds two encrypted lines. Below, "antiga12" is expected to be refused and
        ' "suporte1" accepted.
        IO.File.WriteAllLines(IO.Path.Combine(SessaoProgramaTests.Pasta, "Bin", "SisMgr80.cnx"), {Cifra("antiga12"), Cifra("suporte1")})
        Entra("SYSADMIN", "sysadmin")
        Dim recusa As String = "", liberado As Boolean
        Ui.Responde(Of f77VerifAcessoTI)(Sub(f)
                                             f.txSenhaAcessoTI.Text = "antiga12"
                                             ' The message box's answer is registered inside the
                                             ' form's handler, before the click that raises it. It
                                             ' captures the box's caption.
                                             Ui.Responde(Of Windows.Forms.Form)(Sub(m) recusa = m.Text)
                                             f.cmdAcessa.PerformClick()
                                             ' This is read between the two clicks, so it holds
                                             ' the state left by the wrong password only.
                                             liberado = Tela.AcessoLiberado
                                             f.txSenhaAcessoTI.Text = "suporte1"
                                             f.cmdAcessa.PerformClick()
                                         End Sub)
        Ui.Run(Sub()
                   Tela.mnuCustomOpc(0).PerformClick()
                   Assert.True(Janelas.f76RegCustomizacao.Visible)
                   Janelas.f76RegCustomizacao.Close()
               End Sub)
        Assert.Equal("Acesso negado", recusa)
        Assert.False(liberado)
    End Sub

End Class
