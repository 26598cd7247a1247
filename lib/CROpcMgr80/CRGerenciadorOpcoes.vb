Imports SegBD = CRSegMgr80.SegBD

Namespace CROpcMgr80

    ''' <summary>
    ''' The options of a module, kept in SIS_MODULO_OPCAO (NroModulo, NroOpcao, Valor, Descricao),
    ''' the store that oFAD.CR_fGetOpcaoModulo reads too. CR_Exibe edits options 1 to 10.
    ''' </summary>
    Public Class CRGerenciadorOpcoes
        ''' <summary>
        ''' Maps option number to its trimmed value; CR_Inicializa fills it and Salva updates it.
        ''' </summary>
        Private ReadOnly mValores As New Dictionary(Of Short, String)
        ''' <summary>
        ''' Descriptions are kept untrimmed and only label the dialog; Salva never changes them.
        ''' </summary>
        Private ReadOnly mDescricoes As New Dictionary(Of Short, String)

        Public Property CR_Conexao As ADODB.Connection
        Public Property CR_ClasseBD As Short
        Public Property CR_NroModulo As Short
        Public Property CR_NomeModulo As String = ""
        Public Property CR_UserNivel As Short
        Public Property CR_UserID As String = ""
        Public Property CR_NomeComputador As String = ""
        Public Property CR_AuditAtiva As Boolean
        ''' <summary>Toolbar captions on; the dialog's buttons always carry their captions.</summary>
        Public Property CR_MostraTitulo As Boolean

        ''' <summary>Loads the module's options; False without an open connection or on error.</summary>
        Public Function CR_Inicializa() As Boolean
            ' Both maps are cleared before the connection check, so a failed call leaves every
            ' CR_GetValorOpcao answer "".
            mValores.Clear()
            mDescricoes.Clear()
            Try
                If CR_Conexao Is Nothing OrElse CR_Conexao.State <> ADODB.ObjectStateEnum.adStateOpen Then Return False
                Dim rs As ADODB.Recordset = SegBD.Consulta(CR_Conexao, "SELECT NroOpcao, Valor, Descricao FROM SIS_MODULO_OPCAO WHERE NroModulo = ?", CR_NroModulo)
                Do Until rs.EOF
                    ' If the same option number appears twice, the later row overwrites the
                    ' earlier one.
                    mValores(SegBD.Num(rs.Fields(0).Value)) = Trim(SegBD.Texto(rs.Fields(1).Value))
                    mDescricoes(SegBD.Num(rs.Fields(0).Value)) = SegBD.Texto(rs.Fields(2).Value)
                    rs.MoveNext()
                Loop
                Return True
            Catch
                Return False
            End Try
        End Function

        ''' <summary>The value of an option as loaded, "" when the module has no such option.</summary>
        Public Function CR_GetValorOpcao(pNroOpcao As Short) As String
            Dim v As String = ""
            ' TryGetValue leaves v as Nothing when the key is missing, which is why the next line
            ' turns it into "".
            mValores.TryGetValue(pNroOpcao, v)
            Return If(v, "")
        End Function

        ''' <summary>Shows the options dialog; Salvar writes the options and keeps the new values.</summary>
        Public Sub CR_Exibe()
            Using f As New fOpcoes
                f.Text = "Opções - " & CR_NomeModulo
                ' Only options 1 to 10 are shown and saved; any other loaded options stay in
                ' memory untouched.
                For i As Short = 1 To 10
                    Dim d As String = ""
                    mDescricoes.TryGetValue(i, d)
                    ' A blank description falls back to "Opção n", for example "Opção 3".
                    f.lblOpcao(i - 1).Text = If(Trim(d) = "", "Opção " & i, d)
                    f.txOpcao(i - 1).Text = CR_GetValorOpcao(i)
                Next
                ' cmdSalva has no DialogResult, so the dialog stays open when saving fails and
                ' closes only when Salva returns True.
                AddHandler f.cmdSalva.Click, Sub() If Salva(f) Then f.Close()
                f.ShowDialog()
            End Using
        End Sub

        Private Function Salva(f As fOpcoes) As Boolean
            Try
                For i As Short = 1 To 10
                    Dim v As String = f.txOpcao(i - 1).Text
                    ' The UPDATE is tried first; zero affected rows means no row exists yet, so
                    ' one is inserted. All ten options are written, changed or not.
                    If SegBD.Executa(CR_Conexao, "UPDATE SIS_MODULO_OPCAO SET Valor = ? WHERE NroModulo = ? AND NroOpcao = ?", v, CR_NroModulo, i) = 0 Then
                        SegBD.Executa(CR_Conexao, "INSERT INTO SIS_MODULO_OPCAO (NroModulo, NroOpcao, Valor) VALUES (?, ?, ?)", CR_NroModulo, i, v)
                    End If
                    ' The raw text goes to the table, but the trimmed value is kept: " 8 " is
                    ' stored as typed, while mValores holds "8".
                    mValores(i) = Trim(v)
                Next
                Return True
            Catch ex As Exception
                ' Options written before the failure stay saved and already updated in mValores.
                VBLibrary.VB6Methods.MsgBox6(ex.Message, MsgBoxStyle.Critical, "Opções")
                Return False
            End Try
        End Function

    End Class

    ''' <summary>The options dialog: one labelled box per option, Salvar and Sair.</summary>
    Friend Class fOpcoes
        Inherits Form
        ''' <summary>
        ''' Index i - 1 holds option i, so entries 0 to 9 cover options 1 to 10.
        ''' </summary>
        Friend ReadOnly lblOpcao(9) As Label
        Friend ReadOnly txOpcao(9) As TextBox
        Friend ReadOnly cmdSalva As New Button With {.Name = "cmdSalva", .Text = "Salvar", .Location = New Point(260, 290)}
        ''' <summary>
        ''' Sair is the CancelButton and closes without saving; Esc does the same.
        ''' </summary>
        Friend ReadOnly cmdSai As New Button With {.Name = "cmdSai", .Text = "Sair", .Location = New Point(345, 290), .DialogResult = DialogResult.Cancel}

        Public Sub New()
            Name = "fOpcoes"
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            StartPosition = FormStartPosition.CenterScreen
            ClientSize = New Size(435, 325)
            For i As Integer = 0 To 9
                ' Rows are 27 pixels apart, so the last label sits at y 256 and its box at y 253,
                ' above the buttons at y 290.
                lblOpcao(i) = New Label With {.Name = "lblOpcao" & (i + 1), .Location = New Point(10, 13 + 27 * i), .Size = New Size(330, 20)}
                txOpcao(i) = New TextBox With {.Name = "txOpcao" & (i + 1), .Location = New Point(345, 10 + 27 * i), .Size = New Size(80, 20)}
                Controls.Add(lblOpcao(i))
                Controls.Add(txOpcao(i))
            Next
            Controls.Add(cmdSalva)
            Controls.Add(cmdSai)
            CancelButton = cmdSai
        End Sub
    End Class

End Namespace
