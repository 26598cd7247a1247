Imports CRToolBar80
Imports Xunit

''' <summary>Segurança › Auditoria: the trail of company "TU1" and user "TUA".</summary>
Public Class AuditoriaTests
    Implements IDisposable

    ''' <summary>
    ''' A new list is built for each test instance. The period test compares it with the message
    ''' texts the screen showed, in order. The trail test expects it to stay empty.
    ''' </summary>
    Private ReadOnly mMsgs As List(Of String) = Respostas()

    ''' <summary>
    ''' Cleaning first means rows left by an earlier run that stopped halfway cannot reach the grid
    ''' or the print filter.
    ''' </summary>
    Public Sub New()
        Limpa()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Clearing the hook means message boxes in later tests are no longer answered into this
        ' instance's list.
        VBLibrary.VB6Methods.MsgBoxAnswer = Nothing
        Limpa()
    End Sub

    Private Shared Sub Limpa()
        ' The session company and the audit company are reset before the 'TU%' rows go, so a test
        ' does not start with the company that the previous one chose.
        CR77LibLogin.HSIS.CodEmpresa = ""
        CR77LibLogin.HSIS.NomeEmpresa = ""
        CR77Lib.oAudit.CR_aCodEmpresa = "000"
        ' LIKE 'TU%' covers user TUA and company TU1 together with their audit rows.
        Db.Sql("DELETE FROM SIS_AUDITORIA WHERE CodUsuario LIKE 'TU%'")
        Db.Sql("DELETE FROM SIS_USUARIO WHERE Codigo LIKE 'TU%'")
        Db.Sql("DELETE FROM EMPRESA WHERE empCodEmpresa LIKE 'TU%'")
    End Sub

    ''' <summary>The screen with user TUA and the period typed; pAcao runs on it, then it closes.</summary>
    Private Shared Sub NaTela(pInicio As String, pFim As String, pAcao As Action(Of SisMgr.f76Aditoria))
        ' Only the constructor's Limpa removes this row, so each test calls NaTela once.
        Db.Sql("INSERT INTO SIS_USUARIO (Codigo, Nome, Situacao) VALUES ('TUA', 'Ana', 0)")
        Ui.Run(Sub()
                   ' The program reads the screen's dates in the culture it is made for.
                   Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-BR")
                   Dim f As SisMgr.f76Aditoria = Abre(Janelas.f76Aditoria)
                   Try
                       f.cbUsuario.Text = "TUA"
                       ' Dates are typed as ddMMyyyy digits. For example, "01012024" reaches the
                       ' print formula as DateTime(2024,1,1,0,0,0).
                       f.txeDataInicial.Text = pInicio
                       f.txeDataFinal.Text = pFim
                       pAcao(f)
                   Finally
                       f.Close()
                   End Try
               End Sub)
    End Sub

    ''' <summary>The company chosen filters the grid; the print request carries every criterion.</summary>
    <Fact>
    Public Sub Trilha_DaEmpresaEscolhidaEImpressa()
        Db.Sql("INSERT INTO EMPRESA (empCodEmpresa, empRazaoSocial) VALUES ('TU1', 'Empresa TU')")
        ' Both rows fall inside the period. Only the first has company TU1 and text containing
        ' "Cad", so one grid line is expected.
        For Each l As Object() In New Object()() {New Object() {#1/10/2024#, "TU1", "Cad. Usuários/Inclui: X"}, New Object() {#1/11/2024#, "000", "Login"}}
            Db.Sql("INSERT INTO SIS_AUDITORIA (CodUsuario, DataHora, NroModulo, NomeEstacao, CodEmpresa, Operacao) VALUES ('TUA', ?, 9, 'EST', ?, ?)", l)
        Next
        Dim grade As New List(Of String), impresso As String() = Nothing
        ' The end 21/01/2024 turns into "< DateTime(2024,1,22,0,0,0)" in the print request, which
        ' keeps the whole last day.
        NaTela("01012024", "21012024", Sub(f)
                                           f.CREMP1.CR_CodEmpresa = "TU1"
                                           f.txSelTexto.Text = "Cad"
                                           f.cmdBusca.PerformClick()
                                           ' Column 4 holds the operation text. The loop starts at
                                           ' row 1, and blank cells are skipped so that only
                                           ' filled lines are counted.
                                           f.grLog.Col = 4
                                           For i As Integer = 1 To f.grLog.Rows - 1
                                               f.grLog.Row = i
                                               If f.grLog.Text <> "" Then grade.Add(f.grLog.Text)
                                           Next
                                           ' Pressing Imprime builds the request that Pedido then
                                           ' reads back for report "rgaudi".
                                           Barra(f.CRTBAR1, "Imprime")
                                           impresso = Pedido("rgaudi")
                                       End Sub)
        Assert.Equal({"Cad. Usuários/Inclui: X"}, grade)
        ' Company, user, the half-open date range and the typed text (wrapped as '*Cad*') are
        ' joined with "and" in one selection formula.
        Assert.Contains("SelectionFormula={SIS_AUDITORIA.CodEmpresa} = 'TU1' and {SIS_AUDITORIA.CodUsuario} = 'TUA' and {SIS_AUDITORIA.DataHora} >= DateTime(2024,1,1,0,0,0)" &
                        " and {SIS_AUDITORIA.DataHora} < DateTime(2024,1,22,0,0,0) and {SIS_AUDITORIA.Operacao} like '*Cad*'", impresso)
        ' The company name goes to the report formula inside double quotes within single quotes.
        Assert.Contains("Formula=NomEmpr= '""Empresa TU""'", impresso)
        Assert.Contains("Formula=OperUsuario= 'N'", impresso)
        Assert.Empty(mMsgs)
    End Sub

    ''' <summary>One date alone or an invalid one is message 22, a start after the end message 238; nothing is listed.</summary>
    <Fact>
    Public Sub Periodo_IncompletoInvalidoOuInvertidoERecusado()
        Dim linhas As Integer
        NaTela("01012024", "", Sub(f)
                                   ' The three ends, in order, are empty (only one date given),
                                   ' 31/02/2024 (a day that does not exist) and 01/12/2023 (before
                                   ' the start). Each one is searched.
                                   For Each fim As String In {"", "31022024", "01122023"}
                                       f.txeDataFinal.Text = fim
                                       f.cmdBusca.PerformClick()
                                   Next
                                   ' After the three refused searches, row 1 column 0 must still
                                   ' be blank, so linhas stays 0.
                                   f.grLog.Row = 1
                                   f.grLog.Col = 0
                                   linhas = If(f.grLog.Text = "", 0, 1)
                               End Sub)
        ' One message per click, in the order of the three ends tried.
        Assert.Equal({"Data inválida ou incompleta!", "Data inválida ou incompleta!", "A data inicial é posterior à data final!"}, mMsgs)
        Assert.Equal(0, linhas)
    End Sub

End Class
