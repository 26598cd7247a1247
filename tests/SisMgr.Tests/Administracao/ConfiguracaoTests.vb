Imports CRToolBar80
Imports SisMgr
Imports VBLibrary
Imports Xunit

''' <summary>Configurações and Segurança › Senha do Administrador, opened from the menus as SYSADMIN.</summary>
Partial Public Class AdministracaoTests

    ''' <summary>
    ''' Configuração do Sistema refuses to save without the application folder (message 17);
    ''' saved, the settings are read back on the next opening, also once the registry has flushed.
    ''' </summary>
    <Fact>
    Public Sub Configuracao_RecusaSemDiretorioDaAplicacaoESalvaERele()
        Entra("SYSADMIN", "sysadmin")
        Dim msgs As List(Of String) = Apoio.Mensagens()
        Dim recusado As String = Nothing, lidos As String() = Nothing
        Ui.Run(Sub()
                   Tela.mnuConfigOpc(0).PerformClick()
                   With Janelas.f77Configura
                       .txDSNRelats.Text = "RELAT"
                       .txUsuario.Text = "joao"
                       ' With an empty application folder, Salva must refuse. The reading right
                       ' after it shows that the DSN typed above was not stored.
                       .txDirSistema.Text = ""
                       .CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBSalva)
                       recusado = New CRCfgMgr80.CRGerenciadorConfiguracao().CR_CarregaCfgConexao("8.0").CR_DSNRelatorios
                       ' The folder is given with a trailing separator. The assert below expects
                       ' it back in that form, and also as the temporary folder, which the test
                       ' never types.
                       .txDirSistema.Text = SessaoProgramaTests.Pasta & IO.Path.DirectorySeparatorChar
                       .txTpPesDefault.Text = "F"
                       Marca(.chkConfirmaEncerraMod, 1)
                       .CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBSalva)
                       ' Unloading the form makes the next menu click build a new instance, which
                       ' reads the stored settings instead of the typed ones.
                       VB6Methods.Unload6(Janelas.f77Configura)
                   End With
               End Sub)
        ' Read back after Mono's registry has written what it holds (3 s after a change).
        Threading.Thread.Sleep(3500)
        Ui.Run(Sub()
                   Tela.mnuConfigOpc(0).PerformClick()
                   With Janelas.f77Configura
                       ' chkConfirmaEncerraMod was ticked with 1 before saving, so its Value reads
                       ' back as "1".
                       lidos = {.txDSNRelats.Text, .txUsuario.Text, .txDirSistema.Text, .txDirTemp.Text, .txTpPesDefault.Text, CStr(.chkConfirmaEncerraMod.Value)}
                       VB6Methods.Unload6(Janelas.f77Configura)
                   End With
               End Sub)
        Assert.Equal({"Informe o diretório da aplicação!"}, msgs)
        Assert.Equal("", recusado)
        Dim p As String = SessaoProgramaTests.Pasta & IO.Path.DirectorySeparatorChar
        Assert.Equal({"RELAT", "joao", p, p, "F", "1"}, lidos)
        Assert.Contains("Configuração Sistema/Edição", Auditoria("SYSADMIN"))
    End Sub

    ''' <summary>
    ''' Relação de Conexões (from Configuração do Sistema) edits one record and deletes another;
    ''' Sai writes the file again.
    ''' </summary>
    <Fact>
    Public Sub Conexoes_EditaEExcluiERegravaOArquivo()
        Entra("SYSADMIN", "sysadmin")
        ' The manager reads and writes the connection file of the Bin folder under the session's
        ' system folder. That is the same file the Relação de Conexões form shows.
        Dim mgr As New CRCfgMgr80.CRRegConexaoMgr With {.DirSistema = IO.Path.Combine(SessaoProgramaTests.Pasta, "Bin")}
        Dim regs As Collection = mgr.BuscaRegistros(False)
        ' The record added has TipoBD 1, which the list shows as "(ODBC)[Oracle]". So the list
        ' starts with two entries: the default PostgreSQL connection at index 0 and TAORA at index
        ' 1.
        regs.Add(New CRCfgMgr80.CRRegConexao With {.TipoBD = 1, .FonteDados = "TAORA", .UserID = "scott"})
        Assert.True(mgr.GravaRegistros(regs))
        ' These two prompts get prepared answers. The returned list collects every message shown,
        ' including the ODBC manager's error.
        Dim msgs As List(Of String) = Respostas("Confirma a exclusão?", "O Arquivo de Segurança será regerado! Continua?")
        Dim antes As String() = Nothing, depois As String() = Nothing
        ' The handler waits for f77Conexao, which cmdRelConexoes opens in the Ui.Run below.
        Ui.Responde(Of f77Conexao)(Sub(f)
                                       antes = Itens(f.List1)
                                       ' Index 1 is TAORA. Its user is changed to tiger and saved,
                                       ' then the same row is selected again and deleted, which
                                       ' makes the list show "<Removido>".
                                       f.List1.ListIndex = 1
                                       Barra(f.CRTBAR1, "Edita")
                                       Digita(f.txUsrID, "tiger")
                                       Barra(f.CRTBAR1, "Salva")
                                       f.List1.ListIndex = 1
                                       Barra(f.CRTBAR1, "Exclui")
                                       depois = Itens(f.List1)
                                       ' A new record of type 1 is started only to reach
                                       ' cmdODBCMgr. Cancela drops it before Sai rewrites the
                                       ' file.
                                       Barra(f.CRTBAR1, "Inclui")
                                       f.cbTipoBD.ListIndex = 1
                                       Clica(f.cmdODBCMgr)
                                       Barra(f.CRTBAR1, "Cancela")
                                       Barra(f.CRTBAR1, "Sai")
                                   End Sub)
        Ui.Run(Sub()
                   Tela.mnuConfigOpc(0).PerformClick()
                   Clica(Janelas.f77Configura.cmdRelConexoes)
                   VB6Methods.Unload6(Janelas.f77Configura)
               End Sub)
        ' The ODBC manager (ODBCAd32.exe) can't be started here: a message, not the program's end.
        Assert.Equal({"Confirma a exclusão?", "Erro", "O Arquivo de Segurança será regerado! Continua?"}, msgs.Select(Function(m) If(m.StartsWith("Erro "), "Erro", m)))
        Dim fonte As String = Db.Env("SISMGR_PGDATABASE", "sismgr")
        Assert.Equal({"*(OLEDB)[postgreSQL]-" & fonte, "(ODBC)[Oracle]-TAORA"}, antes)
        Assert.Equal({"*(OLEDB)[postgreSQL]-" & fonte, "<Removido>"}, depois)
        ' Each record is joined as FonteDados, Ativo, DSNDefault, then UserID for TipoBD 1 or
        ' Servidor otherwise. TAORA is expected back with user tiger, Ativo False and DSNDefault
        ' 0.
        Assert.Equal({fonte & " True 1 " & Db.Env("SISMGR_PGHOST", "127.0.0.1") & ":" & Db.Env("SISMGR_PGPORT", "55432"), "TAORA False 0 tiger"},
                     mgr.BuscaRegistros(False).Cast(Of CRCfgMgr80.CRRegConexao)().Select(Function(r) String.Join(" ", r.FonteDados, r.Ativo, r.DSNDefault, If(r.TipoBD = 1, r.UserID, r.Servidor))))
    End Sub

    ''' <summary>
    ''' The licence stored shows as invalid; a .LIC file fills the fields and the optional
    ''' modules' keys; saving it is refused ("Licença de Uso incorreta!"); a module's key is edited
    ''' (a non-numeric one refused).
    ''' </summary>
    <Fact>
    Public Sub Licenca_ImportaPreencheRecusaSalvarEEditaChaveDeModulo()
        Entra("SYSADMIN", "sysadmin")
        Dim arquivo As String = IO.Path.Combine(SessaoProgramaTests.Pasta, "TESTE.LIC")
        ' The lines follow the .LIC layout that the import reads. "Licença" is split across three
        ' fields, and "Treinamento = 2222" under "Módulos Opcionais" gives an optional module's
        ' key.
        IO.File.WriteAllLines(arquivo, {"Razão Social: EMPRESA TA LTDA", "Usuários    : 10", "Colabs.     : 500", "Vigencia    : de 01/2024 até 12/2030",
                                        "Licença     : 0000ABCD-12345-67890", "Chave Ativ. : 123456", "Módulos Opcionais", "Treinamento = 2222"})
        Dim msgs As List(Of String) = Apoio.Mensagens()
        Dim invalida As String = "", campos As String() = Nothing
        Ui.Run(Sub()
                   Tela.mnuConfigOpc(2).PerformClick()
                   With Janelas.f77LicencaUso
                       ' Limpa emptied SIS_LICENCA, so the form opens showing the invalid-licence
                       ' caption.
                       invalida = .lblLUMsg.Caption
                       ' The file dialog offers the name the common dialog holds; the user accepts it.
                       .cmdDialog.FileName = arquivo
                       Ui.Responde(Of Windows.Forms.Form)(Sub(d) d.AcceptButton.PerformClick())
                       Clica(.cmdImportaArquivo)
                       ' The licence number is the three fields joined: "0000ABCD" & "12345" &
                       ' "67890" gives "0000ABCD1234567890". The validity shows its end month,
                       ' "12/2030".
                       campos = {.txRazaoSocial.Text, .txNroWS.Text, .txNroColabs.Text, CRLib80.CRBiblioteca.GetTextBoxValue(.txVigLU), .txNroLicenca.Text & .txSeg1.Text & .txSeg2.Text}
                       Digita(.txCNPJ, "12345678000199")
                       ' Saving the imported licence is refused with "Licença de Uso incorreta!",
                       ' and SIS_LICENCA stays empty.
                       Barra(.CRTBAR1, "Salva")
                       .SSTab1.Tab = 1
                       ' Tab 1 holds the modules grid. The click selects module 5's row, whose key
                       ' is edited next.
                       Clica(.grModulo, "5")
                       ' "abc" is refused as non-numeric, and "5555" is saved. The import had
                       ' already stored module 8's key 2222, so the table ends with the rows "5
                       ' 5555" and "8 2222".
                       For Each chave As String In {"abc", "5555"}
                           Digita(.txChave, chave)
                           Barra(.CRTBAR1, "Salva")
                       Next
                       VB6Methods.Unload6(Janelas.f77LicencaUso)
                   End With
               End Sub)
        Assert.Equal("Licença de Uso inválida!", invalida)
        Assert.Equal({"EMPRESA TA LTDA", "10", "500", "12/2030", "0000ABCD1234567890"}, campos)
        Assert.Equal({"Licença de Uso incorreta!", "A chave deve ser numérica!"}, msgs)
        Assert.Empty(Db.Linhas("SELECT 1 FROM SIS_LICENCA"))
        Assert.Equal({"5 5555", "8 2222"}, Db.Linhas("SELECT NroModulo, ChaveAcesso FROM SIS_LICENCA_MODULO ORDER BY 1").Select(Function(l) String.Join(" ", l)))
    End Sub

    ''' <summary>
    ''' Licenças Adicionais reads the *_CA_*.LIC files of the folder chosen; Salva writes the
    ''' key of a ticked row whose company exists.
    ''' </summary>
    <Fact>
    Public Sub LicencasAdicionais_ImportaDaPastaEGravaAChaveDaEmpresa()
        ' Limpa does not touch EMPRESA, so the Finally removes the company row even when an assert
        ' fails.
        Db.Sql("INSERT INTO EMPRESA (empCodEmpresa, empRazaoSocial) VALUES ('TA9', 'EMPRESA TA ADICIONAL')")
        Try
            Entra("SYSADMIN", "sysadmin")
            Dim pasta As String = IO.Path.Combine(SessaoProgramaTests.Pasta, "Licencas")
            IO.Directory.CreateDirectory(pasta)
            ' The name matches the *_CA_*.LIC pattern, and the company text matches the row
            ' inserted above.
            IO.File.WriteAllLines(IO.Path.Combine(pasta, "TA_CA_1.LIC"), {"Empresa : EMPRESA TA ADICIONAL", "Chave   : 777"})
            Dim lidas As List(Of String) = Nothing
            Ui.Run(Sub()
                       Tela.mnuConfigOpc(2).PerformClick()
                       With Janelas.f77LicencaUso
                           .SSTab1.Tab = 2
                           ' The user types the folder into the dialog's file name box (it offers "Licencas").
                           Ui.Responde(Of Windows.Forms.Form)(Sub(d)
                                                                   ' This walks the dialog's control tree
                                                                   ' breadth-first. The list grows while i reads it,
                                                                   ' and the loop stops once i reaches its end.
                                                                   ' Integer.MaxValue is only an upper bound.
                                                                   Dim caixas As New List(Of Windows.Forms.Control) From {d}
                                                                   For i As Integer = 0 To Integer.MaxValue
                                                                       If i = caixas.Count Then Exit For
                                                                       caixas.AddRange(caixas(i).Controls.Cast(Of Windows.Forms.Control))
                                                                   Next
                                                                   caixas.OfType(Of Windows.Forms.ComboBox).Single(Function(c) c.Text = "Licencas").Text = IO.Path.Combine(pasta, "Licencas")
                                                                   d.AcceptButton.PerformClick()
                                                               End Sub)
                           Clica(.cmdImportaLicAdicionais)
                           ' The picture is kept as an object so that column 0 can be checked by
                           ' reference with Is against picOk's picture.
                           Dim g As VB6MSFlexGrid = .grLicAdicionais, ok As Object = .picOk.Picture
                           g.Row = 1
                           ' Columns 0 to 3 of row 1 are read. Column 0 gives "x" when its picture
                           ' is the ok picture, and the others give their text. The expected row
                           ' is {"x", name, "777", "OK"}.
                           lidas = Enumerable.Range(0, 4).Select(Function(c)
                                                                     g.Col = c
                                                                     Return If(c > 0, g.Text, If(g.CellPicture Is ok, "x", ""))
                                                                 End Function).ToList()
                           Barra(.CRTBAR1, "Salva")
                           VB6Methods.Unload6(Janelas.f77LicencaUso)
                       End With
                   End Sub)
            Assert.Equal({"x", "EMPRESA TA ADICIONAL", "777", "OK"}, lidas)
            ' Salva writes the key of the ticked row to EMPRESA.empChaveAtivacao of the matching
            ' company, TA9.
            Assert.Equal(777, CInt(Db.Linhas("SELECT empChaveAtivacao FROM EMPRESA WHERE empCodEmpresa = 'TA9'").Single()(0)))
            Assert.Contains("Licença de Uso Adicional/Chave: TA9 - 777", Auditoria("SYSADMIN"))
        Finally
            Db.Sql("DELETE FROM EMPRESA WHERE empCodEmpresa = 'TA9'")
        End Try
    End Sub

    ''' <summary>
    ''' Filial numbering with Global control is refused (message 731); edited, the parameters
    ''' are generated once and shown from the table afterwards.
    ''' </summary>
    <Fact>
    Public Sub Inicializacao_RecusaFilialComGlobalEGeraUmaVez()
        Entra("SYSADMIN", "sysadmin")
        Dim msgs As List(Of String) = Apoio.Mensagens()
        Dim gerou As Boolean = True, mostrado As List(Of String) = Nothing
        Ui.Run(Sub()
                   Tela.mnuConfigOpc(4).PerformClick()
                   Dim f As f77ParamInicializacao = Janelas.f77ParamInicializacao
                   ' edita registers the answer for the edit form before clicking grid row nro,
                   ' which opens that form. The answer marks option button opcao and leaves with
                   ' Sai.
                   Dim edita = Sub(nro As String, opcao As Integer)
                                   Ui.Responde(Of f76ParamInicialEdita)(Sub(e)
                                                                            Marca(e.opAbrang(opcao))
                                                                            Barra(e.CRTBAR1, "Sai")
                                                                        End Sub)
                                   Clica(f.grCot, nro, True)
                               End Sub
                   ' Parameters 14 and 15 both get option 1. The first Gera is then refused with
                   ' message 731, the only message the test expects.
                   edita("14", 1)
                   edita("15", 1)
                   Clica(f.cmdGeraParametros)
                   ' Parameter 15 is switched to option 0 and parameter 3 to option 1, after which
                   ' the second Gera goes through.
                   edita("15", 0)
                   edita("3", 1)
                   Clica(f.cmdGeraParametros)
                   ' The button must be disabled after generating, and also on the reopened form.
                   ' Both are combined with OrElse, so either one enabled fails the assert.
                   gerou = f.cmdGeraParametros.Enabled
                   VB6Methods.Unload6(f)
                   Tela.mnuConfigOpc(4).PerformClick()
                   ' The reopened form shows 16 rows taken from PARAMETRO_INSTALACAO, with the
                   ' scope texts for 3, 14 and 15 as edited.
                   mostrado = Grade(Janelas.f77ParamInicializacao.grCot)
                   gerou = gerou OrElse Janelas.f77ParamInicializacao.cmdGeraParametros.Enabled
                   VB6Methods.Unload6(Janelas.f77ParamInicializacao)
               End Sub)
        Assert.Equal({"A numeração por Filial não pode ser combinada com o controle Global!"}, msgs)
        Assert.False(gerou)
        Assert.Equal({"3 2", "14 2", "15 1", "16 1"}, Db.Linhas("SELECT parInsNroSequencial, parInsConteudoParam FROM PARAMETRO_INSTALACAO WHERE parInsNroSequencial IN (3, 14, 15, 16) ORDER BY 1").Select(Function(l) String.Join(" ", l)))
        Assert.Equal(16, mostrado.Count)
        Assert.Equal({"3|Tabela de Cargos|Empresa", "14|Numeração de matrículas|Filial", "15|Controle de Matrículas|Empresa"}, mostrado.Where(Function(l) l.StartsWith("3|") OrElse l.StartsWith("14|") OrElse l.StartsWith("15|")))
        Assert.Contains("Parâmetros Inicialização/Geração", Auditoria("SYSADMIN"))
    End Sub

    ''' <summary>
    ''' Senha do Administrador refuses a wrong current password, a password shorter than the
    ''' options' minimum and a retype that differs; then changes SYSADMIN's password.
    ''' </summary>
    <Fact>
    Public Sub SenhaAdministrador_RecusaAtualErradaCurtaEDiferenteETroca()
        Entra("SYSADMIN", "sysadmin")
        Dim msgs As List(Of String) = Apoio.Mensagens()
        Dim liberou As Boolean() = Nothing
        Ui.Run(Sub()
                   Tela.mnuSegOpc(2).PerformClick()
                   With Janelas.f76SenhaSysAdmin
                       ' A wrong current password leaves the new-password frame disabled, and the
                       ' right one enables it. liberou records both states.
                       Digita(.txPwdAtual, "errada12")
                       Clica(.cmdConecta)
                       liberou = {.frSenhaNova.Enabled, False}
                       Digita(.txPwdAtual, "sysadmin")
                       Clica(.cmdConecta)
                       liberou(1) = .frSenhaNova.Enabled
                       ' Traced against the messages: "abc12" has 5 characters, below the minimum
                       ' of 6 (option 1 was set to 6 by the constructor). "troca123" asks for a
                       ' retype. "troca124" differs, so it is refused. The next "troca123" asks
                       ' again, and the last one matches, so it is saved.
                       For Each s As String In {"abc12", "troca123", "troca124", "troca123", "troca123"}
                           Digita(.txPwdNova, s)
                           Barra(.CRTBAR1, "Salva")
                       Next
                   End With
               End Sub)
        Assert.Equal({False, True}, liberou)
        Assert.Equal({"Senha do administrador incorreta!", "A senha deve ter de 6 a 10 caracteres!", "Digite a nova senha novamente para confirmar.",
                      "As senhas digitadas não conferem!", "Digite a nova senha novamente para confirmar."}, msgs)
        Assert.Equal(CR77LibLogin.oLogin.CR_EncriptaSenha("troca123"), Db.Linhas("SELECT Senha FROM SIS_SYSADMIN").Single()(0))
        Assert.Contains("Alteração Senha Administrador (SYSADMIN)", Auditoria("SYSADMIN"))
        ' Once the password is saved the form is closed, so its field holds a disposed instance.
        ' Dispose puts "sysadmin" back.
        Ui.Run(Sub() Assert.True(Janelas.m_f76SenhaSysAdmin.IsDisposed))
    End Sub

End Class
