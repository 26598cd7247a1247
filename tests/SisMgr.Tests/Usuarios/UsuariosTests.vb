Imports CRToolBar80
Imports Xunit

''' <summary>
''' Cadastros › Usuários and the screens it opens, driven as a user does (rows "TU…", company "TU1").
''' </summary>
Public Class UsuariosTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts with an empty list of shown
    ''' messages and asserts the whole list at its end.
    ''' </summary>
    Private ReadOnly mMsgs As List(Of String) = Respostas("Confirma a exclusão?")

    Public Sub New()
        Limpa()
    End Sub

    ''' <summary>
    ''' Resets the CustomID that the CST tests set, so later tests run the standard screens.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        VBLibrary.VB6Methods.MsgBoxAnswer = Nothing
        CR77LibLogin.HSIS.CustomID = ""
        Limpa()
    End Sub

    ''' <summary>
    ''' Each entry is a table and its key column, completed with LIKE 'TU%'. For example, the first
    ''' entry becomes "DELETE FROM SIS_USUARIO WHERE Codigo LIKE 'TU%'", and the same pattern
    ''' catches company TU1 and profiles TUA or TUP01002.
    ''' </summary>
    Private Shared Sub Limpa()
        For Each t As String In {"SIS_USUARIO WHERE Codigo", "SIS_USUARIO_PERFIL WHERE CodUsuario", "SIS_USUARIO_SENHA WHERE CodUsuario", "SIS_PERFIL WHERE Codigo",
                                 "TIPO_APROVADOR WHERE tapCodEmpresa", "EMPRESA WHERE empCodEmpresa", "EMPRESA_DESCRITOR WHERE dcrCodEmpresa", "FILIAL WHERE filCodEmpresa", "LOTACAO WHERE lotCodEmpresa"}
            Db.Sql("DELETE FROM " & t & " LIKE 'TU%'")
        Next
    End Sub

    ''' <summary>
    ''' Stores the password through CR_EncriptaSenha("tu1234"), the form the screen itself saves, so
    ''' tests can compare the Senha column against the same call. Situacao 1 is the value the
    ''' active-only filter drops.
    ''' </summary>
    Private Shared Sub NovoUsuario(codigo As String, Optional situacao As Short = 0)
        Db.Sql("INSERT INTO SIS_USUARIO (Codigo, Nome, Senha, Situacao) VALUES (?, ?, ?, ?)", codigo, "Nome " & codigo, CR77LibLogin.oLogin.CR_EncriptaSenha("tu1234"), situacao)
    End Sub

    ''' <summary>The users screen with user pCodigo chosen in the list and, with pEdita, opened for editing.</summary>
    Private Shared Function Usuarios(pCodigo As String, Optional pEdita As Boolean = True) As SisMgr.f76Usuarios
        ' Selecting the list row loads that user. With pEdita False the screen stays in view mode
        ' for delete, print or the approver button.
        Dim f As SisMgr.f76Usuarios = Abre(Janelas.f76Usuarios)
        f.List1.ListIndex = f.List1.FindStringExact(pCodigo)
        If pEdita Then f.CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crAlterar)
        Return f
    End Function

    ''' <summary>
    ''' Returns one "|"-joined string per row, or an empty array once the user is gone.
    ''' </summary>
    Private Shared Function Usuario(codigo As String) As String()
        Return Db.Linhas("SELECT Nome, Senha, SenhaPrazoValidade, SenhaTrocaProxAcesso, Email FROM SIS_USUARIO WHERE Codigo = ?", codigo).Select(Function(l) String.Join("|", l)).ToArray()
    End Function

    <Fact>
    Public Sub Lista_SoAtivosComOFiltro()
        NovoUsuario("TU1")
        NovoUsuario("TU2", 1)
        Dim todos As String() = Nothing, ativos As String() = Nothing
        Ui.Run(Sub()
                   Dim f As SisMgr.f76Usuarios = Abre(Janelas.f76Usuarios)
                   todos = Itens(f.List1)
                   f.chkSomenteAtivos.Value = 1
                   ativos = Itens(f.List1)
                   f.Close()
               End Sub)
        ' Only "TU" codes are compared because other users in the database also appear in the
        ' list.
        Assert.Equal({"TU1", "TU2"}, todos.Where(Function(u) u.StartsWith("TU")))
        Assert.Equal({"TU1"}, ativos.Where(Function(u) u.StartsWith("TU")))
    End Sub

    ''' <summary>Include (password typed twice), edit (password kept), an edit cancelled, delete.</summary>
    <Fact>
    Public Sub Cadastro_IncluiEditaCancelaEExclui()
        Dim mostrado As String = "", depoisCancela As String() = Nothing
        Ui.Run(Sub()
                   Dim f As SisMgr.f76Usuarios = Abre(Janelas.f76Usuarios)
                   With f
                       .CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crIncluir)
                       .txUsrID.Text = "TU1"
                       .txUsrNome.Text = "Usuário"
                       .txEmailUsuario.Text = "tu1@empresa.com"
                       .txPrazoValidade.Text = "30"
                       ' The first Salva asks for the password to be typed again. The second, with
                       ' the same text, saves the user.
                       For i As Integer = 1 To 2
                           .txSenha.Text = "tu1234"
                           .CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBSalva)
                       Next
                   End With
                   f = Usuarios("TU1")
                   With f
                       mostrado = .txUsrNome.Text & "|" & .txEmailUsuario.Text & "|" & .txPrazoValidade.Text
                       .txUsrNome.Text = "Usuário alterado"
                       ' No password is typed here, so the stored Senha stays the encrypted
                       ' "tu1234". The checkbox is saved as SenhaTrocaProxAcesso 1.
                       .chkTrocaProxAcesso.Value = 1
                       .CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBSalva)
                   End With
                   f = Usuarios("TU1")
                   f.txUsrNome.Text = "Descartado"
                   ' Cancel drops "Descartado", and the row read back still holds "Usuário
                   ' alterado".
                   f.CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBCancela)
                   depoisCancela = Usuario("TU1")
                   f = Usuarios("TU1", False)
                   ' Exclui shows "Confirma a exclusão?", recorded in mMsgs, and the row is gone
                   ' afterwards.
                   f.CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBExclui)
                   f.Close()
               End Sub)
        Assert.Equal("Usuário|tu1@empresa.com|30", mostrado)
        Assert.Equal({"Usuário alterado|" & CR77LibLogin.oLogin.CR_EncriptaSenha("tu1234") & "|30|1|tu1@empresa.com"}, depoisCancela)
        Assert.Empty(Usuario("TU1"))
        Assert.Equal({"Digite a nova senha novamente para confirmar.", "Confirma a exclusão?"}, mMsgs)
    End Sub

    ''' <summary>A new password shorter than option 9/1 or equal to one of the last (option 9/2) is refused.</summary>
    <Fact>
    Public Sub Senha_CurtaOuRepetidaERecusada()
        NovoUsuario("TU1")
        ' Opcao returns the value it replaces, and the Finally block writes that value back so
        ' other tests keep the old setting.
        Dim ultimas As String = Opcao(2, "1")
        Try
            Ui.Run(Sub()
                       Dim f As SisMgr.f76Usuarios = Usuarios("TU1")
                       ' "tu1" has 3 characters, below the 6 to 10 range. "tu1234" is the current
                       ' password, refused because with option 1 the last 1 password may not
                       ' repeat. Neither attempt writes a SIS_USUARIO_SENHA row.
                       For Each s As String In {"tu1", "tu1234"}
                           f.txSenha.Text = s
                           f.CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBSalva)
                       Next
                       f.CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBCancela)
                       f.Close()
                   End Sub)
        Finally
            Opcao(2, ultimas)
        End Try
        Assert.Equal({"A senha deve ter de 6 a 10 caracteres!", "A nova senha não pode repetir as últimas 1 senhas!"}, mMsgs)
        Assert.Empty(Db.Linhas("SELECT CodUsuario FROM SIS_USUARIO_SENHA WHERE CodUsuario = 'TU1'"))
    End Sub

    ''' <summary>The pick list offers only enabled profiles; the chosen one is linked, then unlinked.</summary>
    <Fact>
    Public Sub Perfis_VinculaPeloPickListEDesvincula()
        NovoUsuario("TU1")
        Db.Sql("INSERT INTO SIS_PERFIL (Codigo, Denominacao, Desabilitado) VALUES ('TUA', 'Ativo', 0), ('TUB', 'Desabilitado', 1)")
        Dim oferecidos As String() = Nothing, vinculados As String() = Nothing, depois As String() = Nothing
        ' Answers the pick list that cmdPerfilInclui opens: Escolhe selects TUA and returns every
        ' code it showed.
        Ui.Responde(Of CRPLst80.fPickList)(Sub(p) oferecidos = Escolhe(p, "TUA"))
        Ui.Run(Sub()
                   Dim f As SisMgr.f76Usuarios = Usuarios("TU1")
                   f.cmdPerfilInclui.PerformClick()
                   vinculados = Itens(f.List2)
                   ' Removes the only link. After Cancel, SIS_USUARIO_PERFIL holds nothing for
                   ' TU1.
                   f.List2.ListIndex = 0
                   f.cmdPerfilExclui.PerformClick()
                   depois = Itens(f.List2)
                   f.CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBCancela)
                   f.Close()
               End Sub)
        Assert.Contains("TUA", oferecidos)
        Assert.DoesNotContain("TUB", oferecidos)
        ' The code is padded to 10 columns before the name: "TUA" plus 7 spaces, and "TUP01002"
        ' plus 2 spaces.
        Assert.Equal({"TUA       Ativo"}, vinculados)
        Assert.Empty(depois)
        Assert.Empty(Db.Linhas("SELECT CodPerfil FROM SIS_USUARIO_PERFIL WHERE CodUsuario = 'TU1'"))
    End Sub

    ''' <summary>CST0004: the bulk link screen, filtered by company and branch (both or none).</summary>
    <Fact>
    Public Sub Cst0004_VinculaEmLotePorEmpresaEFilial()
        ' With CST0004, cmdPerfilInclui opens the bulk screen f76UsuarioVinculaPerfil instead of
        ' the pick list.
        CR77LibLogin.HSIS.CustomID = "CST0004"
        NovoUsuario("TU1")
        Db.Sql("INSERT INTO SIS_PERFIL (Codigo, Denominacao, Desabilitado) VALUES ('TUP01002', 'Filial 2', 0), ('TUP01003', 'Filial 3', 0), ('TUQ01002', 'Desabilitado', 1)")
        Dim filtrados As String() = Nothing, vinculados As String() = Nothing
        Ui.Responde(Of SisMgr.f76UsuarioVinculaPerfil)(Sub(v)
                                                           ' Searching with the company alone brings the "both
                                                           ' or none" message. With 01 and 002, only TUP01002
                                                           ' is listed: TUP01003 has another branch, and
                                                           ' TUQ01002 is disabled.
                                                           v.txCodEmpresa.Text = "01"
                                                           v.cmdBusca.PerformClick()
                                                           v.txNroFilial.Text = "002"
                                                           v.cmdBusca.PerformClick()
                                                           filtrados = Itens(v.List1)
                                                           v.cmdSelTodos.PerformClick()
                                                           v.cmdExecuta.PerformClick()
                                                       End Sub)
        Ui.Run(Sub()
                   Dim f As SisMgr.f76Usuarios = Usuarios("TU1")
                   f.cmdPerfilInclui.PerformClick()
                   vinculados = Itens(f.List2)
                   f.CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBCancela)
                   f.Close()
               End Sub)
        Assert.Equal({"Informe o código de empresa e filial para a busca específica!"}, mMsgs)
        Assert.Equal({"TUP01002 - Filial 2"}, filtrados)
        Assert.Equal({"TUP01002  Filial 2"}, vinculados)
    End Sub

    ''' <summary>
    ''' CST0021: approvers of a branch and lotação of company TU1 (only enabled branches offered);
    ''' saving without the lotação is refused; the saved record shows its approvers' names; delete.
    ''' </summary>
    <Fact>
    Public Sub Cst0021_AprovadoresPorFilialELotacao()
        CR77LibLogin.HSIS.CustomID = "CST0021"
        NovoUsuario("TUA")
        NovoUsuario("TUB")
        Db.Sql("INSERT INTO EMPRESA (empCodEmpresa, empRazaoSocial) VALUES ('TU1', 'Empresa TU')")
        Db.Sql("INSERT INTO EMPRESA_DESCRITOR (dcrCodEmpresa, dcrCodEmpLotac) VALUES ('TU1', 'TU1')")
        ' Branch 1 (filHabilitado 0) is offered as "0001 - Sede", and branch 2 (1) is not.
        Db.Sql("INSERT INTO FILIAL (filCodEmpresa, filNroFilial, filNomeFilial, filHabilitado) VALUES ('TU1', 1, 'Sede', 0), ('TU1', 2, 'Fechada', 1)")
        Db.Sql("INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao) VALUES ('TU1', 'TUL', 'Lotação TU')")
        Dim a As SisMgr.f77TipoAprovador = Nothing, filiais As String() = Nothing, nomes As String = "", salvo As List(Of Object()) = Nothing
        Try
            Ui.Run(Sub()
                       Usuarios("TUA", False).cmdTipoAprovador.PerformClick()
                       a = Janelas.f77TipoAprovador
                       a.cbEmpresa.ListIndex = a.cbEmpresa.FindString("TU1 - ")
                       filiais = Itens(a.cbFilial)
                       a.CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crIncluir)
                       a.cbFilial.ListIndex = 0
                       ' Saving with only the branch chosen and no lotação brings "Preencha os
                       ' campos obrigatórios!".
                       a.CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBSalva)
                   End Sub)
            ' Pairs a cmdPLst index with the code to choose: 0 lotação, 1 first approver, 2 second
            ' approver. A handler is registered before each click because each click opens its own
            ' pick list.
            For Each p As String() In {New String() {"0", "TUL"}, New String() {"1", "TUA"}, New String() {"2", "TUB"}}
                Ui.Responde(Of CRPLst80.fPickList)(Sub(pl) Escolhe(pl, p(1)))
                Ui.Run(Sub() a.cmdPLst(CShort(p(0))).PerformClick())
            Next
            Ui.Run(Sub()
                       a.CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBSalva)
                       salvo = Db.Linhas("SELECT tapNroFilial, tapCodLotacao, tapCodUsuario1, tapCodUsuario2 FROM TIPO_APROVADOR WHERE tapCodEmpresa = 'TU1'")
                       ' Choosing the TUL node reloads the record, so the labels show the lotação
                       ' name and "Nome TUA"/"Nome TUB" from NovoUsuario.
                       ClicaNo(a.TWUnidade, "TUL")
                       nomes = a.lblNomeLotacao.Caption & "|" & a.lblNomeUsuario1.Caption & "|" & a.lblNomeUsuario2.Caption
                       a.CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBExclui)
                   End Sub)
        Finally
            ' Closes both screens even when an assertion fails, so no window stays open for the
            ' next test.
            Ui.Run(Sub()
                       If a IsNot Nothing Then a.Close()
                       Janelas.f76Usuarios.Close()
                   End Sub)
        End Try
        Assert.Equal({"0001 - Sede"}, filiais)
        Assert.Equal({"1|TUL|TUA|TUB"}, salvo.Select(Function(l) String.Join("|", l)))
        Assert.Equal("Lotação TU|Nome TUA|Nome TUB", nomes)
        Assert.Equal({"Preencha os campos obrigatórios!", "Confirma a exclusão?"}, mMsgs)
        Assert.Empty(Db.Linhas("SELECT tapCodLotacao FROM TIPO_APROVADOR WHERE tapCodEmpresa = 'TU1'"))
    End Sub

    ''' <summary>Imprime › the three permission reports, through the report stand-in.</summary>
    <Fact>
    Public Sub Imprime_PermissoesNasTresOpcoes()
        NovoUsuario("TU1")
        ' Replaced for the print run and restored in the Finally block.
        Dim logados As String = Opcao(5, "2")
        Dim pedidos As New List(Of String)
        Try
            Ui.Responde(Of SisMgr.f76UsuarioPermissaoImp)(Sub(p)
                                                              Dim imprime = Sub(nome As String)
                                                                                Barra(p.CRTBAR1, "Imprime")
                                                                                Dim linhas As String() = Pedido(nome)
                                                                                pedidos.Add(nome & " " & linhas.FirstOrDefault(Function(l) l.StartsWith("SelectionFormula=")))
                                                                            End Sub
                                                              ' The four expected formulas come in this order: the
                                                              ' options as the dialog opens, after chkAtivos = 1,
                                                              ' with optOpc(1), and with optOpc(2), which asks for
                                                              ' report rguslg.
                                                              imprime("rgperm")
                                                              p.chkAtivos.Value = 1
                                                              imprime("rgperm")
                                                              p.optOpc(1).Value = True
                                                              imprime("rgperm")
                                                              p.optOpc(2).Value = True
                                                              imprime("rguslg")
                                                          End Sub)
            Ui.Run(Sub()
                       Dim f As SisMgr.f76Usuarios = Usuarios("TU1", False)
                       ' Imprime on the users screen opens the dialog answered above. TU1,
                       ' selected there, is the user in the optOpc(1) formula.
                       Barra(f.CRTBAR1, "Imprime")
                       f.Close()
                   End Sub)
        Finally
            Opcao(5, logados)
        End Try
        Assert.Equal({"rgperm SelectionFormula={SIS_USUARIO.SITUACAO} = 0", "rgperm SelectionFormula=", "rgperm SelectionFormula={SIS_USUARIO.Codigo} = 'TU1'",
                      "rguslg SelectionFormula="}, pedidos)
    End Sub

End Class
