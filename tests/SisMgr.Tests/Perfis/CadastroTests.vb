Imports SisMgr
Imports Xunit

''' <summary>The profile screen itself: list and search, show, include and edit, the supervisor and type rules.</summary>
Public Class CadastroTests
    Inherits BasePerfis

    <Fact>
    Public Sub Lista_FiltraPorCodigoSemCaixaEExibeSoAtivos()
        NovoPerfil("PFA", "Apoio", 0, "1111")
        ' Desabilitado 1 makes PFB1 show "Não" in the last column. Once only active profiles are
        ' shown, it drops out, leaving PFB2 alone.
        NovoPerfil("PFB1", "Balcão", 1, "1000", desabilitado:=1)
        NovoPerfil("PFB2", "Bancada", 2, "1100")
        Dim filtrada As List(Of String) = Nothing, ativas As List(Of String) = Nothing
        NaTela(Nothing, Sub(t)
                            ' The lower-case "fb" is expected to match the codes PFB1 and PFB2 but
                            ' not PFA.
                            Digita(t.txFiltraCodPerfil, "fb")
                            filtrada = Grade(t.gdPerfil)
                            Marca(t.chkSomenteAtivos, 1)
                            ativas = Grade(t.gdPerfil)
                        End Sub)
        Assert.Equal({"PFB1|Balcão|Não|Não", "PFB2|Bancada|Não|Sim"}, filtrada)
        Assert.Equal({"PFB2|Bancada|Não|Sim"}, ativas)
    End Sub

    <Fact>
    Public Sub Mostra_OPerfilDaLinhaComSeusPrivilegios()
        ' The base class Dispose puts the customer code back after the test.
        CR77LibLogin.HSIS.CustomID = "CST0004"
        ' By NovoPerfil's codes, Supervisor 2 is expected to tick ExecSP and Supervisor 3 the
        ' basic-profile box. That gives "…|0|1|0" for PFM and "…|0|0|1" for PFP.
        NovoPerfil("PFM", "Manutenção", 2, "1010", descricao:="Equipe de manutenção")
        NovoPerfil("PFP", "Básico", 3, "1000")
        Dim telas As New List(Of String)
        NaTela(Nothing, Sub(t)
                            For Each codigo As String In {"PFM", "PFP"}
                                ' A click on a row is also expected to set G_GEN.G_sCodPerfil to
                                ' that row's code, which is the fourth field gathered.
                                Clica(t.gdPerfil, codigo)
                                telas.Add(String.Join("|", t.txCodPerfil.Text, t.txDenom.Text, t.txDescricao.Text, G_GEN.G_sCodPerfil,
                                    String.Concat(Enumerable.Range(0, 4).Select(Function(i) t.chkPriv(i).Value)), t.chkSupervisor.Value, t.chkExecSP.Value, t.chkPerfilBasico.Value))
                            Next
                        End Sub)
        Assert.Equal({"PFM|Manutenção|Equipe de manutenção|PFM|1010|0|1|0", "PFP|Básico||PFP|1000|0|0|1"}, telas)
    End Sub

    ''' <summary>After a supervisor was shown the privileges of a new profile can still be ticked; the code is kept in upper case.</summary>
    <Fact>
    Public Sub Inclui_RecusaNomeVazioEGravaOCodigoEmMaiusculas()
        NovoPerfil("PFS", "Supervisores", 0, "1111")
        Dim msgs As List(Of String) = Respostas()
        Dim linhas As List(Of String) = Nothing
        NaTela(Nothing, Sub(t)
                            Clica(t.gdPerfil, "PFS")
                            Barra(t.CRTBAR1, "Cancela")
                            Barra(t.CRTBAR1, "Inclui")
                            Digita(t.txCodPerfil, "pfn")
                            Marca(t.chkPriv(0), 1)
                            Marca(t.chkPriv(1), 1)
                            ' This save is made with the name still empty. It must be refused with
                            ' one message and leave no PFN row.
                            Barra(t.CRTBAR1, "Salva")
                            Assert.Empty(Db.Linhas("SELECT 1 FROM SIS_PERFIL WHERE Codigo = 'PFN'"))
                            Digita(t.txDenom, "Novo perfil")
                            Barra(t.CRTBAR1, "Salva")
                            linhas = Grade(t.gdPerfil)
                        End Sub)
        Assert.Equal({"Preencha os campos obrigatórios!"}, msgs)
        ' The code typed as "pfn" is stored as "PFN". The row gets Supervisor 1 and TipoPerfil 0,
        ' as no supervisor box was ticked.
        Assert.Equal({"Novo perfil|1100|1|0"}, Texto("SELECT Denominacao, Privilegios, Supervisor, TipoPerfil FROM SIS_PERFIL WHERE Codigo = 'PFN'"))
        Assert.Contains("PFN|Novo perfil|Não|Sim", linhas)
    End Sub

    ''' <summary>Edit by double click: Cancela leaves the row; Salva keeps a basic profile basic (CST0004).</summary>
    <Fact>
    Public Sub Edita_CancelaOuSalvaOPerfilBasico()
        CR77LibLogin.HSIS.CustomID = "CST0004"
        NovoPerfil("PFB", "Básico", 3, "1000")
        Respostas()
        ' With a code given, NaTela double-clicks that row first, so the profile is already in
        ' edit.
        NaTela("PFB", Sub(t)
                          Digita(t.txDenom, "Descartado")
                          ' Cancelling is expected to empty the code box, so a second double click
                          ' is needed to edit again.
                          Barra(t.CRTBAR1, "Cancela")
                          Assert.Equal("", t.txCodPerfil.Text)
                          Clica(t.gdPerfil, "PFB", True)
                          Digita(t.txDenom, "Básico RH")
                          Marca(t.chkPriv(1), 1)
                          Barra(t.CRTBAR1, "Salva")
                      End Sub)
        ' Privileges become "1100", while Supervisor stays 3, so the profile is still basic.
        Assert.Equal({"Básico RH|1100|3"}, Texto("SELECT Denominacao, Privilegios, Supervisor FROM SIS_PERFIL WHERE Codigo = 'PFB'"))
        ' Exactly one audit row is expected, from the saved edit; the base class turns GeraTrilha
        ' on. The cancelled change leaves no row.
        Assert.Equal({"Cad. Perfis/Altera: PFB-Básico RH"}, Texto("SELECT Operacao FROM SIS_AUDITORIA WHERE Operacao LIKE 'Cad. Perfis/%PFB%'"))
    End Sub

    ''' <summary>Control mode: supervisor grants every privilege and locks them; a control profile can't be supervisor nor reach companies.</summary>
    <Fact>
    Public Sub SupervisorETipoDePerfil()
        ' Control mode and SysAdmin are both put back by the base class Dispose.
        G_GEN.G_UsuarioControle = 1
        CR77LibLogin.HSIS.SysAdmin = True
        Respostas()
        Dim linhas As List(Of String) = Nothing
        NaTela(Nothing, Sub(t)
                            Barra(t.CRTBAR1, "Inclui")
                            Digita(t.txCodPerfil, "PFC")
                            Digita(t.txDenom, "Controle")
                            ' Ticking supervisor is expected to tick all four privileges and
                            ' disable their boxes.
                            Marca(t.chkSupervisor, 1)
                            Assert.Equal("1111", String.Concat(Enumerable.Range(0, 4).Select(Function(i) t.chkPriv(i).Value)))
                            Assert.False(t.chkPriv(0).Enabled)
                            ' Choosing type option 1 is expected to untick and disable supervisor
                            ' and the companies button. The modules button stays enabled.
                            Marca(t.opTpPerfil(1))
                            Assert.Equal(0, t.chkSupervisor.Value)
                            Assert.False(t.chkSupervisor.Enabled Or t.cmdEmpresas.Enabled)
                            Assert.True(t.cmdModulos.Enabled)
                            Barra(t.CRTBAR1, "Salva")
                            linhas = Grade(t.gdPerfil)
                        End Sub)
        ' The row is expected with TipoPerfil 1 and Supervisor 2, and the grid is expected to show
        ' the name prefixed "(C) ".
        Assert.Equal({"1|2"}, Texto("SELECT TipoPerfil, Supervisor FROM SIS_PERFIL WHERE Codigo = 'PFC'"))
        Assert.Contains("PFC|(C) Controle|Não|Sim", linhas)
        ' Reopening the saved control profile in edit must still keep the supervisor box disabled.
        NaTela("PFC", Sub(t) Assert.False(t.chkSupervisor.Enabled))
    End Sub

End Class
