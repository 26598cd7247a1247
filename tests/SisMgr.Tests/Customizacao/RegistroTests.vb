Imports CRToolBar80
Imports Xunit

''' <summary>Customização › Registro, module 1 (the first of the list), identifications "TU…".</summary>
Public Class RegistroTests
    Implements IDisposable

    Private ReadOnly mMsgs As List(Of String) = Respostas("Confirma a exclusão?")

    Public Sub New()
        Limpa()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        VBLibrary.VB6Methods.MsgBoxAnswer = Nothing
        Limpa()
    End Sub

    Private Shared Sub Limpa()
        ' Deletes only rows whose identification starts with "TU", the prefix of every row this
        ' test includes. Rows left by an earlier failed run are therefore gone before the test
        ' starts.
        Db.Sql("DELETE FROM SIS_CUSTOMIZACAO WHERE Identificacao LIKE 'TU%'")
    End Sub

    ''' <summary>Two included (the first save refused without the executable), one read back and deleted.</summary>
    <Fact>
    Public Sub Registro_IncluiListaMostraEExclui()
        Dim lista As String() = Nothing, mostrado As String = ""
        Ui.Run(Sub()
                   Dim f As SisMgr.f76RegCustomizacao = Abre(Janelas.f76RegCustomizacao)
                   Try
                       For Each c As String() In {New String() {"TU Importa", "Importação", "IMP.EXE", "/a"}, New String() {"TU Exporta", "Exportação", "EXP.EXE", ""}}
                           f.CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crIncluir)
                           f.txCstDescr.Text = c(0)
                           f.txCstTitulo.Text = c(1)
                           If c(3) <> "" Then f.CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBSalva)
                           f.txCstEXEC.Text = c(2)
                           f.txCstLCom.Text = c(3)
                           f.chkPriv(1).Value = If(c(3) <> "", 1, 0)
                           f.CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBSalva)
                       Next
                       lista = Itens(f.List1)
                       f.List1.ListIndex = f.List1.FindStringExact("TU Importa")
                       mostrado = String.Join("|", f.txCstTitulo.Text, f.txCstEXEC.Text, f.txCstLCom.Text, String.Concat(Enumerable.Range(0, 4).Select(Function(i) f.chkPriv(i).Value)))
                       f.CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBExclui)
                   Finally
                       f.Close()
                   End Try
               End Sub)
        ' The list is read before the delete, so both rows are expected. TU Exporta comes first
        ' even though it was included second.
        Assert.Equal({"TU Exporta", "TU Importa"}, lista.Where(Function(x) x.StartsWith("TU")))
        Assert.Equal("Importação|IMP.EXE|/a|1100", mostrado)
        Assert.Equal({"1 TU Exporta Exportação EXP.EXE 1000"}, Db.Linhas("SELECT NroModulo, Identificacao, Titulo, Executavel, PrivilegiosPadrao FROM SIS_CUSTOMIZACAO WHERE Identificacao LIKE 'TU%'").Select(Function(l) String.Join(" ", l)))
        Assert.Equal({"Preencha os campos obrigatórios!", "Confirma a exclusão?"}, mMsgs)
    End Sub

End Class
