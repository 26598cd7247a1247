Imports System.Collections.Generic
Imports System.ComponentModel

Namespace CRPLst80

    ''' <summary>How the order fragments are given: crPLTabela bare column names, crPLSql whole "ORDER BY" clauses.</summary>
    Public Enum crEnumTipoPickList
        crPLTabela = 0
        ''' <summary>
        ''' With crPLSql, SqlOrdCod and SqlOrdAlfa are appended to the query exactly as given.
        ''' </summary>
        crPLSql = 1
    End Enum

    ''' <summary>
    ''' Pick list: Ativa shows "SELECT Campo1, Campo2 FROM Sql" in a modal window, by code
    ''' (SqlOrdCod) or by name (SqlOrdAlfa), and answers through exactly one event: Change (Status
    ''' False when nothing was chosen), with the row in Retorno1/Retorno2, or TrapError.
    ''' Campo1/Campo2 belong to one Ativa; where a request names none, the first two columns serve.
    ''' </summary>
    Public Class PL
        Inherits UserControl
        Implements ISupportInitialize

        ''' <summary>
        ''' Indice is the Indice property passed back unchanged, so one handler can tell requests
        ''' apart.
        ''' </summary>
        Public Event Change(ByVal Indice As Short, ByVal Status As Boolean)
        ''' <summary>
        ''' Ativa always raises this with Tipo 0, and without a following Change.
        ''' </summary>
        Public Event TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String)

        Private mInvisivel As Boolean

        Public Property DBClasse As Short
        Public Property DBConexao As ADODB.Connection
        Public Property Tipo As crEnumTipoPickList
        Public Property Titulo As String = ""
        Public Property TituloCol1 As String = ""
        Public Property TituloCol2 As String = ""
        Public Property Campo1 As String = ""
        Public Property Campo2 As String = ""
        Public Property Sql As String = ""
        Public Property SqlOrdCod As String = ""
        Public Property SqlOrdAlfa As String = ""
        Public Property Indice As Short
        ''' <summary>
        ''' Retorno1 and Retorno2 keep the previous choice when nothing is chosen, because Ativa
        ''' writes them only when a row was chosen.
        ''' </summary>
        Public Property Retorno1 As String = ""
        Public Property Retorno2 As String = ""
        Public Property AutoRedraw As Boolean
        Public Property KeyPreview As Boolean

        Public Property InvisibleAtRuntime As Boolean
            Get
                Return mInvisivel
            End Get
            Set(value As Boolean)
                mInvisivel = value
                ' In the designer the control stays visible; at run time setting this hides it.
                If Not DesignMode Then Visible = Not value
            End Set
        End Property

        Public Sub Ativa()
            Dim escolha As String() = Nothing
            Try
                Using f As New fPickList
                    f.Text = Titulo
                    ' Both orders are queried and read in full before the window opens, so
                    ' switching order later needs no new query.
                    f.PorCodigo = Consulta(SqlOrdCod, f)
                    f.PorNome = Consulta(SqlOrdAlfa, f)
                    If TituloCol1 <> "" Then f.lvItens.Columns(0).Text = TituloCol1
                    If TituloCol2 <> "" Then f.lvItens.Columns(1).Text = TituloCol2
                    escolha = f.Escolhe(FindForm())
                End Using
            Catch ex As Exception
                ' Exit Sub skips the Change event, but Finally still clears Campo1 and Campo2.
                RaiseEvent TrapError(0, Err.Number, ex.Message, "CRPLst80.PL.Ativa")
                Exit Sub
            Finally
                ' Clearing the fields here makes them apply to a single Ativa, even when that call
                ' fails.
                Campo1 = ""
                Campo2 = ""
            End Try
            ' escolha is Nothing when the window was cancelled or closed with no row selected.
            If escolha IsNot Nothing Then
                Retorno1 = escolha(0)
                Retorno2 = escolha(1)
            End If
            RaiseEvent Change(Indice, escolha IsNot Nothing)
        End Sub

        ''' <summary>Reads the two columns in one order; the window's column headers take the fields' names.</summary>
        Private Function Consulta(ordem As String, f As fPickList) As List(Of String())
            ' With crPLTabela, "Codigo" becomes "ORDER BY Codigo"; an empty order adds no clause,
            ' and rows come back in whatever order the query returns.
            If ordem <> "" AndAlso Tipo = crEnumTipoPickList.crPLTabela Then ordem = "ORDER BY " & ordem
            ' Without Campo1 the query selects "*" and only its first two columns are read.
            Dim campos As String = If(Campo1 = "", "*", Campo1 & ", " & Campo2)
            ' Falls back to the shared HSIS connection when DBConexao is Nothing; the query must
            ' return at least two columns.
            Dim rs As ADODB.Recordset = If(DBConexao, CR77LibLogin.HSIS.BDConexao).Execute("SELECT " & campos & " FROM " & Sql & " " & ordem)
            ' Each query renames the headers after its fields; Ativa then overrides them with
            ' TituloCol1 and TituloCol2 when those are set.
            f.lvItens.Columns(0).Text = rs.Fields(0).Name
            f.lvItens.Columns(1).Text = rs.Fields(1).Name
            Dim linhas As New List(Of String())
            Do Until rs.EOF
                ' Concatenating with "" turns a Null value into "" instead of raising an error.
                linhas.Add({"" & rs.Fields(0).Value, "" & rs.Fields(1).Value})
                rs.MoveNext()
            Loop
            Return linhas
        End Function

        ''' <summary>
        ''' Both methods are empty; they exist only for the designer's initialization calls.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>The pick list's modal window: the rows in either order, OK or Cancela.</summary>
    Friend Class fPickList
        Inherits Form

        ''' <summary>
        ''' Ativa fills both lists before calling Escolhe; Mostra shows one of them depending on
        ''' optAlfa.
        ''' </summary>
        Friend PorCodigo, PorNome As List(Of String())
        Friend WithEvents lvItens As New ListView With {.View = View.Details, .FullRowSelect = True, .MultiSelect = False, .HideSelection = False, .Dock = DockStyle.Fill}
        ''' <summary>
        ''' Both radio buttons sit in the same footer panel, so checking one unchecks the other, and
        ''' this single CheckedChanged handler refreshes the list for either.
        ''' </summary>
        Friend WithEvents optCodigo As New RadioButton With {.Text = "Código", .Checked = True, .AutoSize = True}
        Friend optAlfa As New RadioButton With {.Text = "Alfabética", .AutoSize = True}
        Friend cmdOk As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
        Friend cmdCancela As New Button With {.Text = "Cancela", .DialogResult = DialogResult.Cancel}

        Public Sub New()
            Dim rodape As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .AutoSize = True}
            rodape.Controls.AddRange(New Control() {optCodigo, optAlfa, cmdOk, cmdCancela})
            lvItens.Columns.Add("", 120)
            lvItens.Columns.Add("", 300)
            ' The list is added before the footer, so the footer claims the bottom edge first and
            ' the list fills what remains.
            Controls.Add(lvItens)
            Controls.Add(rodape)
            AcceptButton = cmdOk
            CancelButton = cmdCancela
            StartPosition = FormStartPosition.CenterParent
            ShowInTaskbar = False
            MinimizeBox = False
            MaximizeBox = False
            Size = New Size(480, 400)
        End Sub

        ''' <summary>Shows the window; the chosen row, or Nothing when nothing was chosen.</summary>
        Friend Function Escolhe(dono As IWin32Window) As String()
            ' Fills the list before the window opens; by then optCodigo is checked, so rows start
            ' in code order.
            Mostra()
            ' OK with no row selected counts as no choice.
            If ShowDialog(dono) <> DialogResult.OK OrElse lvItens.SelectedItems.Count = 0 Then Return Nothing
            ' The Tag is the array Consulta built, so both columns come back as read.
            Return DirectCast(lvItens.SelectedItems(0).Tag, String())
        End Function

        Private Sub Mostra() Handles optCodigo.CheckedChanged
            lvItens.BeginUpdate()
            lvItens.Items.Clear()
            For Each linha As String() In If(optAlfa.Checked, PorNome, PorCodigo)
                lvItens.Items.Add(New ListViewItem(linha) With {.Tag = linha})
            Next
            lvItens.EndUpdate()
        End Sub

        Private Sub lvItens_DoubleClick(sender As Object, e As EventArgs) Handles lvItens.DoubleClick
            ' A double-click chooses the clicked row, just as pressing OK would.
            cmdOk.PerformClick()
        End Sub
    End Class

End Namespace
