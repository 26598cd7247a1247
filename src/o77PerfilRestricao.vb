' Reads and writes rows of the SIS_PERFIL_RESTRICAO table through an ADODB connection, one row at
' a time through the class properties. The caller sets BDConexao, BDClasse and the key properties.
' It then calls MontaSet and LeProximo to walk rows into the properties, or BuscaChave before
' Salva to insert or update, or Exclui to delete. Each statement is written with $[ ] and %
' markers and passed through oSQL.CR_Traduz, and the CR_SQLGerado text is what runs. Retorno holds
' the outcome of MontaSet, LeProximo, Salva and Exclui: 0 for success, 1 for no row or end of set,
' 2 for an error.
Option Explicit On
Option Strict On

Imports ADODB

Friend Class o77PerfilRestricao
	Implements IDisposable

	Private Const ctObj As String = "o77PerfilRestricao"

	''' <summary>
	''' mChaveExiste and mBuscaChave are written only by the constructor and BuscaChave and are read
	''' by Salva, so they always describe the most recent BuscaChave call.
	''' </summary>
	Private mChaveExiste As Boolean
	Private mBuscaChave As Boolean
	Private mCnx As Connection
	Private mDset As Recordset
	Private mRetorno As Short
	''' <summary>
	''' When True, MontaSet loads every row of the profile ordered by day and start time; when
	''' False, it loads only the rows for DiaSemana.
	''' </summary>
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	''' <summary>
	''' Starts at -1 from the constructor, meaning BDClasse has not been set; MontaSet and
	''' BuscaChave refuse to run while it is still -1.
	''' </summary>
	Private mTipoBanco As Short
'local variable(s) to hold property value(s)
	Private mCodPerfil As String
	Private mDiaSemana As Short
	Private mInicioRestricao As String
	Private mFimRestricao As String
	
	Public Property CodPerfil As String
		Get
			CodPerfil = mCodPerfil
			
		End Get
		Set (Value As String)
			mCodPerfil = Value
			
		End Set
	End Property
	
	Public Property DiaSemana As Short
		Get
			DiaSemana = mDiaSemana
			
		End Get
		Set (Value As Short)
			mDiaSemana = Value
			
		End Set
	End Property
	
	Public Property InicioRestricao As String
		Get
			InicioRestricao = mInicioRestricao
			
		End Get
		Set (Value As String)
			mInicioRestricao = Value
			
		End Set
	End Property
	
	Public Property FimRestricao As String
		Get
			FimRestricao = mFimRestricao
			
		End Get
		Set (Value As String)
			mFimRestricao = Value
			
		End Set
	End Property
	
	Public Property BDConexao As Connection
		Get
			BDConexao = mCnx
			
		End Get
		Set (Value As Connection)
			mCnx = New Connection
			mCnx = Value
			' Assigning a connection switches MontaSet to the whole-profile query, so TotalSet =
			' False must be set after BDConexao to get a single day.
			mTotalSet = True
			
		End Set
	End Property
	
	Public ReadOnly Property Retorno As Short
		Get
			Retorno = mRetorno
			
		End Get
	End Property
	
	Public WriteOnly Property TotalSet As Boolean
		Set (Value As Boolean)
			mTotalSet = Value
			
		End Set
	End Property
	
	Public WriteOnly Property BDClasse As Short
		Set (Value As Short)
			mTipoBanco = Value
			
		End Set
	End Property
	
	Public WriteOnly Property OrdemSet As Short
		Set (Value As Short)
			mOrdemSet = Value
			
		End Set
	End Property
	
	
	Public Sub MontaSet()
		On Error GoTo xERR
		Dim mSQL As String = ""
		
		If mCnx Is Nothing Then
			Call oERR.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		If mTipoBanco = -1 Then
			Call oERR.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		mDset = Nothing
		mDset = New Recordset
		
		mSQL = "SELECT * FROM SIS_PERFIL_RESTRICAO"
		mSQL = mSQL & " WHERE "
		mSQL = mSQL & " CodPerfil =$[" & mCodPerfil & "]"
		
		' For example, with CodPerfil "ADM", DiaSemana 2 and mTotalSet False, the text becomes
		' "... WHERE  CodPerfil =$[ADM] AND DiaSemana = %2" before translation.
		If mTotalSet = False Then
			mSQL = mSQL & " AND DiaSemana = %" & CStr(mDiaSemana)
		Else
			mSQL = mSQL & " ORDER BY DiaSemana, InicioRestricao ASC"
		End If
		
		' CR_Traduz turns the marked text into a statement for the current database; if it fails,
		' its message and the generated text are shown and nothing is executed.
		With oSQL
			If .CR_Traduz(mSQL, False) = True Then
				mDset = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call oERR.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet")
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		' An empty result leaves the properties unchanged and gives Retorno 1; otherwise the first
		' row is copied into them.
		If mDset.EOF = True Then
			mRetorno = 1
			Exit Sub
		End If
		
		Call sMoveDados()
		
		Exit Sub
