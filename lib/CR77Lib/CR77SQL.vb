Imports System.Text.RegularExpressions

''' <summary>
''' The SQL translator behind the global oSQL: turns the program's neutral SQL into the SQL the
''' open database takes. Markers: $[text] is a text literal, %n a number, and "column NULL" marks
''' the optional side of an outer join already written as LEFT JOIN (the marker is dropped).
''' Quoted literals pass unchanged.
''' </summary>
Public Class CR77SQL

    Private mSQLGerado As String = ""
    Private mMsgErro As String = ""

    Private Shared ReadOnly rxNumero As New Regex("%(-?\d+(\.\d+)?)")
    Private Shared ReadOnly rxJuncao As New Regex("\b([A-Za-z_][\w\.]*)\s+NULL\b", RegexOptions.IgnoreCase)
    Private Shared ReadOnly mPalavras As String() = {"IS", "NOT", "AND", "OR", "SELECT", "SET", "VALUES", "THEN", "ELSE", "WHEN", "DEFAULT", "AS", "DISTINCT", "CASE", "WHERE", "ON", "NULL"}

    Public ReadOnly Property CR_SQLGerado As String
        Get
            Return mSQLGerado
        End Get
    End Property

    Public ReadOnly Property CR_MsgErro As String
        Get
            Return mMsgErro
        End Get
    End Property

    Public Function CR_Traduz(pSQL As String, pFlag As Boolean) As Boolean
        Dim s As String = "" & pSQL
        Dim saida As New Text.StringBuilder
        Dim trecho As New Text.StringBuilder
        Dim i As Integer = 0
        mSQLGerado = s
        mMsgErro = ""
        Do While i < s.Length
            If s(i) = "'"c Then
                Dim j As Integer = i + 1
                Do While j < s.Length AndAlso Not (s(j) = "'"c AndAlso Not (j + 1 < s.Length AndAlso s(j + 1) = "'"c))
                    j += If(s(j) = "'"c, 2, 1)
                Loop
                If j >= s.Length Then Return fErro("Literal sem o apóstrofo final na posição " & (i + 1))
                saida.Append(fTraduzTrecho(trecho.ToString())).Append(s, i, j - i + 1)
                trecho.Clear()
                i = j + 1
            ElseIf s(i) = "$"c AndAlso i + 1 < s.Length AndAlso s(i + 1) = "["c Then
                ' The literal ends at the first "]" that nothing but a separator follows.
                Dim k As Integer = s.IndexOf("]"c, i + 2)
                Do While k >= 0 AndAlso k + 1 < s.Length AndAlso Not (Char.IsWhiteSpace(s(k + 1)) OrElse ",);+|".IndexOf(s(k + 1)) >= 0)
                    k = s.IndexOf("]"c, k + 1)
                Loop
                If k < 0 Then Return fErro("Literal $[ sem o ] final na posição " & (i + 1))
                Dim texto As String = s.Substring(i + 2, k - i - 2).Replace("''", "'").Replace("'", "''")
                saida.Append(fTraduzTrecho(trecho.ToString())).Append("'").Append(texto).Append("'")
                trecho.Clear()
                i = k + 1
            Else
                trecho.Append(s(i))
                i += 1
            End If
        Loop
        mSQLGerado = saida.Append(fTraduzTrecho(trecho.ToString())).ToString()
        Return True
    End Function

    Private Function fTraduzTrecho(pTrecho As String) As String
        pTrecho = rxNumero.Replace(pTrecho, "$1")
        Return rxJuncao.Replace(pTrecho, Function(m) If(Array.IndexOf(mPalavras, m.Groups(1).Value.ToUpper()) >= 0, m.Value, m.Groups(1).Value))
    End Function

    Private Function fErro(pMsg As String) As Boolean
        mMsgErro = pMsg
        Return False
    End Function

End Class
