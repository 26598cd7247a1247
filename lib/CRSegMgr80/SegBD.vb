Namespace CRSegMgr80

    ''' <summary>
    ''' SQL of the security objects: plain SQL with "?" parameters on the session connection
    ''' (HSIS.BDConexao) or on the connection a manager was given, and the cursor steps that set
    ''' Retorno (0 = row loaded, 1 = no more rows, 2 = error) instead of raising.
    ''' </summary>
    Friend Module SegBD

        Friend ReadOnly Property Sessao As ADODB.Connection
            Get
                Return CR77LibLogin.HSIS.BDConexao
            End Get
        End Property

        ''' <summary>FROM/WHERE of the enabled profiles of a user (1st "?") that hold a module (2nd "?").</summary>
        Friend Const PerfisDoUsuario As String = "FROM SIS_USUARIO_PERFIL u JOIN SIS_PERFIL p ON p.Codigo = u.CodPerfil" &
            " JOIN SIS_PERFIL_MODULO m ON m.CodPerfil = p.Codigo WHERE u.CodUsuario = ? AND m.NroModulo = ? AND (p.Desabilitado = 0 OR p.Desabilitado IS NULL)"

        Friend Function Comando(cnx As ADODB.Connection, sql As String, valores As Object()) As ADODB.Command
            Dim cmd As New ADODB.Command With {.ActiveConnection = cnx, .CommandText = sql}
            For Each v As Object In valores
                Dim tipo As ADODB.DataTypeEnum = ADODB.DataTypeEnum.adVarChar
                If TypeOf v Is Short Then tipo = ADODB.DataTypeEnum.adSmallInt
                If TypeOf v Is Integer Then tipo = ADODB.DataTypeEnum.adInteger
                If TypeOf v Is Date Then tipo = ADODB.DataTypeEnum.adDBTimeStamp
                cmd.Parameters.Append(cmd.CreateParameter("", tipo, ADODB.ParameterDirectionEnum.adParamInput, 0, v))
            Next
            Return cmd
        End Function

        Friend Function Consulta(cnx As ADODB.Connection, sql As String, ParamArray valores() As Object) As ADODB.Recordset
            Return Comando(cnx, sql, valores).Execute()
        End Function

        ''' <summary>Runs a statement and returns the number of rows it touched.</summary>
        Friend Function Executa(cnx As ADODB.Connection, sql As String, ParamArray valores() As Object) As Integer
            Dim n As Object = 0
            Comando(cnx, sql, valores).Execute(n)
            Return CInt(n)
        End Function

        ''' <summary>Opens a cursor and loads its first row; returns the Retorno.</summary>
        Friend Function Abre(ByRef rs As ADODB.Recordset, carrega As Action(Of ADODB.Recordset), cnx As ADODB.Connection, sql As String, ParamArray valores() As Object) As Short
            Try
                rs = Consulta(cnx, sql, valores)
                Return Posiciona(rs, carrega)
            Catch
                rs = Nothing
                Return 2
            End Try
        End Function

        ''' <summary>Moves a cursor to its next row and loads it; returns the Retorno.</summary>
        Friend Function Avanca(rs As ADODB.Recordset, carrega As Action(Of ADODB.Recordset)) As Short
            Try
                If rs Is Nothing OrElse rs.EOF Then Return 1
                rs.MoveNext()
                Return Posiciona(rs, carrega)
            Catch
                Return 2
            End Try
        End Function

        Private Function Posiciona(rs As ADODB.Recordset, carrega As Action(Of ADODB.Recordset)) As Short
            If rs.EOF Then Return 1
            carrega(rs)
            Return 0
        End Function

        ''' <summary>
        ''' Removes the link row whose first nChave columns hold the first nChave values; in mode 1
        ''' writes it again with every column. Returns 0, or 2 on error.
        ''' </summary>
        Friend Function Vincula(tabela As String, colunas As String, nChave As Integer, modo As Short, ParamArray valores() As Object) As Short
            Try
                Dim c As String() = colunas.Split(","c)
                Dim chave(nChave - 1) As Object
                Array.Copy(valores, chave, nChave)
                Executa(Sessao, "DELETE FROM " & tabela & " WHERE " & String.Join(" = ? AND ", c, 0, nChave) & " = ?", chave)
                If modo = 1 Then
                    Executa(Sessao, "INSERT INTO " & tabela & " (" & colunas & ") VALUES (?" & New String(","c, c.Length - 1).Replace(",", ",?") & ")", valores)
                End If
                Return 0
            Catch
                Return 2
            End Try
        End Function

        ''' <summary>
        ''' Writes the row of tabela whose key column chave holds valorChave: pModo 1 inserts it (15
        ''' when the key exists), any other mode updates it (45 when it doesn't). Columns the table
        ''' lacks are left out. Returns the Retorno: 0, 15, 45, or 2 on error.
        ''' </summary>
        Friend Function Grava(tabela As String, chave As String, valorChave As Object, pModo As Short, colunas As String(), ParamArray valores() As Object) As Short
            Try
                Dim existe As Boolean = Not Consulta(Sessao, "SELECT " & chave & " FROM " & tabela & " WHERE " & chave & " = ?", valorChave).EOF
                If pModo = 1 AndAlso existe Then Return 15
                If pModo <> 1 AndAlso Not existe Then Return 45
                Dim rs As ADODB.Recordset = Consulta(Sessao, "SELECT * FROM " & tabela & " WHERE 1 = 0")
                Dim nomes As New List(Of String), vals As New List(Of Object)
                For i As Integer = 0 To colunas.Length - 1
                    For j As Integer = 0 To rs.Fields.Count - 1
                        If LCase(rs.Fields(j).Name) = LCase(colunas(i)) Then nomes.Add(colunas(i)) : vals.Add(valores(i))
                    Next
                Next
                If pModo = 1 Then
                    nomes.Insert(0, chave)
                    vals.Insert(0, valorChave)
                    Executa(Sessao, "INSERT INTO " & tabela & " (" & String.Join(", ", nomes) & ") VALUES (?" & New String(","c, nomes.Count - 1).Replace(",", ", ?") & ")", vals.ToArray())
                Else
                    vals.Add(valorChave)
                    Executa(Sessao, "UPDATE " & tabela & " SET " & String.Join(" = ?, ", nomes) & " = ? WHERE " & chave & " = ?", vals.ToArray())
                End If
                Return 0
            Catch
                Return 2
            End Try
        End Function

        ''' <summary>
        ''' Deletes the row of tabela whose key column chave holds valor, then the rows of the tables
        ''' vinculos whose column colVinculo holds it. Returns 0, 45 when the row doesn't exist, 2 on
        ''' error.
        ''' </summary>
        Friend Function Remove(tabela As String, chave As String, valor As Object, vinculos As IEnumerable(Of String), colVinculo As String) As Short
            Try
                If Executa(Sessao, "DELETE FROM " & tabela & " WHERE " & chave & " = ?", valor) = 0 Then Return 45
                For Each t As String In vinculos
                    Executa(Sessao, "DELETE FROM " & t & " WHERE " & colVinculo & " = ?", valor)
                Next
                Return 0
            Catch
                Return 2
            End Try
        End Function

        ''' <summary>A field's text; NULL reads as "".</summary>
        Friend Function Texto(v As Object) As String
            Return "" & v
        End Function

        ''' <summary>A field's number; NULL reads as 0.</summary>
        Friend Function Num(v As Object) As Short
            If v Is Nothing OrElse IsDBNull(v) Then Return 0
            Return CShort(v)
        End Function

        ''' <summary>A privilege string padded on the right with "0" to its 4 digits (A, I, E, X).</summary>
        Friend Function Priv(s As String) As String
            Return Left(Trim(s) & "0000", 4)
        End Function

    End Module

End Namespace
