' Stand-in for ADO (ADODB, a COM library that Linux does not have). It holds only the members that
' the program and the maker's libraries call, and hands the work to Npgsql against PostgreSQL.
' Results are read whole when a statement runs, since the callers write on the same connection
' while they walk a result. Field names match without regard to case; NULL comes back as DBNull.
'
' Connection string (keys without regard to case; ";"-separated):
'   Provider=PostgreSQL;Data Source=<server>[:<port>];Initial Catalog=<database>;User ID=<user>;Password=<password>
' "Server"/"Host", "Port", "Database", "UID"/"Username" and "PWD" are taken as well. Any other
' provider (Access, Oracle, SQL Server, SAP HANA, ODBC data source names) has no server here and
' raises an error that says so.
Option Strict On

Imports System.Collections.Generic
Imports Npgsql
Imports NpgsqlTypes

Namespace ADODB

    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    Public Enum CommandTypeEnum
        adCmdUnspecified = -1
        adCmdText = 1
    End Enum

    Public Enum DataTypeEnum
        adSmallInt = 2
        adInteger = 3
        adDouble = 5
        adDBTimeStamp = 135
        adVarChar = 200
    End Enum

    Public Enum ParameterDirectionEnum
        adParamInput = 1
    End Enum

    ''' <summary>Raises ADO-like errors: Err.Number is the number, Err.Description the text.</summary>
    Friend Module AdoErrors
        Public Const adErrItemNotFound As Integer = 3265
        Public Const adErrNoCurrentRecord As Integer = 3021
        Public Const adErrObjectClosed As Integer = 3704
        Public Const adErrProviderNotFound As Integer = 3706
        Public Const adErrProvider As Integer = -2147467259

        Public Sub Raise(number As Integer, source As String, description As String)
            Microsoft.VisualBasic.Err.Raise(number, source, description)
        End Sub
    End Module

    Public Class Connection
        Private mCnx As NpgsqlConnection

        Public Property ConnectionString As String = ""

        Public ReadOnly Property State As Integer
            Get
                If mCnx Is Nothing Then Return ObjectStateEnum.adStateClosed
                Return If(mCnx.State = System.Data.ConnectionState.Open, ObjectStateEnum.adStateOpen, ObjectStateEnum.adStateClosed)
            End Get
        End Property

        Public ReadOnly Property DefaultDatabase As String
            Get
                If mCnx Is Nothing Then Return ""
                Return mCnx.Database
            End Get
        End Property

        ''' <summary>
        ''' Opening a connection that is already open closes it and opens it again here, where ADO
        ''' raises an error instead.
        ''' </summary>
        Public Sub Open(Optional connectionString As String = Nothing)
            If Not String.IsNullOrEmpty(connectionString) Then Me.ConnectionString = connectionString
            Dim npgsqlString As String = ToNpgsql(Me.ConnectionString)
            Try
                Close()
                mCnx = New NpgsqlConnection(npgsqlString)
                mCnx.Open()
            Catch ex As Exception
                mCnx = Nothing
                Raise(adErrProvider, "ADODB.Connection", ex.Message)
            End Try
        End Sub

        ''' <summary>
        ''' Closing a connection that is not open does nothing here, where ADO raises error 3704.
        ''' </summary>
        Public Sub Close()
            If mCnx IsNot Nothing Then
                mCnx.Dispose()
                mCnx = Nothing
            End If
        End Sub

        ''' <summary>
        ''' The options argument is ignored, so every text runs as a plain SQL statement whatever
        ''' command type the caller names.
        ''' </summary>
        Public Function Execute(commandText As String, Optional ByRef recordsAffected As Object = Nothing, Optional options As Integer = CommandTypeEnum.adCmdUnspecified) As Recordset
            Return Run(commandText, New List(Of Parameter), recordsAffected)
        End Function

        Friend Function Run(commandText As String, parameters As List(Of Parameter), ByRef recordsAffected As Object) As Recordset
            If State <> ObjectStateEnum.adStateOpen Then
                Raise(adErrObjectClosed, "ADODB.Connection", "Operation is not allowed when the object is closed.")
            End If
            Dim result As New RecordsetClass
            Try
                Using cmd As New NpgsqlCommand(RewriteMarkers(commandText), mCnx)
                    For Each p As Parameter In parameters
                        cmd.Parameters.Add(p.ToNpgsql())
                    Next
                    Using reader As NpgsqlDataReader = cmd.ExecuteReader()
                        result.Load(reader)
                        recordsAffected = reader.RecordsAffected
                    End Using
                End Using
            Catch ex As PostgresException
                Raise(adErrProvider, "ADODB.Connection", ex.Message)
            Catch ex As NpgsqlException
                Raise(adErrProvider, "ADODB.Connection", ex.Message)
            End Try
            Return result
        End Function

        ''' <summary>Rewrites the positional "?" markers outside quoted text as $1, $2, ...</summary>
        Private Shared Function RewriteMarkers(sql As String) As String
            If sql.IndexOf("?"c) < 0 Then Return sql
            Dim sb As New System.Text.StringBuilder
            Dim inQuote As Boolean = False
            Dim n As Integer = 0
            For Each c As Char In sql
                If c = "'"c Then inQuote = Not inQuote
                If c = "?"c AndAlso Not inQuote Then
                    n += 1
                    sb.Append("$"c).Append(n)
                Else
                    sb.Append(c)
                End If
            Next
            Return sb.ToString()
        End Function

        Private Shared Function ToNpgsql(adoString As String) As String
            Dim keys As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each part As String In (If(adoString, "")).Split(";"c)
                Dim eq As Integer = part.IndexOf("="c)
                If eq > 0 Then keys(part.Substring(0, eq).Trim()) = part.Substring(eq + 1).Trim()
            Next
            Dim provider As String = Pick(keys, "Provider")
            If provider.IndexOf("postgres", StringComparison.OrdinalIgnoreCase) < 0 Then
                Dim what As String = If(provider <> "", "provider " & provider, If(Pick(keys, "DSN") <> "", "ODBC data source " & Pick(keys, "DSN"), "this connection"))
                Raise(adErrProviderNotFound, "ADODB.Connection", "No database server for " & what & " here: only PostgreSQL connections can be opened.")
            End If
            Dim server As String = Pick(keys, "Data Source", "Server", "Host")
            Dim port As String = Pick(keys, "Port")
            Dim sep As Integer = server.LastIndexOfAny(New Char() {":"c, ","c})
            If sep > 0 Then
                port = server.Substring(sep + 1)
                server = server.Substring(0, sep)
            End If
            Dim b As New NpgsqlConnectionStringBuilder With {
                .Host = If(server = "", "127.0.0.1", server),
                .Database = Pick(keys, "Initial Catalog", "Database", "Location"),
                .Username = Pick(keys, "User ID", "UID", "Username"),
                .Password = Pick(keys, "Password", "PWD"),
                .Pooling = False
            }
            If port <> "" Then b.Port = CInt(port)
            Return b.ConnectionString
        End Function

        Private Shared Function Pick(keys As Dictionary(Of String, String), ParamArray names As String()) As String
            For Each name As String In names
                Dim v As String = Nothing
                If keys.TryGetValue(name, v) AndAlso v <> "" Then Return v
            Next
            Return ""
        End Function
    End Class

    Public Class Recordset
        Private ReadOnly mNames As New List(Of String)
        Private ReadOnly mRows As New List(Of Object())
        Private mPos As Integer
        Private mFields As Fields
        Private mOpen As Boolean

        Friend Sub Load(reader As NpgsqlDataReader)
            Do
                If reader.FieldCount > 0 AndAlso mNames.Count = 0 Then
                    For i As Integer = 0 To reader.FieldCount - 1
                        mNames.Add(reader.GetName(i))
                    Next
                End If
                While reader.Read()
                    Dim row(reader.FieldCount - 1) As Object
                    For i As Integer = 0 To reader.FieldCount - 1
                        row(i) = Normalize(reader.GetValue(i))
                    Next
                    mRows.Add(row)
                End While
            Loop While reader.NextResult()
            mFields = New Fields(Me)
            ' Every statement gives an open Recordset here, even an INSERT, UPDATE or DELETE that
            ' returns no rows, and its EOF is simply True; ADO hands back a closed Recordset for
            ' such statements.
            mOpen = True
        End Sub

        ''' <summary>Integral numbers come back as integral .NET types, since callers splice them into SQL.</summary>
        Private Shared Function Normalize(value As Object) As Object
            If TypeOf value Is Decimal Then
                Dim d As Decimal = DirectCast(value, Decimal)
                If d = Decimal.Truncate(d) AndAlso Math.Abs(d) <= Integer.MaxValue Then Return CInt(d)
            End If
            Return value
        End Function

        Public ReadOnly Property EOF As Boolean
            Get
                Return mPos >= mRows.Count
            End Get
        End Property

        Public Sub MoveNext()
            If EOF Then Raise(adErrNoCurrentRecord, "ADODB.Recordset", "Either BOF or EOF is True, or the current record has been deleted.")
            mPos += 1
        End Sub

        Public ReadOnly Property Fields As Fields
            Get
                If mFields Is Nothing Then mFields = New Fields(Me)
                Return mFields
            End Get
        End Property

        ''' <summary>
        ''' Closing twice raises nothing here, unlike ADO. Column names survive Close, and reading
        ''' Field.Value afterwards raises 3021 (no current record) rather than ADO's 3704
        ''' closed-object error.
        ''' </summary>
        Public Sub Close()
            mRows.Clear()
            mPos = 0
            mOpen = False
        End Sub

        Public ReadOnly Property State As Integer
            Get
                Return If(mOpen, ObjectStateEnum.adStateOpen, ObjectStateEnum.adStateClosed)
            End Get
        End Property

        Friend ReadOnly Property Names As List(Of String)
            Get
                Return mNames
            End Get
        End Property

        Friend Function CurrentValue(index As Integer) As Object
            If EOF Then Raise(adErrNoCurrentRecord, "ADODB.Field", "Either BOF or EOF is True, or the current record has been deleted.")
            Return mRows(mPos)(index)
        End Function
    End Class

    ''' <summary>What Connection.Execute hands back (ADO's coclass of Recordset).</summary>
    Public Class RecordsetClass
        Inherits Recordset
    End Class

    Public Class Fields
        Private ReadOnly mOwner As Recordset

        Friend Sub New(owner As Recordset)
            mOwner = owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mOwner.Names.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Object) As Field
            Get
                Dim i As Integer
                If TypeOf index Is String Then
                    i = mOwner.Names.FindIndex(Function(n) String.Equals(n, DirectCast(index, String), StringComparison.OrdinalIgnoreCase))
                Else
                    i = Convert.ToInt32(index)
                End If
                If i < 0 OrElse i >= mOwner.Names.Count Then
                    Raise(adErrItemNotFound, "ADODB.Fields", "Item cannot be found in the collection corresponding to the requested name or ordinal: " & Convert.ToString(index))
                End If
                Return New Field(mOwner, i)
            End Get
        End Property
    End Class

    Public Class Field
        Private ReadOnly mOwner As Recordset
        Private ReadOnly mIndex As Integer

        Friend Sub New(owner As Recordset, index As Integer)
            mOwner = owner
            mIndex = index
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return mOwner.Names(mIndex)
            End Get
        End Property

        Public ReadOnly Property Value As Object
            Get
                Return mOwner.CurrentValue(mIndex)
            End Get
        End Property
    End Class

    Public Class Parameter
        Public Property Name As String = ""
        Public Property Type As DataTypeEnum = DataTypeEnum.adVarChar
        Public Property Value As Object

        Friend Function ToNpgsql() As NpgsqlParameter
            Dim p As New NpgsqlParameter()
            Dim v As Object = Value
            If v Is Nothing OrElse TypeOf v Is DBNull Then
                p.Value = DBNull.Value
            End If
            Select Case Type
                Case DataTypeEnum.adSmallInt
                    p.NpgsqlDbType = NpgsqlDbType.Smallint
                    If p.Value Is Nothing Then p.Value = Convert.ToInt16(v)
                Case DataTypeEnum.adInteger
                    p.NpgsqlDbType = NpgsqlDbType.Integer
                    If p.Value Is Nothing Then p.Value = Convert.ToInt32(v)
                Case DataTypeEnum.adDouble
                    p.NpgsqlDbType = NpgsqlDbType.Double
                    If p.Value Is Nothing Then p.Value = Convert.ToDouble(v)
                Case DataTypeEnum.adDBTimeStamp
                    p.NpgsqlDbType = NpgsqlDbType.Timestamp
                    If p.Value Is Nothing Then p.Value = Convert.ToDateTime(v)
                Case Else
                    p.NpgsqlDbType = NpgsqlDbType.Varchar
                    If p.Value Is Nothing Then p.Value = Convert.ToString(v)
            End Select
            Return p
        End Function
    End Class

    Public Class Parameters
        Friend ReadOnly Items As New List(Of Parameter)

        Public Sub Append(p As Parameter)
            Items.Add(p)
        End Sub
    End Class

    Public Class Command
        Public Property ActiveConnection As Connection
        Public Property CommandText As String = ""
        Public ReadOnly Property Parameters As New Parameters

        ''' <summary>
        ''' Direction and size are dropped, so only name, type and value reach the Parameter; in ADO
        ''' a Parameter also keeps its Size and Direction.
        ''' </summary>
        Public Function CreateParameter(Optional name As String = "", Optional type As DataTypeEnum = DataTypeEnum.adVarChar, Optional direction As ParameterDirectionEnum = ParameterDirectionEnum.adParamInput, Optional size As Integer = 0, Optional value As Object = Nothing) As Parameter
            Return New Parameter With {.Name = name, .Type = type, .Value = value}
        End Function

        Public Function Execute(Optional ByRef recordsAffected As Object = Nothing) As Recordset
            If ActiveConnection Is Nothing Then
                Raise(adErrObjectClosed, "ADODB.Command", "Operation is not allowed when the object is closed.")
            End If
            Return ActiveConnection.Run(CommandText, Parameters.Items, recordsAffected)
        End Function
    End Class

End Namespace
