' Stand-in for the report engine behind CRRelMgr80.CRGerenciadorRelatorios, the maker's report
' manager over a report designer's runtime. The renderer is not rebuilt and report files are not
' read: a request (report file, selection formula, formulas, connections, destination) is written
' as plain text, by Exporta to PrintFileName, by Action (preview/print) to "<report name>.txt" in
' DiretorioTrabalho. A request it can't take answers False with CodErro/MsgErro, never an exception.
Imports System.Collections.Generic
Imports System.IO
Imports System.Text.RegularExpressions

Namespace CRRelMgr80

    Public Class CRGerenciadorRelatorios
        Private ReadOnly mFormulas As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        ' Connection of the main report ("") and of each sub-report named in SubreportToChange.
        Private ReadOnly mConexoes As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Private mServidor As String = ""

        Public Property ReportFileName As String = ""
        Public Property SelectionFormula As String = ""
        Public Property SubreportToChange As String = ""
        Public Property Destination As Integer
        Public Property PrintFileName As String = ""
        Public Property PrintFormatType As Integer
        Public Property CodErro As Integer
        Public Property MsgErro As String = ""
        ' The preview window, as CR77LibRelats.CR_s77SetRPreviewDim sets it.
        Public Property WindowTitle As String = ""
        Public Property WindowLeft As Integer
        Public Property WindowTop As Integer
        Public Property WindowWidth As Integer
        Public Property WindowHeight As Integer

        ''' <summary>Where Action writes: the program's work folder (HSIS.DiretorioTemp); the system's temporary folder until set.</summary>
        Public Property DiretorioTrabalho As String = Path.GetTempPath()

        ''' <summary>The connection of the report that SubreportToChange names ("" = the main report).</summary>
        Public Property Connect As String
            Get
                Dim c As String = ""
                mConexoes.TryGetValue(SubreportToChange, c)
                Return c
            End Get
            Set(value As String)
                mConexoes(SubreportToChange) = value
            End Set
        End Property

        Public Sub LogOnServer(ByVal dsn As String, ByVal usuario As String, ByVal senha As String)
            mServidor = dsn & ";" & usuario
        End Sub

        ''' <summary>Sets the formula that "name= value" names, replacing an earlier one of that name.</summary>
        Public Sub SetFormula(ByVal texto As String, ByVal n As Integer)
            mFormulas(Split(texto, "=")(0).Trim()) = texto
        End Sub

        ''' <summary>No report file is read here, so a report shows no sub-reports.</summary>
        Public Function GetNSubreports() As Integer
            Return 0
        End Function

        Public Function GetNthSubreportName(ByVal i As Integer) As String
            Return ""
        End Function

        Public Function Action(ByVal n As Integer) As Boolean
            Dim nome As String = ReportFileName.Substring(ReportFileName.LastIndexOfAny({"\"c, "/"c}) + 1)
            If nome.Contains(".") Then nome = nome.Substring(0, nome.LastIndexOf("."c))
            Dim pasta As String = DiretorioTrabalho
            If Not pasta.EndsWith("\") AndAlso Not pasta.EndsWith("/") Then pasta &= Path.DirectorySeparatorChar
            Return Escreve(pasta & nome & ".txt", "Action=" & n, "WindowTitle=" & WindowTitle)
        End Function

        Public Function Exporta(ByVal b As Boolean) As Boolean
            Return Escreve(PrintFileName, "Exporta=" & PrintFormatType)
        End Function

        Private Function Escreve(arquivo As String, ParamArray pedido() As String) As Boolean
            CodErro = 0
            MsgErro = ""
            If ReportFileName = "" Then
                CodErro = 53
                MsgErro = "Arquivo do relatório não informado."
                Return False
            End If
            Try
                Dim linhas As New List(Of String) From {"ReportFileName=" & ReportFileName}
                linhas.AddRange(pedido)
                linhas.Add("Destination=" & Destination)
                linhas.Add("SelectionFormula=" & SelectionFormula)
                For Each f As String In mFormulas.Values
                    linhas.Add("Formula=" & f)
                Next
                If mServidor <> "" Then linhas.Add("LogOnServer=" & mServidor)
                For Each c As KeyValuePair(Of String, String) In mConexoes
                    ' Passwords stay out of the file.
                    linhas.Add("Connect" & If(c.Key = "", "", "[" & c.Key & "]") & "=" & Regex.Replace(c.Value, "(?i)\b(password|pwd)=[^;]*", "$1=***"))
                Next
                File.WriteAllLines(arquivo, linhas)
                Return True
            Catch ex As Exception
                CodErro = Err.Number
                MsgErro = ex.Message
                Return False
            End Try
        End Function
    End Class

End Namespace
