''' <summary>
''' Copies an access profile and its dependent rows to a new profile code, and deletes a profile
''' together with those rows, through an ADO connection supplied by the caller. A caller sets
''' BDConexao and BDClasse first; ReplicaPerfil stops before touching the database while either is
''' unset. ReplicaPerfil reads each source table into the shared recordset mDset and writes one
''' INSERT per row read, passing every text value through Aspas so embedded single quotes are
''' doubled. Handled failures leave 2 in mRetorno, and Dispose drops the references to the
''' connection and recordset.
''' </summary>
Friend Class o77PerfilReplicacao
    Implements System.IDisposable

    Private Const ctObj As String = "o77PerfilReplicacao"

    Private mChaveExiste        As Boolean = False, mBuscaChave As Boolean = False
    Private mCnx                As ADODB.Connection = Nothing
    Private mDset               As ADODB.Recordset = Nothing
    ''' <summary>
    ''' Result code of the last operation: Exclui sets 0 when all its deletes ran, and both public
    ''' methods set 2 after a handled error.
    ''' </summary>
    Private mRetorno            As Short
    ''' <summary>
    ''' mTotalSet becomes True once a connection has been assigned through BDConexao.
    ''' </summary>
    Private mTotalSet           As Boolean, mOrdemSet As Short
    ''' <summary>
    ''' The value -1 means no database type has been chosen; ReplicaPerfil reports code 1020 and
    ''' stops while it stays -1.
    ''' </summary>
    Private mTipoBanco          As Short = -1

    Private mCodPerfil          As String = ""
    Private mDiaSemana          As Short
    Private mInicioRestricao    As String = ""
    Private mFimRestricao       As String = ""

    Public Property BDConexao() As ADODB.Connection
        Get
            Return mCnx
        End Get
        Set(ByVal Value As ADODB.Connection)
            ' The new Connection is replaced at once by Value, so the class keeps the caller's own
            ' connection object and any state change made to it elsewhere is seen here.
            mCnx = New ADODB.Connection
            mCnx = Value
            mTotalSet = True
        End Set
    End Property

    Public WriteOnly Property BDClasse() As Short
        Set(ByVal Value As Short)
            mTipoBanco = Value
        End Set
    End Property

    Public Sub ReplicaPerfil(pCodPerfil As String,
                             pCodPerfilDest As String,
                             pDenPerfilDest As String,
                             pEmp As String,
                             pFilial As Short)

        On Error GoTo Erro_Renamed
        Dim strSQL As String
        Dim Ret As Short

        ' Both checks run before any SQL, so a missing connection or database type writes nothing
        ' and only reports codes 1002 or 1020 and sets mRetorno to 2.
        If mCnx Is Nothing Then
            Ret = oErr.CR_ExibeErros(1002, "", 16, "Método: ReplicaPerfil", 1)
            mRetorno = 2
            Exit Sub
        End If
        If mTipoBanco = -1 Then
            Ret = oErr.CR_ExibeErros(1020, "", 16, "Método: ReplicaPerfil", 1)
            mRetorno = 2
            Exit Sub
        End If

        mDset = Nothing
        mDset = New ADODB.Recordset

        '========================================================
        '               Replica Dados (SIS_PERFIL)
        '========================================================
        strSQL = "SELECT * FROM SIS_PERFIL WHERE Codigo='" & Aspas(UCase(pCodPerfil)) & "'"

        ' Execute returns a new recordset that replaces the one created just above, so that
        ' earlier instance only serves as a starting value.
        mDset = mCnx.Execute(strSQL, , 0)

        ' When the source code has no SIS_PERFIL row no header row is written, but the company,
        ' branch and child-table steps below still run for the destination code.
        If Not mDset.EOF Then

            ' The INSERT has no column list, so the values must follow the table's column order:
            ' code, name, Supervisor, Privilegios, TipoPerfil, then eleven NULLs, sixteen values
            ' in all. For destination "adm" named "Joe's" it begins VALUES('ADM','Joe''s', with
            ' each fragment closing the previous quote and opening the next.
            strSQL = "INSERT INTO SIS_PERFIL VALUES("

            '  Codigo
            strSQL = strSQL & "'" & Aspas(UCase(pCodPerfilDest))

            '  Denominacao
            strSQL = strSQL & "','" & Aspas(Left$(pDenPerfilDest, 70))

            '  Supervisor
            If mDset.Fields("Supervisor").Value = 4 Then
                'Sistema .NET (1)
                'Filial (2)
                strSQL = strSQL & "',2"

            ElseIf mDset.Fields("Supervisor").Value = 3 Then

                'Sistema .NET (1)
                'Supervisor (3)
                strSQL = strSQL & "',1"

            Else
                ' Source values 4 and 3 become 2 and 1; any other Supervisor value is copied
                ' unquoted as a number.
                strSQL = strSQL & "'," & mDset.Fields("Supervisor").Value

            End If

            '  Privilegios
            If IsDBNull(mDset.Fields("Privilegios").Value) Then
                ' Both branches end with a comma so the TipoPerfil fragment can be appended
                ' directly.
                strSQL = strSQL & ",NULL,"
            Else
                strSQL = strSQL & ",'" & Aspas(mDset.Fields("Privilegios").Value) & "',"
            End If

            '  Tipo Perfil
            If IsDBNull(mDset.Fields("TipoPerfil").Value) Then
                strSQL = strSQL & "NULL"
            Else
                ' TipoPerfil is appended unquoted, so it is taken as a numeric value.
                strSQL = strSQL & mDset.Fields("TipoPerfil").Value & ""
            End If

            '  Campos Extras não utilizados
            '  Codigo Perfil Base
            '  Indicador de Replicação de Novos Recursos
            strSQL = strSQL & ",NULL,NULL,NULL,NULL,NULL,NULL,NULL,NULL,NULL,NULL,NULL)"

            mCnx.Execute(strSQL)

        End If
        ' Closing the recordset before the next query lets mDset be reassigned for the following
        ' table.
        mDset.Close()

        '========================================================
        '               Replica Empresa (SIS_PERFIL_EMPRESA)
        '========================================================
        strSQL = "INSERT INTO SIS_PERFIL_EMPRESA "
        ' Exactly one company row is written, built from pEmp rather than from the source
        ' profile's companies.
        strSQL = strSQL & "(CodPerfil,CodEmpresa)"

        strSQL = strSQL & " VALUES ("
        strSQL = strSQL & "'" & Aspas(UCase(pCodPerfilDest))

        strSQL = strSQL & "','" & Aspas(pEmp) & "')"

        mCnx.Execute(strSQL)

        '========================================================
        '               Replica Filial (SIS_PERFIL_FILIAL)
        '========================================================
        strSQL = "INSERT INTO SIS_PERFIL_FILIAL "
        strSQL = strSQL & "(CodPerfil,CodEmpresa,NroFilial)"

        strSQL = strSQL & " VALUES ("
        strSQL = strSQL & "'" & Aspas(UCase(pCodPerfilDest))

        strSQL = strSQL & "','" & Aspas(pEmp) & "'"

        ' pFilial goes in unquoted as the branch number, with pEmp as its company.
        strSQL = strSQL & "," & pFilial & ")"

        mCnx.Execute(strSQL)

        '========================================================
        '               Replica Modulo (SIS_PERFIL_MODULO)
        '========================================================
        strSQL = "SELECT * FROM SIS_PERFIL_MODULO WHERE CodPerfil='" & Aspas(UCase(pCodPerfil)) & "'"

        mDset = mCnx.Execute(strSQL, , 0)

        If Not mDset.EOF Then

            Do While Not mDset.EOF()

                strSQL = "INSERT INTO SIS_PERFIL_MODULO"
                strSQL = strSQL & "(CodPerfil,NroModulo)"

                strSQL = strSQL & " VALUES ('" & Aspas(UCase(pCodPerfilDest)) & "',"
                ' NroModulo is written unquoted, so the module number is copied as a numeric
                ' value.
                strSQL = strSQL & mDset.Fields("NroModulo").Value & ")"

                mCnx.Execute(strSQL)

                'Sempre no loop de mDset "MANTER" o DoEvents
                'do Sub Main para evitar Erro de Compilação
                'que impede execução com tentâmen de finalizar
                VBLibrary.VB6Methods.DoEvents6()

                ' Without MoveNext the loop would never reach EOF and would insert the same row
                ' over and over.
                mDset.MoveNext()

            Loop

        End If
        mDset.Close()

        '========================================================
        '               Replica Recursos (SIS_PERFIL_RECURSO)
        '========================================================
        strSQL = "SELECT * FROM SIS_PERFIL_RECURSO WHERE CodPerfil='" & Aspas(UCase(pCodPerfil)) & "'"

        mDset = mCnx.Execute(strSQL, , 0)

        If Not mDset.EOF Then

            Do While Not mDset.EOF()

                strSQL = "INSERT INTO SIS_PERFIL_RECURSO"
                strSQL = strSQL & " (CodPerfil,NroModulo,CodRecurso,Privilegio)"

                strSQL = strSQL & " VALUES ('" & Aspas(UCase(pCodPerfilDest)) & "',"
                ' A null Privilegio here becomes empty text, because Aspas turns DBNull into an
                ' empty string inside the quotes; the SIS_PERFIL_CUSTOM step below keeps NULL
                ' instead.
                strSQL = strSQL & mDset.Fields("NroModulo").Value & ",'"
                strSQL = strSQL & Aspas(mDset.Fields("CodRecurso").Value) & "','"
                strSQL = strSQL & Aspas(mDset.Fields("Privilegio").Value) & "')"

                mCnx.Execute(strSQL)

                'Sempre no loop de mDset "MANTER" o DoEvents
                'do Sub Main para evitar Erro de Compilação
                'que impede execução com tentâmen de finalizar
                VBLibrary.VB6Methods.DoEvents6()

                mDset.MoveNext()

            Loop
        End If
        mDset.Close()

        '========================================================
        '               Replica Tipo de Pessoa (SIS_PERFIL_TIPOPESSOA)
        '========================================================
        strSQL = "SELECT * FROM SIS_PERFIL_TIPOPESSOA WHERE CodPerfil='" & Aspas(UCase(pCodPerfil)) & "'"

        mDset = mCnx.Execute(strSQL, , 0)

        If Not mDset.EOF Then

            Do While Not mDset.EOF()

                strSQL = "INSERT INTO SIS_PERFIL_TIPOPESSOA"
                strSQL = strSQL & "(CodPerfil,CodTipoPessoa)"

                strSQL = strSQL & " VALUES ('" & Aspas(UCase(pCodPerfilDest)) & "','"
                strSQL = strSQL & Aspas(mDset.Fields("CodTipoPessoa").Value) & "')"

                mCnx.Execute(strSQL)

                'Sempre no loop de mDset "MANTER" o DoEvents
                'do Sub Main para evitar Erro de Compilação
                'que impede execução com tentâmen de finalizar
                VBLibrary.VB6Methods.DoEvents6()

                mDset.MoveNext()

            Loop

        End If
        mDset.Close()

        '========================================================
        '               Replica Restrição Horaria (SIS_PERFIL_RESTRICAO)
        '========================================================
        strSQL = "SELECT * FROM SIS_PERFIL_RESTRICAO WHERE CodPerfil='" & Aspas(UCase(pCodPerfil)) & "'"

        mDset = mCnx.Execute(strSQL, , 0)

        If Not mDset.EOF Then
            Do While Not mDset.EOF()
                strSQL = "INSERT INTO SIS_PERFIL_RESTRICAO("

                strSQL = strSQL & "CodPerfil,"
                strSQL = strSQL & "DiaSemana,"
                strSQL = strSQL & "InicioRestricao,"
                strSQL = strSQL & "FimRestricao)"

                strSQL = strSQL & " VALUES ('"
                strSQL = strSQL & Aspas(UCase(pCodPerfilDest)) & "',"
                ' DiaSemana is written unquoted; a null InicioRestricao becomes empty text through
                ' Aspas, while a null FimRestricao stays NULL.
                strSQL = strSQL & mDset.Fields("DiaSemana").Value & ","
                strSQL = strSQL & "'" & Aspas(mDset.Fields("InicioRestricao").Value) & "',"

                If IsDBNull(mDset.Fields("FimRestricao").Value) Then
                    strSQL = strSQL & "NULL)"
                Else
                    strSQL = strSQL & "'" & Aspas(mDset.Fields("FimRestricao").Value) & "')"
                End If

                mCnx.Execute(strSQL)

                'Sempre no loop de mDset "MANTER" o DoEvents
                'do Sub Main para evitar Erro de Compilação
                'que impede execução com tentâmen de finalizar
                VBLibrary.VB6Methods.DoEvents6()

                mDset.MoveNext()

            Loop
        End If
        mDset.Close()

        '========================================================
        '               Replica Aplic. Personalizadas (SIS_PERFIL_CUSTOM)
        '========================================================
        strSQL = "SELECT * FROM SIS_PERFIL_CUSTOM WHERE CodPerfil='" & Aspas(UCase(pCodPerfil)) & "'"

        mDset = mCnx.Execute(strSQL, , 0)

        If Not mDset.EOF Then
            Do While Not mDset.EOF()
                strSQL = "INSERT INTO SIS_PERFIL_CUSTOM("

                strSQL = strSQL & "CodPerfil,"
                strSQL = strSQL & "NroModulo,"
                strSQL = strSQL & "CodRecurso,"
                strSQL = strSQL & "Privilegio)"

                strSQL = strSQL & " VALUES ('"
                strSQL = strSQL & Aspas(UCase(pCodPerfilDest)) & "',"
                strSQL = strSQL & mDset.Fields("NroModulo").Value & ","
                strSQL = strSQL & "'" & Aspas(mDset.Fields("CodRecurso").Value) & "',"

                ' The null check keeps a missing Privilegio as SQL NULL instead of the empty text
                ' Aspas would produce.
                If IsDBNull(mDset.Fields("Privilegio").Value) Then
                    strSQL = strSQL & "NULL)"
                Else
                    strSQL = strSQL & "'" & Aspas(mDset.Fields("Privilegio").Value) & "')"
                End If

                mCnx.Execute(strSQL)

                'Sempre no loop de mDset "MANTER" o DoEvents
                'do Sub Main para evitar Erro de Compilação
                'que impede execução com tentâmen de finalizar
                VBLibrary.VB6Methods.DoEvents6()

                mDset.MoveNext()

            Loop
        End If
        mDset.Close()

        '========================================================
        '               Replica Folhas (SIS_PERFIL_FOLHA)
        '========================================================
        strSQL = "SELECT * FROM SIS_PERFIL_FOLHA WHERE CodPerfil='" & Aspas(UCase(pCodPerfil)) & "'"

        mDset = mCnx.Execute(strSQL, , 0)

        If Not mDset.EOF Then

            Do While Not mDset.EOF()
                strSQL = "INSERT INTO SIS_PERFIL_FOLHA "
                strSQL = strSQL & "(CodPerfil,CodFolha)"
                strSQL = strSQL & " VALUES ("
                strSQL = strSQL & "'" & Aspas(UCase(pCodPerfilDest))

                ' One SIS_PERFIL_FOLHA row is written for each source row read, always under the
                ' destination code.
                strSQL = strSQL & "','" & Aspas(mDset.Fields("CodFolha").Value) & "')"

                mCnx.Execute(strSQL)

                'Sempre no loop de mDset "MANTER" o DoEvents
                'do Sub Main para evitar Erro de Compilação
                'que impede execução com tentâmen de finalizar
                VBLibrary.VB6Methods.DoEvents6()

                mDset.MoveNext()

            Loop

        End If
        mDset.Close()

        ' Leaving here keeps the normal path from falling into the error handler below.
        Exit Sub