xERR: 
		Call oERR.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet")
		mRetorno = 2
		
	End Sub
	
	Public Function BuscaChave() As Boolean
		On Error GoTo xERR
		Dim mSQL As String = ""
		' A local recordset, so a result set that MontaSet already loaded in mDset is not disturbed.
		Dim rsChave As Recordset
		
		mBuscaChave = False
		BuscaChave = False
		
		If mCnx Is Nothing Then
			Call oERR.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		If mTipoBanco = -1 Then
			Call oERR.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		mSQL = "SELECT * FROM SIS_PERFIL_RESTRICAO"
		mSQL = mSQL & " WHERE "
		mSQL = mSQL & " CodPerfil =$[" & mCodPerfil & "]"
		mSQL = mSQL & " AND DiaSemana = %" & CStr(mDiaSemana)
		' The key checked here has three columns, one more than Exclui uses.
		mSQL = mSQL & " AND InicioRestricao =$[" & mInicioRestricao & "]"
		
		
		With oSQL
			If .CR_Traduz(mSQL, False) = True Then
				rsChave = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call oERR.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaChave")
				GoTo saia
			End If
		End With
		
		If rsChave.EOF = True Then
			mChaveExiste = False
			BuscaChave = False
		Else
			mChaveExiste = True
			BuscaChave = True
		End If
		
		' Reached only when the query actually ran; the translation-failure path jumps past it, so
		' Salva will then refuse to write.
		mBuscaChave = True
saia: 
		If Not rsChave Is Nothing Then
			If rsChave.State = ObjectStateEnum.adStateOpen Then rsChave.Close()
		End If
		rsChave = Nothing
		
		Exit Function
xERR: 
		Call oERR.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave")
		mBuscaChave = False
		BuscaChave = False
		' Resuming at saia makes the cleanup that closes the local recordset run even after an
		' error.
		Resume saia
		
	End Function
	
	Public Sub Salva(ByVal pModo As Short)
		On Error GoTo xERR
		Dim mSQL As String = ""
		Dim mModo As Short
		
		If mBuscaChave = False Then
			Call oERR.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		' A pModo of 1 means insert and needs the key to be absent; any other value means update
		' and needs the key to be present. For example, if BuscaChave found the row and pModo is
		' 0, mModo becomes 0 and the UPDATE is built; with pModo 1 the call stops with Retorno 2.
		If mChaveExiste = False Then
			If pModo = 1 Then
				mModo = 1
			Else
				Call oERR.CR_ExibeErros(45, "", 16, "Método: Salva")
				mRetorno = 2
				Exit Sub
			End If
		Else
			If pModo = 1 Then
				Call oERR.CR_ExibeErros(15, "", 16, "Método: Salva")
				mRetorno = 2
				Exit Sub
			Else
				mModo = 0
			End If
		End If
		
grava: 
		If mModo = 1 Then
			mSQL = "INSERT INTO SIS_PERFIL_RESTRICAO("
			mSQL = mSQL & "CodPerfil,"
			mSQL = mSQL & "DiaSemana,"
			mSQL = mSQL & "InicioRestricao,"
			mSQL = mSQL & "FimRestricao)"
			mSQL = mSQL & " VALUES ("
			mSQL = mSQL & "$[" & mCodPerfil & "],"
			mSQL = mSQL & "%" & CStr(mDiaSemana) & ","
			mSQL = mSQL & "$[" & mInicioRestricao & "],"
			mSQL = mSQL & "$[" & mFimRestricao & "])"
		Else
			' The WHERE clause matches the same InicioRestricao value that SET writes, so in
			' effect only FimRestricao changes.
			mSQL = "UPDATE SIS_PERFIL_RESTRICAO SET "
			mSQL = mSQL & "InicioRestricao =$[" & mInicioRestricao & "],"
			mSQL = mSQL & "FimRestricao =$[" & mFimRestricao & "]"
			mSQL = mSQL & " WHERE "
			mSQL = mSQL & " CodPerfil =$[" & mCodPerfil & "]"
			mSQL = mSQL & " AND DiaSemana = %" & CStr(mDiaSemana)
			mSQL = mSQL & " AND InicioRestricao =$[" & mInicioRestricao & "]"
		End If
		
		With oSQL
			If .CR_Traduz(mSQL, False) = True Then
				mCnx.Execute(.CR_SQLGerado, , -1)
			Else
				Call oERR.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva")
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		mRetorno = 0
		
