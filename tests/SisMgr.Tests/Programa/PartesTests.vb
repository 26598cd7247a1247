Imports CRToolBar80
Imports Xunit

''' <summary>The program's own data objects and the hour-restriction screen (company "T91", profiles and user "TP…").</summary>
Public Class PartesTests
    Implements IDisposable

    ''' <summary>
    ''' Calls Dispose first so rows left by an earlier failed run do not clash with these inserts.
    ''' Then it seeds company T91 with lotação L1 and three branches whose filHabilitado is NULL, 0
    ''' and 1.
    ''' </summary>
    Public Sub New()
        Dispose()
        Db.Sql("INSERT INTO EMPRESA_DESCRITOR (dcrCodEmpresa, dcrCodEmpLotac) VALUES ('T91', 'T91')")
        Db.Sql("INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao) VALUES ('T91', 'L1', 'Lotação Um')")
        Db.Sql("INSERT INTO FILIAL (filCodEmpresa, filNroFilial, filNomeFilial, filHabilitado) VALUES ('T91', 1, 'Matriz', NULL), ('T91', 2, 'Filial Dois', 0), ('T91', 3, 'Fechada', 1)")
    End Sub

    ''' <summary>
    ''' Also run by the constructor. It clears the canned message-box answer so it cannot leak into
    ''' the next test, and it deletes profile, user and approver rows before the branch, lotação and
    ''' company rows they name.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        VBLibrary.VB6Methods.MsgBoxAnswer = Nothing
        Db.Sql("DELETE FROM TIPO_APROVADOR WHERE tapCodEmpresa = 'T91'")
        Db.Sql("DELETE FROM SIS_PERFIL_FILIAL WHERE CodEmpresa = 'T91'")
        Db.Sql("DELETE FROM SIS_PERFIL_RESTRICAO WHERE CodPerfil LIKE 'TP%'")
        Db.Sql("DELETE FROM SIS_USUARIO_PERFIL WHERE CodUsuario LIKE 'TP%'")
        Db.Sql("DELETE FROM SIS_USUARIO WHERE Codigo LIKE 'TP%'")
        Db.Sql("DELETE FROM FILIAL WHERE filCodEmpresa = 'T91'")
        Db.Sql("DELETE FROM LOTACAO WHERE lotCodEmpresa = 'T91'")
        Db.Sql("DELETE FROM EMPRESA_DESCRITOR WHERE dcrCodEmpresa = 'T91'")
    End Sub

    ''' <summary>
    ''' Sets the approver key: company T91, branch 2 and the given lotação. Each BuscaChave, Salva
    ''' or Exclui in the test acts on the key set here.
    ''' </summary>
    Private Shared Sub Chave(a As o77TipoAprovador, lotacao As String)
        a.CodEmpresa = "T91"
        a.NroFilial = 2
        a.CodLotacao = lotacao
    End Sub

    <Fact>
    Public Sub AprovadoresSalvaRecusaChaveRepetidaOuAusenteEExclui()
        Dim a As New o77TipoAprovador With {.BD = Db.Conecta(), .TipoBanco = 3}
        Dim msgs As List(Of String) = Apoio.Mensagens()
        Chave(a, "L1")
        a.CodUsuario1 = "TPU1" : a.CodUsuario2 = "" : a.CodUsuario3 = ""
        ' Mode 1 on a key not yet stored succeeds, giving Retorno 0. The same call again on the
        ' now-stored key gives 15, and mode 2 on lotação L9, which was never stored, gives 45.
        a.BuscaChave() : a.Salva(1)
        Assert.Equal(0, a.Retorno)
        ' f77TipoAprovador shows a Retorno above 2 as a catalogue message.
        a.BuscaChave() : a.Salva(1)
        Assert.Equal(15, a.Retorno)
        Chave(a, "L9")
        a.BuscaChave() : a.Salva(2)
        Assert.Equal(45, a.Retorno)
        ' Feeding 15 and 45 to CR_Msg records their catalogue texts in msgs. This ties each
        ' Retorno to its "already registered" or "not registered" message.
        CR77Lib.oErr.CR_Msg(15, 16, "Inclusão") : CR77Lib.oErr.CR_Msg(45, 16, "Inclusão")
        Assert.Equal({"Registro já cadastrado!", "Registro não cadastrado!"}, msgs)

        ' With TotalSet the set covers every approver of company T91, so only the one saved row
        ' comes back. LDenominacao is read from LOTACAO, and the empty second user reads back as
        ' "".
        a.CodEmpresa = "T91" : a.TotalSet = True : a.MontaSet()
        Assert.Equal(0, a.Retorno)
        Assert.Equal({"2", "L1", "Lotação Um", "TPU1", ""}, {CStr(a.NroFilial), a.CodLotacao, a.LDenominacao, a.CodUsuario1, a.CodUsuario2})
        ' Past the single row, LeProximo sets Retorno to 1, which ends the reading.
        a.LeProximo()
        Assert.Equal(1, a.Retorno)

        ' Exclui uses only the key from Chave, because the other fields still hold the values
        ' MontaSet read.
        Chave(a, "L1") : a.Exclui()
        Assert.Equal(0, a.Retorno)
        Assert.Empty(Db.Linhas("SELECT 1 FROM TIPO_APROVADOR WHERE tapCodEmpresa = 'T91'"))
    End Sub

    <Fact>
    Public Sub FilialCstConcedidaERevogadaVoltaNaBuscaSoParaOPerfil()
        Dim o As New o76CstPerfilFilial With {.BDConexao = Db.Conecta(), .BDClasse = 3}
        ' Reads the cursor until Retorno is non-zero, giving one "branch:profile" entry per
        ' branch. The profile part is empty when TP1 is not linked to that branch.
        Dim filiais = Function() As List(Of String)
                          Dim l As New List(Of String)
                          o.BuscaVincFilial("TP1", "T91")
                          Do While o.Retorno = 0
                              l.Add(o.NroFilial & ":" & o.CodPerfil)
                              o.LeProximo()
                          Loop
                          Return l
                      End Function
        ' TP2's link on branch 1 must not show up in TP1's search, so branch 1 comes back as "1:".
        Db.Sql("INSERT INTO SIS_PERFIL_FILIAL (CodPerfil, CodEmpresa, NroFilial) VALUES ('TP2', 'T91', 1)")
        ' The last argument 1 links TP1 to branch 2 and 0 removes the link. Branches 1 (NULL) and
        ' 2 (0) are listed both times, while branch 3 (filHabilitado 1) never is.
        o.ProcessaVincFilial("TP1", "T91", 2, 1)
        Assert.Equal(0, o.Retorno)
        Assert.Equal({"1:", "2:TP1"}, filiais())
        o.ProcessaVincFilial("TP1", "T91", 2, 0)
        Assert.Equal(0, o.Retorno)
        Assert.Equal({"1:", "2:"}, filiais())
    End Sub

    <Fact>
    Public Sub RestricaoIncluidaNaTelaBloqueiaOUsuarioEExclusaoPoupaOOutroHorarioDoDia()
        ' Weekday counts 1 to 7 from Sunday, so the combo index hoje - 1 selects today. The
        ' 01:00–02:00 row seeded for today is the one the delete must spare.
        Dim hoje As Short = Weekday(Now)
        Db.Sql("INSERT INTO SIS_USUARIO (Codigo, Nome, Situacao) VALUES ('TPU1', 'Usuário TPU1', 0)")
        Db.Sql("INSERT INTO SIS_USUARIO_PERFIL (CodUsuario, CodPerfil) VALUES ('TPU1', 'TP1')")
        Db.Sql("INSERT INTO SIS_PERFIL_RESTRICAO (CodPerfil, DiaSemana, InicioRestricao, FimRestricao) VALUES ('TP1', ?, '01:00', '02:00')", hoje)
        G_GEN.G_sCodPerfil = "TP1"
        ' Answers Yes to any message box the screen raises while it is driven.
        VBLibrary.VB6Methods.MsgBoxAnswer = Function(t, b, ti) MsgBoxResult.Yes
        Dim bloqueado As Boolean, linhas As Integer
        ' The handler runs once the screen is shown, so each step acts on the live modal form.
        Ui.Responde(Of f77PerfilRestrHorario)(
            Sub(f)
                f.CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crIncluir)
                f.cbDia.ListIndex = hoje - 1
                ' 0:00 to 23:59 covers the whole day, so the check for TPU1 (profile TP1) reports
                ' a block whatever the current time.
                f.txInicio.Text = "0:00"
                f.txFim.Text = "23:59"
                f.CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBSalva)
                bloqueado = CR77Lib.oModObj.CR_f77VerificaRestrHorario("TPU1", 0)
                ' Two rows are listed: the seeded one and the new one. Only 01:00–02:00 survives
                ' the delete, which shows that index 0 was the new all-day row.
                linhas = f.List1.ListCount
                f.List1.ListIndex = 0
                f.CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBExclui)
            End Sub)
        Ui.Run(Sub() Global.SisMgr.My.MyProject.Forms.f77PerfilRestrHorario.Show(1, Nothing))

        Assert.True(bloqueado)
        Assert.Equal(2, linhas)
        Dim resto = Db.Linhas("SELECT DiaSemana, InicioRestricao, FimRestricao FROM SIS_PERFIL_RESTRICAO WHERE CodPerfil = 'TP1'")
        Assert.Equal({CObj(hoje), "01:00", "02:00"}, Assert.Single(resto))
    End Sub

End Class
