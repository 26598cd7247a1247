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