saia: 
		Exit Sub
xERR: 
		' If the error display returns 4, the statement is rebuilt and executed again from grava;
		' any other answer ends the call with Retorno 2.
		If oERR.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva") = 4 Then
			Resume grava
		End If
		mRetorno = 2
		Resume saia
		
	End Sub
	
	Private Sub sMoveDados()
		On Error GoTo xERR
		
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		If mDset.EOF = True Then
			mRetorno = 1
			Exit Sub
		End If
		
		' Null columns become empty strings, or 0 for DiaSemana, so the properties never hold
		' DBNull. The key properties are overwritten as well, so a later BuscaChave, Salva or
		' Exclui works on the loaded row's key.
		If IsDBNull(mDset.Fields.Item("CodPerfil").Value) = True Then
			mCodPerfil = ""
		Else
			mCodPerfil = CStr(mDset.Fields.Item("CodPerfil").Value)
		End If
		If IsDBNull(mDset.Fields.Item("DiaSemana").Value) = True Then
			mDiaSemana = 0
		Else
			mDiaSemana = CShort(mDset.Fields.Item("DiaSemana").Value)
		End If
		If IsDBNull(mDset.Fields.Item("InicioRestricao").Value) = True Then
			mInicioRestricao = ""
		Else
			mInicioRestricao = CStr(mDset.Fields.Item("InicioRestricao").Value)
		End If
		If IsDBNull(mDset.Fields.Item("FimRestricao").Value) = True Then
			mFimRestricao = ""
		Else
			mFimRestricao = CStr(mDset.Fields.Item("FimRestricao").Value)
		End If
		
		mRetorno = 0
		Exit Sub
xERR: 
		Call oERR.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados")
		mRetorno = 2
	End Sub
	
	Public Sub Exclui()
		On Error GoTo xERR
		' Deletes every restriction of the profile for DiaSemana, whatever its InicioRestricao.
		Dim mSQL As String = "DELETE FROM SIS_PERFIL_RESTRICAO"
		mSQL = mSQL & " WHERE "
		mSQL = mSQL & " CodPerfil =$[" & mCodPerfil & "]"
		mSQL = mSQL & " AND DiaSemana = %" & CStr(mDiaSemana)
		
		With oSQL
			If .CR_Traduz(mSQL, False) = True Then
				mCnx.Execute(.CR_SQLGerado, , -1)
			Else
				Call oERR.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Exclui")
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		mRetorno = 0
		
		Exit Sub
xERR: 
		Call oERR.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui")
		mRetorno = 2
	End Sub
	
	Public Sub LeProximo()
		' Errors here are ignored rather than reported; the EOF test after MoveNext gives Retorno
		' 1 at the end of the set.
		On Error Resume Next
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		mDset.MoveNext()
		If mDset.EOF = True Then
			mRetorno = 1
			Exit Sub
		End If
		Call sMoveDados()
	End Sub
	
	Private Sub Class_Initialize_VB6()
		
	End Sub
	
	''' <summary>
	''' This only drops the references; neither the recordset nor the connection is closed here.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		mDset = Nothing
		mCnx = Nothing
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		mChaveExiste = False
		mBuscaChave = False
		mCnx = Nothing
		mDset = Nothing
		mTipoBanco = -1
		mCodPerfil = ""
		mInicioRestricao = ""
		mFimRestricao = ""
		Class_Initialize_VB6()
	End Sub
	
	Public Overloads Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	
	''' <summary>
	''' Both Dispose paths end in Class_Terminate_VB6, and the disposing flag is not consulted.
	''' </summary>
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
