Imports System.Windows.Forms
Imports CRPLst80
Imports Xunit

''' <summary>The pick list against the test database (company "TP1", lotações and users "TP…").</summary>
Public Class PLTests
    Implements IDisposable

    Public Sub New()
        ' Cleaning first removes 'TP%' rows left by a run that stopped before Dispose.
        Dispose()
        ' The descriptor points TP1 to TP2 for lotações. The query joins on it, so only TPA and
        ' TPB are listed, and TPC, under TP1, is not.
        Db.Sql("INSERT INTO EMPRESA_DESCRITOR (dcrCodEmpresa, dcrCodEmpLotac) VALUES ('TP1', 'TP2')")
        Db.Sql("INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao) VALUES ('TP2', 'TPA', 'Zeladoria'), ('TP2', 'TPB', 'Almoxarifado'), ('TP1', 'TPC', 'Arquivo')")
        ' Codes and names are in opposite orders (TPU1 Bia and TPU2 Ana), so the listing shows
        ' which sort was used.
        Db.Sql("INSERT INTO SIS_USUARIO (Codigo, Nome, Situacao) VALUES ('TPU2', 'Ana', 0), ('TPU1', 'Bia', 0)")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Db.Sql("DELETE FROM LOTACAO WHERE lotCodLotacao LIKE 'TP%'")
        Db.Sql("DELETE FROM EMPRESA_DESCRITOR WHERE dcrCodEmpresa = 'TP1'")
        Db.Sql("DELETE FROM SIS_USUARIO WHERE Codigo LIKE 'TP%'")
    End Sub

    Private Shared Function Listadas(f As fPickList) As String
        ' Each line is the item's text and its first subitem, joined by commas.
        Return String.Join(",", f.lvItens.Items.Cast(Of ListViewItem).Select(Function(x) x.Text & " " & x.SubItems(1).Text))
    End Function

    ''' <summary>As f77TipoAprovador asks: a lotação by name, then an approver (no Campo1/Campo2) left unchosen.</summary>
    <Fact>
    Public Sub Ativa_ListaAConsultaDoChamadorERespondeUmaVezPorChange()
        Dim pl As PL = Nothing
        Dim respostas As New List(Of String)
        Dim lotacoes As String = "", usuarios As String = ""
        Ui.Run(Sub()
                   Db.Conecta()
                   pl = New PL With {.Indice = 1, .Tipo = crEnumTipoPickList.crPLTabela, .Campo1 = "lotCodLotacao", .Campo2 = "lotDenominacao",
                       .Sql = "LOTACAO,EMPRESA_DESCRITOR  WHERE lotCodEmpresa=dcrCodEmpLotac AND dcrCodEmpresa='TP1'", .SqlOrdCod = "lotCodLotacao", .SqlOrdAlfa = "lotDenominacao"}
                   ' Change records the index and the chosen flag, plus both return values when
                   ' something was chosen.
                   AddHandler pl.Change, Sub(i, s) respostas.Add(i & " " & s & If(s, " " & pl.Retorno1 & " " & pl.Retorno2, ""))
                   ' TrapError records its description. It would appear in respostas, which the
                   ' last assert compares exactly.
                   AddHandler pl.TrapError, Sub(t, c, d, o) respostas.Add(d)
               End Sub)
        ' The answer is queued before Ativa opens the list. Checking optAlfa sorts by
        ' lotDenominacao, which puts Almoxarifado (TPB) first, and that first item is chosen.
        Ui.Responde(Of fPickList)(Sub(f)
                                      f.optAlfa.Checked = True
                                      lotacoes = Listadas(f)
                                      f.lvItens.Items(0).Selected = True
                                      f.cmdOk.PerformClick()
                                  End Sub)
        Ui.Run(Sub() pl.Ativa())
        Ui.Run(Sub()
                   ' With crPLSql, the ordering strings are whole ORDER BY clauses, not column
                   ' names.
                   pl.Tipo = crEnumTipoPickList.crPLSql
                   pl.Sql = "SIS_USUARIO WHERE Codigo LIKE 'TP%'"
                   pl.SqlOrdCod = "ORDER BY Codigo ASC"
                   pl.SqlOrdAlfa = "ORDER BY Nome ASC"
               End Sub)
        Ui.Responde(Of fPickList)(Sub(f)
                                      usuarios = Listadas(f)
                                      ' Cancelling raises Change with False and no return values.
                                      f.cmdCancela.PerformClick()
                                  End Sub)
        Ui.Run(Sub() pl.Ativa())
        Assert.Equal("TPB Almoxarifado,TPA Zeladoria", lotacoes)
        ' These users appear in code order: TPU1 comes before TPU2.
        Assert.Equal("TPU1 Bia,TPU2 Ana", usuarios)
        ' There is one Change per Ativa. The first carries the chosen lotação, and the second
        ' carries only False.
        Assert.Equal({"1 True TPB Almoxarifado", "1 False"}, respostas)
    End Sub

End Class
