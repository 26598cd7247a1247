Imports CRToolBar80
Imports SisMgr
Imports Xunit

''' <summary>
''' The toolbars of the profiles, users, connections and audit screens, driven as a user does
''' (rows "TH…"); message boxes are answered and kept, Yes only to the texts given.
''' </summary>
Public Class BarrasTests
    Implements IDisposable

    ''' <summary>
    ''' Every message-box text shown during the test, in order; xUnit makes a new instance per test,
    ''' so it starts empty.
    ''' </summary>
    Private ReadOnly mMsgs As New List(Of String)

    Public Sub New()
        ' Connects on the UI thread. Dispose then clears the answer hook and any TH rows left by
        ' an earlier run, so each test starts from a known state.
        Ui.Run(Sub() Db.Conecta())
        Dispose()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        VBLibrary.VB6Methods.MsgBoxAnswer = Nothing
        ' Each entry is a table plus its key column, completed with LIKE 'TH%'. For example:
        ' DELETE FROM SIS_PERFIL WHERE Codigo LIKE 'TH%'.
        For Each t As String In {"SIS_PERFIL WHERE Codigo", "SIS_USUARIO WHERE Codigo", "SIS_USUARIO_SENHA WHERE CodUsuario", "SIS_AUDITORIA WHERE CodUsuario"}
            Db.Sql("DELETE FROM " & t & " LIKE 'TH%'")
        Next
    End Sub

    Private Sub Responde(ParamArray sim() As String)
        ' Records every text, and answers Yes only when it exactly matches one of sim; any other
        ' box gets No.
        VBLibrary.VB6Methods.MsgBoxAnswer = Function(texto, botoes, titulo)
                                                 mMsgs.Add(texto)
                                                 Return If(sim.Contains(texto), MsgBoxResult.Yes, MsgBoxResult.No)
                                             End Function
    End Sub

    ''' <summary>A user's click on the grid row whose first column holds pTexto.</summary>
    Private Shared Sub ClicaLinha(g As VBLibrary.VB6MSFlexGrid, pTexto As String)
        ' Row 0 is skipped and column 0 compared. OnClick is protected, so it is raised through
        ' reflection with Row left on the match. If the text is absent, the test fails.
        g.Col = 0
        For i As Integer = 1 To g.Rows - 1
            g.Row = i
            If g.Text = pTexto Then
                GetType(Windows.Forms.Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(g, {EventArgs.Empty})
                Return
            End If
        Next
        Throw New Xunit.Sdk.XunitException(pTexto & " is not in the grid")
    End Sub

    <Fact>
    Public Sub Perfil_IncluiRecusaCodigoExistenteEExclui()
        Responde("Confirma a exclusão?")
        Ui.Run(Sub()
                   Dim f As New f76Perfis
                   Try
                       f.Show()
                       With f
                           .CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crIncluir)
                           .txCodPerfil.Text = "TH1"
                           .txDenom.Text = "Perfil de teste"
                           .chkPriv(0).Value = 1
                           ' Privileges 0 and 2 give the stored string "1010".
                           .chkPriv(2).Value = 1
                           .chkExecSP.Value = 1
                           .CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBSalva)
                           Assert.Equal({"Perfil de teste", "1010", "2", "0"}, Db.Linhas("SELECT Denominacao, Privilegios, Supervisor, TipoPerfil FROM SIS_PERFIL WHERE Codigo = 'TH1'").Single().Select(Function(v) CStr(v)))
                           ' A second Inclui with the same code is refused with "Registro já
                           ' cadastrado!", and the first denomination stays.
                           .CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crIncluir)
                           .txCodPerfil.Text = "TH1"
                           .txDenom.Text = "Outro"
                           .CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBSalva)
                           Assert.Equal({"Registro já cadastrado!"}, mMsgs)
                           Assert.Equal("Perfil de teste", Db.Linhas("SELECT Denominacao FROM SIS_PERFIL WHERE Codigo = 'TH1'").Single()(0))
                           ' Cancels the refused insert so the grid row can be selected for
                           ' deletion.
                           .CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBCancela)
                           ClicaLinha(.gdPerfil, "TH1")
                           ' Exclui asks "Confirma a exclusão?", which Responde answers Yes, so
                           ' the row is gone afterwards.
                           .CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBExclui)
                       End With
                   Finally
                       ' Closed in Finally so a failing assertion doesn't leave the form open.
                       f.Close()
                   End Try
               End Sub)
        Assert.Equal({"Registro já cadastrado!", "Confirma a exclusão?"}, mMsgs)
        Assert.Empty(Db.Linhas("SELECT Codigo FROM SIS_PERFIL WHERE Codigo = 'TH1'"))
    End Sub

    <Fact>
    Public Sub Usuario_SenhaRedigitadaDiferenteERecusada()
        Responde()
        Ui.Run(Sub()
                   Dim f As New f76Usuarios
                   Try
                       f.Show()
                       With f
                           .CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crIncluir)
                           .txUsrID.Text = "THU1"
                           .txUsrNome.Text = "Usuário de teste"
                           ' Trace: save 1 (abc123) asks to retype; save 2 (abc124) mismatches, so
                           ' with two messages no user row may exist yet; save 3 (abc123) asks
                           ' again; save 4 matches and saves.
                           For Each s As String In {"abc123", "abc124", "abc123", "abc123"}
                               .txSenha.Text = s
                               .CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBSalva)
                               If mMsgs.Count = 2 Then Assert.Empty(Db.Linhas("SELECT Codigo FROM SIS_USUARIO WHERE Codigo = 'THU1'"))
                           Next
                       End With
                   Finally
                       f.Close()
                   End Try
               End Sub)
        Assert.Equal({"Digite a nova senha novamente para confirmar.", "As senhas digitadas não conferem!", "Digite a nova senha novamente para confirmar."}, mMsgs)
        ' The stored password must equal CR_EncriptaSenha applied to "abc123".
        Assert.Equal({"Usuário de teste", CR77LibLogin.oLogin.CR_EncriptaSenha("abc123")}, Db.Linhas("SELECT Nome, Senha FROM SIS_USUARIO WHERE Codigo = 'THU1'").Single().Select(Function(v) CStr(v)))
    End Sub

    <Fact>
    Public Sub Conexao_SalvaDeixaUmaSoConexaoDefault()
        ' A unique temporary folder ending in a separator, so "Bin" can be appended to form its
        ' subfolder path below.
        Dim pasta As String = IO.Path.Combine(IO.Path.GetTempPath(), "th" & Guid.NewGuid().ToString("N")) & IO.Path.DirectorySeparatorChar
        Responde("O Arquivo de Segurança será regerado! Continua?")
        Try
            ' Both connections are saved with chkDefault checked, and regenerating the security
            ' file is answered Yes.
            Ui.Responde(Of f77Conexao)(Sub(f)
                                           For Each fonte As String In {"THBASE1", "THBASE2"}
                                               f.CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crIncluir)
                                               f.cbTipoBD.ListIndex = 3
                                               f.optMetodo(1).Value = True
                                               f.txNomeFonte.Text = fonte
                                               f.txServer.Text = "127.0.0.1"
                                               f.chkDefault.Value = 1
                                               f.CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBSalva)
                                           Next
                                           f.CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBSair)
                                       End Sub)
            Ui.Run(Sub()
                       Dim f As New f77Conexao
                       VBLibrary.VB6Methods.Load6(f)
                       ' DirSistema is set before Exibe so the security file lands in the
                       ' temporary folder, where the handler above acts on the shown form.
                       f.DirSistema = pasta
                       f.Exibe()
                   End Sub)
            Dim regs = New CRCfgMgr80.CRRegConexaoMgr With {.DirSistema = pasta & "Bin"}.BuscaRegistros(False).Cast(Of CRCfgMgr80.CRRegConexao)()
            ' Only the last connection saved as default keeps DSNDefault 1; THBASE1 drops to 0.
            Assert.Equal({"THBASE1 0", "THBASE2 1"}, regs.Select(Function(r) r.FonteDados & " " & r.DSNDefault))
        Finally
            ' Removes the folder even when an assertion fails.
            If IO.Directory.Exists(pasta) Then IO.Directory.Delete(pasta, True)
        End Try
    End Sub

    <Fact>
    Public Sub Auditoria_GradeSegueUsuarioModuloEPeriodo()
        Db.Sql("INSERT INTO SIS_USUARIO (Codigo, Nome, Situacao) VALUES ('THA1', 'A', 0), ('THA2', 'B', 0)")
        ' Five rows: one inside the period, one on the last day at 23:00, one the day after, one
        ' in module 4, and one by another user. Only the first two should appear.
        For Each l As Object() In New Object()() {New Object() {"THA1", #1/10/2024 9:30:00 AM#, 9S, "dentro"}, New Object() {"THA1", #1/21/2024 11:00:00 PM#, 9S, "último dia"},
                New Object() {"THA1", #1/22/2024#, 9S, "depois"}, New Object() {"THA1", #1/11/2024#, 4S, "outro módulo"}, New Object() {"THA2", #1/12/2024#, 9S, "outro usuário"}}
            Db.Sql("INSERT INTO SIS_AUDITORIA (CodUsuario, DataHora, NroModulo, NomeEstacao, CodEmpresa, Operacao) VALUES (?, ?, ?, 'EST', '000', ?)", l)
        Next
        Responde()
        Dim grade As New List(Of String)
        Ui.Run(Sub()
                   ' The program reads the screen's dates in the culture it is made for.
                   Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-BR")
                   Dim f As New f76Aditoria
                   Try
                       f.Show()
                       With f
                           .cbUsuario.Text = "THA1"
                           .cbModulo.ListIndex = 9
                           ' Dates are typed as ddMMyyyy digits. The final date 21/01 includes
                           ' 23:00 that day but excludes 22/01.
                           .txeDataInicial.Text = "01012024"
                           .txeDataFinal.Text = "21012024"
                           .cmdBusca.PerformClick()
                           ' Reads five columns per row and skips rows with an empty first column.
                           For i As Integer = 1 To .grLog.Rows - 1
                               .grLog.Row = i
                               Dim c As New List(Of String)
                               For j As Integer = 0 To 4
                                   .grLog.Col = j
                                   c.Add(.grLog.Text)
                               Next
                               If c(0) <> "" Then grade.Add(String.Join("|", c))
                           Next
                       End With
                   Finally
                       f.Close()
                   End Try
               End Sub)
        ' The expected module column is the name CR_vModulo gives module 9.
        Dim modulo As String = CR77Lib.CR_vModulo(9).Nome
        ' Dates come back in pt-BR form, dd/MM/yyyy HH:mm:ss.
        Assert.Equal({"THA1|10/01/2024 09:30:00|" & modulo & "|EST|dentro", "THA1|21/01/2024 23:00:00|" & modulo & "|EST|último dia"}, grade)
        Assert.Empty(mMsgs)
    End Sub

End Class
