Imports CRToolBar80
Imports Xunit

''' <summary>Cadastros › Recursos and Cadastros › Manutenção Menus (Portal), with module 4 and company "TU1".</summary>
Public Class CadastrosTests
    Implements IDisposable

    ''' <summary>
    ''' A new list is built per test instance. Recursos_ArvorePrivilegiosPadraoEImpressao expects it
    ''' empty.
    ''' </summary>
    Private ReadOnly mMsgs As List(Of String) = Respostas()

    Public Sub New()
        Dispose()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Only modules 4 and 5 are cleared, which are the modules that the tree test inserts.
        Db.Sql("DELETE FROM SIS_RECURSO_SISTEMA WHERE NroModulo IN (4, 5)")
        Db.Sql("DELETE FROM WEB_MENU_PORTAL_CONFIG WHERE wmcCodEmp LIKE 'TU%'")
        Db.Sql("DELETE FROM WEB_MENU_PORTAL WHERE wmpCodMenu IN (960, 961, 96000, 96001)")
        Db.Sql("DELETE FROM EMPRESA WHERE empCodEmpresa LIKE 'TU%'")
    End Sub

    ''' <summary>
    ''' The tree inside the MDI form: installed modules only (not 9 outside control mode, not an
    ''' optional module without its key), a module's resources on its first click (an optional
    ''' resource of another customer left out), a resource's default privileges; the print request.
    ''' </summary>
    <Fact>
    Public Sub Recursos_ArvorePrivilegiosPadraoEImpressao()
        ' Module 4 gets a root, a plain child with default privileges "0110" and an optional child
        ' with a CustomID. Module 5 gets only a root.
        Db.Sql("INSERT INTO SIS_RECURSO_SISTEMA (NroModulo, ItemKey, RootKey, Descricao, Indentacao, PrivilegiosPadrao, Opcional, CustomID) VALUES " &
               "(4, 'R0400', 'ROOT', 'Pessoal', 0, '1000', 0, NULL), (4, 'R0401', 'R0400', 'Funcionários', 1, '0110', 0, NULL), " &
               "(4, 'R0402', 'R0400', 'Admissão Coletiva', 1, '1100', 1, 'ADMCOLETIVA'), (5, 'R0500', 'ROOT', 'Recrutamento', 0, '1000', 0, NULL)")
        Dim modulos As String() = Nothing, recursos As String() = Nothing, privilegios As String = "", impresso As String() = Nothing
        Ui.Run(Sub()
                   Dim f As SisMgr.f76RecursosSistema = Abre(Janelas.f76RecursosSistema)
                   Try
                       ' The modules show under their module names ("Registro de Pessoal"), not
                       ' the root's Descricao "Pessoal". Module 5 is not in the list.
                       modulos = Nos(f.OL1).Select(Function(n) n.Text).ToArray()
                       ' The first click loads the module's resources. Only Funcionários is added;
                       ' Admissão Coletiva, the optional one, stays out.
                       ClicaNo(f.OL1, "Registro de Pessoal")
                       recursos = Nos(f.OL1).Select(Function(n) n.Text).ToArray()
                       ClicaNo(f.OL1, "Funcionários")
                       ' The caption plus the four checkbox values give "Funcionários 0110",
                       ' matching its PrivilegiosPadrao.
                       privilegios = f.lblRecurso.Caption & " " & String.Concat(Enumerable.Range(0, 4).Select(Function(i) f.chkPriv(i).Value))
                       Barra(f.CRTBAR1, "Imprime")
                       ' The print filter lists only module 4, the one opened in the tree.
                       impresso = Pedido("rgrcst")
                   Finally
                       f.Close()
                   End Try
               End Sub)
        Assert.Equal({"Recursos", "Registro de Pessoal"}, modulos)
        Assert.Equal({"Recursos", "Registro de Pessoal", "Funcionários"}, recursos)
        Assert.Equal("Funcionários 0110", privilegios)
        Assert.Contains("SelectionFormula={SIS_RECURSO_SISTEMA.NroModulo} IN [4]", impresso)
        Assert.Empty(mMsgs)
    End Sub

    ''' <summary>
    ''' The first company's menus; a child's display also set on its parent; saved, then read back
    ''' after another company (which has none) was shown.
    ''' </summary>
    <Fact>
    Public Sub Portal_ExibicaoEscolhidaSalvaEReLida()
        ' The first company in the combo, TU1, is shown on opening as "TU1 - Empresa Um".
        Db.Sql("INSERT INTO EMPRESA (empCodEmpresa, empRazaoSocial) VALUES ('TU1', 'Empresa Um'), ('TU2', 'Empresa Dois')")
        Db.Sql("INSERT INTO WEB_MENU_PORTAL (wmpCodMenu, wmpNome) VALUES (960, 'Atalhos'), (961, 'Holerite'), (96000, 'Gestão'), (96001, 'Equipe')")
        Dim empresa As String = "", pendente As String = "", outra As String = "", relida As String = "", salvo As List(Of Object()) = Nothing
        ' The root nodes, whose text starts with "Menus", are left out so that only the four menus
        ' are compared.
        Dim rotulos As Func(Of SisMgr.f77ManutMenusPortal1, String) = Function(f) String.Join(",", Nos(f.TWMenusPortal).Select(Function(n) n.Text).Where(Function(t) Not t.StartsWith("Menus")))
        Ui.Run(Sub()
                   Dim f As SisMgr.f77ManutMenusPortal1 = Abre(Janelas.f77ManutMenusPortal1)
                   Try
                       empresa = f.cbEmpresa.Text
                       ClicaNo(f.TWMenusPortal, "Equipe")
                       f.optExibeMenu(2).Value = True
                       ClicaNo(f.TWMenusPortal, "Holerite")
                       f.optExibeMenu(1).Value = True
                       ' Before saving, changed labels end in "*".
                       pendente = rotulos(f)
                       f.CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBSalva)
                       ' Four rows are saved, the parents included, each with the value set on its
                       ' child.
                       salvo = Db.Linhas("SELECT wmcCodEmp, wmcCodMenu, wmcExibe FROM WEB_MENU_PORTAL_CONFIG WHERE wmcCodEmp LIKE 'TU%' ORDER BY wmcCodMenu")
                       ' TU2 has no rows, so every menu shows "[Não configurado]".
                       f.cbEmpresa.ListIndex = 1
                       outra = rotulos(f)
                       ' Going back to TU1 rereads the saved values, now without "*".
                       f.cbEmpresa.ListIndex = 0
                       relida = rotulos(f)
                   Finally
                       f.Close()
                   End Try
               End Sub)
        Assert.Equal("TU1 - Empresa Um", empresa)
        Assert.Equal("Gestão [Somente Gestor]*,Equipe [Somente Gestor]*,Atalhos [Todos]*,Holerite [Todos]*", pendente)
        Assert.Equal({"TU1 960 1", "TU1 961 1", "TU1 96000 2", "TU1 96001 2"}, salvo.Select(Function(l) String.Join(" ", l)))
        Assert.Equal("Gestão [Não configurado],Equipe [Não configurado],Atalhos [Não configurado],Holerite [Não configurado]", outra)
        Assert.Equal("Gestão [Somente Gestor],Equipe [Somente Gestor],Atalhos [Todos],Holerite [Todos]", relida)
    End Sub

End Class