Erro_Renamed:
        ' Any failure in the steps above lands here; statements that already ran are not undone by
        ' this handler, which only reports the error number and text and sets mRetorno to 2.
        Ret = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: ReplicaPerfil", 0)
        mRetorno = 2
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Deletes the header row and the rows of every child table for the given code, including
    ''' SIS_PERFIL_LOTACAO, which ReplicaPerfil does not copy. A code with no rows simply deletes
    ''' nothing; with no connection set, the first Execute raises and the handler reports it.
    ''' </summary>
    Public Sub Exclui(pCodPerfil As String)

        On Error GoTo Erro_Renamed
        Dim strSQL As String
        Dim Ret As Short

        ' The code is upper-cased the same way ReplicaPerfil writes it, so profiles it created are
        ' matched here.
        strSQL = "DELETE FROM SIS_PERFIL WHERE Codigo='" & Aspas(UCase(pCodPerfil)) & "'"
        mCnx.Execute(strSQL)

        strSQL = "DELETE FROM SIS_PERFIL_EMPRESA WHERE CodPerfil='" & Aspas(UCase(pCodPerfil)) & "'"
        mCnx.Execute(strSQL)

        strSQL = "DELETE FROM SIS_PERFIL_FILIAL WHERE CodPerfil='" & Aspas(UCase(pCodPerfil)) & "'"
        mCnx.Execute(strSQL)

        strSQL = "DELETE FROM SIS_PERFIL_LOTACAO WHERE CodPerfil='" & Aspas(UCase(pCodPerfil)) & "'"
        mCnx.Execute(strSQL)

        strSQL = "DELETE FROM SIS_PERFIL_MODULO WHERE CodPerfil='" & Aspas(UCase(pCodPerfil)) & "'"
        mCnx.Execute(strSQL)

        strSQL = "DELETE FROM SIS_PERFIL_RECURSO WHERE CodPerfil='" & Aspas(UCase(pCodPerfil)) & "'"
        mCnx.Execute(strSQL)

        strSQL = "DELETE FROM SIS_PERFIL_TIPOPESSOA WHERE CodPerfil='" & Aspas(UCase(pCodPerfil)) & "'"
        mCnx.Execute(strSQL)

        strSQL = "DELETE FROM SIS_PERFIL_RESTRICAO WHERE CodPerfil='" & Aspas(UCase(pCodPerfil)) & "'"
        mCnx.Execute(strSQL)

        strSQL = "DELETE FROM SIS_PERFIL_CUSTOM WHERE CodPerfil='" & Aspas(UCase(pCodPerfil)) & "'"
        mCnx.Execute(strSQL)

        strSQL = "DELETE FROM SIS_PERFIL_FOLHA WHERE CodPerfil='" & Aspas(UCase(pCodPerfil)) & "'"
        mCnx.Execute(strSQL)

        ' Zero is set only after all ten DELETE statements have run without error.
        mRetorno = 0
        Exit Sub
Erro_Renamed:
        Ret = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
        mRetorno = 2
    End Sub

    ''' <summary>
    ''' Returns text ready to sit between single quotes in SQL: Nothing or DBNull gives an empty
    ''' string, otherwise each quote is doubled, so O'Hara becomes O''Hara. Callers add the
    ''' surrounding quotes themselves.
    ''' </summary>
    Private Function Aspas(ByVal pValor As Object) As String
        If pValor Is Nothing OrElse IsDBNull(pValor) Then Return ""
        Return Replace(CStr(pValor), "'", "''")
    End Function

    Private Sub Class_Initialize_VB6()
    End Sub
    Private Sub Class_Terminate_VB6()
        ' Errors are ignored so that clearing the references can never raise during disposal; the
        ' connection itself is not closed here, only released.
        On Error Resume Next
        mDset = Nothing
        mCnx = Nothing
    End Sub
    ''' <summary>
    ''' Construction runs the empty initialiser, so a new instance has no connection and a database
    ''' type of -1 until the properties are set.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' SuppressFinalize follows the call to Dispose(True), so the finalizer is skipped once cleanup
    ''' has already run.
    ''' </summary>
    Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' The disposing flag is not consulted; both paths run the same cleanup of mDset and mCnx.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
