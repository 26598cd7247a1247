''' <summary>
''' The test database that test.sh starts (SISMGR_PGHOST, SISMGR_PGPORT, SISMGR_PGDATABASE,
''' SISMGR_PGUSER), opened through the ADODB stand-in and handed to the program as its start-up does.
''' </summary>
Public Module Db

    Public Function Env(nome As String, padrao As String) As String
        Dim v As String = Environment.GetEnvironmentVariable(nome)
        Return If(String.IsNullOrEmpty(v), padrao, v)
    End Function

    Public Function StringConexao() As String
        Return "Provider=PostgreSQL;Data Source=" & Env("SISMGR_PGHOST", "127.0.0.1") & ":" & Env("SISMGR_PGPORT", "55432") &
            ";Initial Catalog=" & Env("SISMGR_PGDATABASE", "sismgr") & ";User ID=" & Env("SISMGR_PGUSER", "postgres")
    End Function

    ''' <summary>The program's connection (HSIS.BDConexao, BDClasse 3 = PostgreSQL), opened once.</summary>
    Public Function Conecta() As ADODB.Connection
        With CR77LibLogin.HSIS
            If .BDConexao Is Nothing OrElse .BDConexao.State <> ADODB.ObjectStateEnum.adStateOpen Then
                .BDConexao = New ADODB.Connection
                .BDConexao.Open(StringConexao())
            End If
            .BDClasse = 3
            .BDAberto = True
            Return .BDConexao
        End With
    End Function

    ''' <summary>Runs SQL with "?" parameters on the program's connection, to arrange or check rows.</summary>
    Public Function Sql(texto As String, ParamArray valores() As Object) As ADODB.Recordset
        Dim cmd As New ADODB.Command With {.ActiveConnection = Conecta(), .CommandText = texto}
        For Each v As Object In valores
            Dim tipo As ADODB.DataTypeEnum = ADODB.DataTypeEnum.adVarChar
            If TypeOf v Is Short Then
                tipo = ADODB.DataTypeEnum.adSmallInt
            ElseIf TypeOf v Is Integer Then
                tipo = ADODB.DataTypeEnum.adInteger
            ElseIf TypeOf v Is Double Then
                tipo = ADODB.DataTypeEnum.adDouble
            ElseIf TypeOf v Is Date Then
                tipo = ADODB.DataTypeEnum.adDBTimeStamp
            End If
            cmd.Parameters.Append(cmd.CreateParameter("", tipo, ADODB.ParameterDirectionEnum.adParamInput, 0, v))
        Next
        Return cmd.Execute()
    End Function

    ''' <summary>The rows of a query, each as its column values in order.</summary>
    Public Function Linhas(texto As String, ParamArray valores() As Object) As List(Of Object())
        Dim rs As ADODB.Recordset = Sql(texto, valores)
        Dim lista As New List(Of Object())
        Do While Not rs.EOF
            Dim linha(rs.Fields.Count - 1) As Object
            For i As Integer = 0 To linha.Length - 1
                linha(i) = rs.Fields(i).Value
            Next
            lista.Add(linha)
            rs.MoveNext()
        Loop
        Return lista
    End Function

End Module
