Imports System.Windows.Forms
Imports CRSegMgr80
Imports Xunit

''' <summary>The maker's security objects against the test database (profiles, users and companies "TS…"/"T0…").</summary>
Public Class SegurancaTests
    Implements IDisposable

    Public Sub New()
        ' Cleaning first removes rows left by an earlier run, so the inserts below do not collide.
        Dispose()
        Db.Sql("INSERT INTO EMPRESA (empCodEmpresa, empRazaoSocial) VALUES ('T01', 'Teste Um'), ('T02', 'Teste Dois')")
        ' Only T01 has a branch. Duplicating a profile depends on a company and branch link.
        Db.Sql("INSERT INTO FILIAL (filCodEmpresa, filNroFilial, filNomeFilial) VALUES ('T01', 1, 'Matriz')")
    End Sub

    ''' <summary>Removes every row the tests write.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' The rows in the SIS_PERFIL_* link tables are deleted before the profiles that they name.
        For Each t As String In {"EMPRESA", "FILIAL", "LOTACAO", "MODULO", "RECURSO", "TIPOPESSOA", "CUSTOM", "RESTRICAO", "FOLHA"}
            Db.Sql("DELETE FROM SIS_PERFIL_" & t & " WHERE CodPerfil LIKE 'TS%'")
        Next
        Db.Sql("DELETE FROM SIS_USUARIO_PERFIL WHERE CodUsuario LIKE 'TS%'")
        Db.Sql("DELETE FROM SIS_PERFIL WHERE Codigo LIKE 'TS%'")
        Db.Sql("DELETE FROM SIS_USUARIO WHERE Codigo LIKE 'TS%'")
        Db.Sql("DELETE FROM FILIAL WHERE filCodEmpresa IN ('T01', 'T02')")
        Db.Sql("DELETE FROM EMPRESA WHERE empCodEmpresa IN ('T01', 'T02')")
        ' These are the module 99 options that the options dialog test saves.
        Db.Sql("DELETE FROM SIS_MODULO_OPCAO WHERE NroModulo = 99")
    End Sub

    Private Shared Sub NovoPerfil(codigo As String, supervisor As Short, privilegios As String, ParamArray modulos() As Short)
        ' One SIS_PERFIL_MODULO row is added per module passed. With no modules, the profile is
        ' enabled in none.
        Db.Sql("INSERT INTO SIS_PERFIL (Codigo, Denominacao, Supervisor, Privilegios) VALUES (?, ?, ?, ?)", codigo, "Perfil " & codigo, supervisor, privilegios)
        For Each m As Short In modulos
            Db.Sql("INSERT INTO SIS_PERFIL_MODULO (CodPerfil, NroModulo) VALUES (?, ?)", codigo, m)
        Next
    End Sub

    Private Shared Sub NovoUsuario(codigo As String, ParamArray perfis() As String)
        Db.Sql("INSERT INTO SIS_USUARIO (Codigo, Nome, Situacao) VALUES (?, ?, 0)", codigo, "Usuário " & codigo)
        For Each p As String In perfis
            Db.Sql("INSERT INTO SIS_USUARIO_PERFIL (CodUsuario, CodPerfil) VALUES (?, ?)", codigo, p)
        Next
    End Sub

    ''' <summary>Company code -> linked profile ("" = not linked), as f76PerfilEmpresa lists them.</summary>
    Private Shared Function Empresas(p As Perfil, codPerfil As String) As Dictionary(Of String, String)
        ' Every company the search returns becomes a key. Codigo is "" where the profile is not
        ' linked, and a repeated company overwrites the earlier entry.
        Dim d As New Dictionary(Of String, String)
        p.BuscaVincEmpresa(codPerfil)
        ' The search is walked until Retorno is no longer 0. LeProximoVinculo(0) moves to the next
        ' company.
        Do While p.Retorno = 0
            d(p.PerfilCodEmpresa) = p.Codigo
            p.LeProximoVinculo(0)
        Loop
        Return d
    End Function

    <Fact>
    Public Sub VinculoConcedidoERevogadoVoltaNaBusca()
        NovoPerfil("TSA", 1, "1000")
        Dim p As New Perfil
        p.ProcessaVincEmpresa("TSA", "T01", 1)
        p.ProcessaVincFilial("TSA", "T01", 1, 1)
        Assert.Equal("TSA", Empresas(p, "TSA")("T01"))
        ' T02 comes back from the search too, but unlinked.
        Assert.Equal("", Empresas(p, "TSA")("T02"))

        ' Passing 0 instead of 1 revokes the link.
        p.ProcessaVincEmpresa("TSA", "T01", 0)
        Assert.Equal(0, p.Retorno)
        Assert.Equal("", Empresas(p, "TSA")("T01"))
        ' Revoking the company revokes its branches too.
        p.BuscaVincFilial("TSA", "T01")
        Assert.Equal(0, p.Retorno)
        Assert.Equal("", p.Codigo)
    End Sub

    <Fact>
    Public Sub DuplicaPerfilCopiaSoOQueExisteComFilial()
        NovoPerfil("TSA", 2, "1100", 9)
        Dim p As New Perfil
        ' Source TSX does not exist, so the result is NAO_EXISTE.
        p.DuplicaPerfil("TSX", "TSN")
        Assert.Equal(EnumTpRet.NAO_EXISTE, CType(p.Retorno, EnumTpRet))
        ' TSA exists but has no company and branch link yet. The result is SEM_EMP_FILIAL, and TSN
        ' is not created.
        p.DuplicaPerfil("TSA", "TSN")
        Assert.Equal(EnumTpRet.SEM_EMP_FILIAL, CType(p.Retorno, EnumTpRet))
        Assert.Empty(Db.Linhas("SELECT 1 FROM SIS_PERFIL WHERE Codigo = 'TSN'"))

        p.ProcessaVincEmpresa("TSA", "T01", 1)
        p.ProcessaVincFilial("TSA", "T01", 1, 1)
        p.ProcessaVincRecurso("TSA", 9, "R0902", "0110")
        p.DuplicaPerfil("TSA", "TSN")
        Assert.Equal(EnumTpRet.TEM, CType(p.Retorno, EnumTpRet))
        p.Codigo = "TSN"
        p.Busca(False)
        ' The copy takes the source's denomination, privileges and supervisor value.
        Assert.Equal({"Perfil TSA", "1100", "2"}, {p.Denominacao, p.Privilegios, CStr(p.Supervisor)})
        p.BuscaVincRecurso("TSN", 9, "R0902")
        ' The individual privilege "0110" of R0902 is copied. PerfilPrivPadrao comes from the
        ' resource itself.
        Assert.Equal({"TSN", "0110", "1110"}, {p.Codigo, p.PerfilPrivRecurso, p.PerfilPrivPadrao})
        Assert.Equal("TSN", Empresas(p, "TSN")("T01"))
    End Sub

    <Fact>
    Public Sub ArvoreDeRecursosDoPerfilComPrivilegioDosSubordinados()
        NovoPerfil("TSA", 1, "1000", 9)
        Dim p As New Perfil With {.Codigo = "TSA"}
        ' The change is made on R0900. The walk below shows its subordinates R0901 and R0908 with
        ' "1100", while R0900 has no profile row of its own ("/").
        p.AlteraPrivilegio(9, "R0900", "1100")
        Assert.Equal(0, p.Retorno)

        Dim r As New RecursoSistema With {.CodPerfil = "TSA", .NroModulo = 9}
        Dim vistos As New List(Of String) From {"ROOT"}
        Dim linhas As New Dictionary(Of String, String)
        r.BuscaRecurso(crEnumModoBusca.crSMbByRecurso)
        Do While r.Retorno = 0
            ' Every RootKey must have been seen already, so parents come before their children.
            ' Counting ROOT, 18 keys means 17 resources.
            Assert.Contains(r.RootKey, vistos)
            vistos.Add(r.ItemKey)
            linhas(r.ItemKey) = r.CodPerfil & "/" & r.PrivilegioIndividual
            r.BuscaProximo(crEnumModoBusca.crSMbByRecurso)
        Loop
        Assert.Equal(18, vistos.Count)
        Assert.Equal("/", linhas("R0900"))
        Assert.Equal("TSA/1100", linhas("R0901"))
        Assert.Equal("TSA/1100", linhas("R0908"))
    End Sub

    <Fact>
    Public Sub UsuarioTemAcessoSoComPerfilHabilitadoNoModulo()
        NovoPerfil("TSA", 1, "1000", 9)
        NovoUsuario("TSU", "TSA")
        Dim seg As New CRGerenciadorSeguranca
        ' 1S means access to module 9. Module 6 is refused because TSA is linked only to 9, and
        ' disabling the profile takes module 9 away too.
        Assert.Equal(1S, seg.CR_UsuarioTemAcesso("TSU", 9))
        Assert.Equal(0S, seg.CR_UsuarioTemAcesso("TSU", 6))
        Db.Sql("UPDATE SIS_PERFIL SET Desabilitado = 1 WHERE Codigo = 'TSA'")
        Assert.Equal(0S, seg.CR_UsuarioTemAcesso("TSU", 9))
    End Sub

    <Fact>
    Public Sub PrivilegioDoUsuarioJuntaOsPerfisNosDigitosQueORecursoAdmite()
        NovoPerfil("TSA", 1, "1000", 9)
        NovoPerfil("TSB", 1, "0100", 9)
        NovoUsuario("TSU", "TSA", "TSB")
        NovoUsuario("TSV")
        ' R0902 gets an individual "0110" on TSA only.
        Call New Perfil().ProcessaVincRecurso("TSA", 9, "R0902", "0110")

        Dim r As New RecursoSistema With {.NroModulo = 9, .CodUsuario = "TSU"}
        Dim privs As New Dictionary(Of String, String)
        r.BuscaRecurso(crEnumModoBusca.CRSADMBuscaTree)
        Do While r.Retorno = crEnumRetorno.CRSADMRetornoOK
            privs(r.ItemID) = r.PrivilegioIndividual
            r.BuscaProximo(crEnumModoBusca.CRSADMBuscaTree)
        Loop
        ' PERFILSIST shows the individual "0110". CONFIGSIST joins TSA's "1000" and TSB's "0100"
        ' into "1100", while CADASTRO stays "1000".
        Assert.Equal("0110", privs("PERFILSIST"))
        Assert.Equal("1000", privs("CADASTRO"))
        Assert.Equal("1100", privs("CONFIGSIST"))

        r.CodUsuario = "TSV"
        r.BuscaRecurso(crEnumModoBusca.CRSADMBuscaTree)
        ' A user with no profile returns EmptySet on the first search.
        Assert.Equal(crEnumRetorno.CRSADMRetornoEmptySet, CType(r.Retorno, crEnumRetorno))
    End Sub

    <Fact>
    Public Sub OpcaoGravadaNoDialogoVoltaNaLeitura()
        Dim o As New CROpcMgr80.CRGerenciadorOpcoes With {.CR_Conexao = Db.Conecta(), .CR_NroModulo = 99}
        Assert.True(o.CR_Inicializa())
        ' The answer edits field 5 of the fOpcoes dialog and saves. It is queued before CR_Exibe
        ' opens the dialog.
        Ui.Responde(Of Form)(Sub(f)
                                 Assert.Equal("fOpcoes", f.Name)
                                 f.Controls.Find("txOpcao5", True)(0).Text = "3"
                                 DirectCast(f.Controls.Find("cmdSalva", True)(0), Button).PerformClick()
                             End Sub)
        Ui.Run(Sub() o.CR_Exibe())
        Assert.Equal("3", o.CR_GetValorOpcao(5))
        ' A second manager, initialized on its own, reads the same "3", so the value was stored
        ' and not only kept in the first object.
        Dim outro As New CROpcMgr80.CRGerenciadorOpcoes With {.CR_Conexao = Db.Conecta(), .CR_NroModulo = 99}
        Assert.True(outro.CR_Inicializa())
        Assert.Equal("3", outro.CR_GetValorOpcao(5))
    End Sub

    <Fact>
    Public Sub RetornoMudaNoFimDaBuscaENoErroSemExcecao()
        NovoUsuario("TSU")
        Dim u As New Usuario
        Dim n As Integer
        u.Busca(True)
        ' n < 1000 bounds the loop. n then equals the table's row count, so each user is counted
        ' once before Retorno turns to 1.
        Do While u.Retorno = 0 AndAlso n < 1000
            n += 1
            u.BuscaProximoUsuario()
        Loop
        Assert.Equal(CInt(Db.Linhas("SELECT COUNT(*) FROM SIS_USUARIO")(0)(0)), n)
        ' Asking again after the end leaves Retorno at 1.
        u.BuscaProximoUsuario()
        Assert.Equal(1S, u.Retorno)

        Dim cnx As ADODB.Connection = CR77LibLogin.HSIS.BDConexao
        Try
            ' With no connection, Busca sets Retorno to 2 instead of throwing. Finally puts the
            ' connection back for later tests.
            CR77LibLogin.HSIS.BDConexao = Nothing
            u.Busca(True)
            Assert.Equal(2S, u.Retorno)
        Finally
            CR77LibLogin.HSIS.BDConexao = cnx
        End Try
    End Sub

End Class
