' Reads, checks and writes rows of table SIS_PERFIL_INDICE, keyed by Codigo, with a description of
' up to 2500 characters stored across ten 250-character columns. A caller sets BDConexao and
' BDClasse, then Codigo. MontaSet loads a row into Codigo and Descricao through sMoveDados.
' BuscaChave must run before Salva, because Salva relies on the flags it leaves behind to choose
' between INSERT and UPDATE. Each SQL text goes through CR77Lib.oSQL.CR_Traduz, and only the
' resulting CR_SQLGerado is executed. Retorno reports 0 for success, 1 for no row found and 2 for
' an error.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB
Friend Class o77PerfilIndice
	Implements System.IDisposable
	'
	'Dependencias: CRCfgMgr80.dll e CRSql80.dll
	'Finalidade: classe de gerenciamento de dados da tabela SIS_PERFIL_INDICE
	'Arquivo: o77PerfilIndice.cls
	'Versao: 8.00
	'
	
	'------------------------------------------------
	'constante com o nome do objeto
	'------------------------------------------------
    Private Const ctObj As String = "o77PerfilIndice"

    'Propriedades locais que guardam os dados correspondentes
	'as propriedades do objeto
	Private mChaveExiste As Boolean
	''' <summary>
	''' True only after a BuscaChave call whose query actually ran. Salva refuses to work while this
	''' is False.
	''' </summary>
	Private mBuscaChave As Boolean
	Private mCnx As ADODB.Connection
	Private mDset As ADODB.Recordset
	''' <summary>
	''' Result code of the last MontaSet, sMoveDados or Salva: 0 ok, 1 no row, 2 error. BuscaChave
	''' reports through its return value and does not change this.
	''' </summary>
	Private mRetorno As Short
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	''' <summary>
	''' Stays -1 from the constructor until BDClasse is assigned, and MontaSet and BuscaChave stop
	''' with error 1020 while it is -1.
	''' </summary>
	Private mTipoBanco As Short
	Private mCodigo As Integer
	''' <summary>
	''' Holds the full description that Salva splits into ten slices and sMoveDados joins back
	''' together.
	''' </summary>
	Private mDescricao As String
	
	Public Property Codigo() As Integer
		Get
			Codigo = mCodigo
		End Get
		Set(ByVal Value As Integer)
			'transfere o valor de value para a propriedade
			mCodigo = Value
		End Set
	End Property
	
	Public Property Descricao() As String
		Get
			Descricao = mDescricao
		End Get
		Set(ByVal Value As String)
			'transfere o valor de value para a propriedade
			mDescricao = Value
		End Set
	End Property
	
	''' <summary>
	''' The getter returns the stored reference. The setter keeps the caller's connection object
	''' itself, replacing the new one created just before it.
	''' </summary>
	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mCnx
		End Get
		Set(ByVal value As ADODB.Connection)
			'Seta a con no componente
			mCnx = New ADODB.Connection
            mCnx = value
            mTotalSet = True
        End Set
	End Property
	
	Public ReadOnly Property Retorno() As Short
		Get
			'get do retorno
			Retorno = mRetorno
		End Get
	End Property
	
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal value As Boolean)
			
			mTotalSet = value
			
		End Set
	End Property
	
	''' <summary>
	''' Must be set to something other than -1 before any query method runs.
	''' </summary>
	Public WriteOnly Property BDClasse() As Short
		Set(ByVal value As Short)
			mTipoBanco = value
		End Set
	End Property
	
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal value As Short)
			
			mOrdemSet = value
			
		End Set
	End Property
	
	''' <summary>
	''' Loads the row whose key is the current Codigo. If no row matches, Retorno becomes 1 and
	''' Codigo and Descricao keep their current values.
	''' </summary>
	Public Sub MontaSet()
		Dim sSQL As String
		
		On Error GoTo MontaSet_Error
		
		sSQL = ""
		If mCnx Is Nothing Then
			Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		If mTipoBanco = -1 Then
			Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		' Replaces any recordset from an earlier call, so sMoveDados always reads the result of
		' this query.
		mDset = Nothing
		mDset = New ADODB.Recordset
		
		sSQL = "SELECT * FROM SIS_PERFIL_INDICE"
		
		sSQL = sSQL & " WHERE "
		
		sSQL = sSQL & " pflIndCodigo =%" & CStr(mCodigo)
		
		' The "%" and "$[...]" markers are left for CR_Traduz to resolve. A failed translation is
		' reported with code 1019 together with the generated text.
		If CR77Lib.oSQL.CR_Traduz(sSQL, False) Then
			mDset = mCnx.Execute(CR77Lib.oSQL.CR_SQLGerado, , 0)
		Else
			Call CR77Lib.oErr.CR_ExibeErros(1019, CR77Lib.oSQL.CR_MsgErro & vbNewLine & CR77Lib.oSQL.CR_SQLGerado, 16, "Método: MontaSet", 0)
			mRetorno = 2
			Exit Sub
		End If
		' This EOF check is repeated in sMoveDados, which also guards callers that reach it
		' another way.
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		sMoveDados()
		
		Exit Sub
		
MontaSet_Error: 
		
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
		mRetorno = 2
		
	End Sub
    ''' <summary>
    ''' Only tests whether a row exists for Codigo and stores the answer in mChaveExiste for Salva.
    ''' It returns False both for "not found" and for any failure, so mBuscaChave tells the two
    ''' apart.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        '------------------------------------------------
        'Busca chave na tabela
        'Parametros: Nenhum
        'Retornos:
        'True
        'False
        'Observacao:
        '------------------------------------------------
        Dim sSQL As String
        Dim rds As ADODB.Recordset
        On Error GoTo BuscaChave_Error

		sSQL = ""
		
		mBuscaChave = False
		
		BuscaChave = False
		
		If mCnx Is Nothing Then
			Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		If mTipoBanco = -1 Then
			Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		sSQL = "SELECT * FROM SIS_PERFIL_INDICE"
		
		sSQL = sSQL & " WHERE "
		
		sSQL = sSQL & " pflIndCodigo =%" & CStr(mCodigo)
		
		If CR77Lib.oSQL.CR_Traduz(sSQL, False) Then
			rds = mCnx.Execute(CR77Lib.oSQL.CR_SQLGerado, , 0)
		Else
			Call CR77Lib.oErr.CR_ExibeErros(1019, CR77Lib.oSQL.CR_MsgErro & vbNewLine & CR77Lib.oSQL.CR_SQLGerado, 16, "Método: BuscaChave", 0)
            GoTo BuscaChave_Exit
		End If
		
		If rds.EOF Then
			mChaveExiste = False
			BuscaChave = False
		Else
			mChaveExiste = True
			BuscaChave = True
		End If
		
        ' Reached only when the query ran, whether or not a row was found.
        mBuscaChave = True
BuscaChave_Exit:
        ' Shared exit for success, translation failure and the error handler. rds may still be
        ' Nothing if the failure came before Execute.
        If Not rds Is Nothing Then rds.Close()
        rds = Nothing
        Exit Function

BuscaChave_Error:

        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
		mBuscaChave = False
		BuscaChave = False
		Resume BuscaChave_Exit
		
    End Function
	
	''' <summary>
	''' pModo 1 inserts, and it needs the key to be absent, otherwise error 15. Any other value
	''' updates, and it needs the key to exist, otherwise error 45. mChaveExiste is not changed
	''' here, so it keeps reflecting the last BuscaChave.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		'------------------------------------------------
		'salva os dados no banco
		'Parametros:
		'pmodo: 1=inclui
		'Retornos:
		'RetOK
		'RetNAOK
		'Observacao:
		'------------------------------------------------
		Dim sSQL As String
		
		Dim lModo As Short
		
		Dim lRetorno As Short
		On Error GoTo Salva_Error
		
		If Not mBuscaChave Then
			lRetorno = CR77Lib.oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
            mRetorno = 2
            Exit Sub
			
		End If
		
		'Verificar a existencia do registro
		If mChaveExiste = False Then
			If pModo = 1 Then
				lModo = 1
			Else
				lRetorno = CR77Lib.oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                lRetorno = CR77Lib.oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            Else
                lModo = 0
            End If
		End If
		
Salva_Monta:
		' Salva_Monta sits above this line so that a retry from the error handler rebuilds the
		' statement from the current field values.
		If lModo = 1 Then
			sSQL = "INSERT INTO SIS_PERFIL_INDICE("
			sSQL = sSQL & "pflIndCodigo,"
			sSQL = sSQL & " pflIndDescricao1,"
			sSQL = sSQL & " pflIndDescricao2,"
			sSQL = sSQL & " pflIndDescricao3,"
			sSQL = sSQL & " pflIndDescricao4,"
			sSQL = sSQL & " pflIndDescricao5,"
			sSQL = sSQL & " pflIndDescricao6,"
			sSQL = sSQL & " pflIndDescricao7,"
			sSQL = sSQL & " pflIndDescricao8,"
			sSQL = sSQL & " pflIndDescricao9,"
			sSQL = sSQL & " pflIndDescricao10"
			sSQL = sSQL & ")"
			sSQL = sSQL & " VALUES ("
			sSQL = sSQL & "%" & CStr(mCodigo) & ","
			' Each column gets a 250-character slice. For example, a 600-character description
			' gives columns 1 to 3 lengths of 250, 250 and 100, and columns 4 to 10 get empty
			' strings, because Mid returns "" past the end. Text after character 2500 is not
			' stored.
			sSQL = sSQL & "$[" & VB.Mid(mDescricao, 1, 250) & "], "
			sSQL = sSQL & "$[" & VB.Mid(mDescricao, 251, 250) & "], "
			sSQL = sSQL & "$[" & VB.Mid(mDescricao, 501, 250) & "], "
			sSQL = sSQL & "$[" & VB.Mid(mDescricao, 751, 250) & "], "
			sSQL = sSQL & "$[" & VB.Mid(mDescricao, 1001, 250) & "], "
			sSQL = sSQL & "$[" & VB.Mid(mDescricao, 1251, 250) & "], "
			sSQL = sSQL & "$[" & VB.Mid(mDescricao, 1501, 250) & "], "
			sSQL = sSQL & "$[" & VB.Mid(mDescricao, 1751, 250) & "], "
			sSQL = sSQL & "$[" & VB.Mid(mDescricao, 2001, 250) & "], "
			sSQL = sSQL & "$[" & VB.Mid(mDescricao, 2251, 250) & "])"
		Else
			sSQL = "UPDATE SIS_PERFIL_INDICE SET "
			sSQL = sSQL & " pflIndDescricao1 = $[" & VB.Mid(mDescricao, 1, 250) & "],"
			sSQL = sSQL & " pflIndDescricao2 = $[" & VB.Mid(mDescricao, 251, 250) & "],"
			sSQL = sSQL & " pflIndDescricao3 = $[" & VB.Mid(mDescricao, 501, 250) & "],"
			sSQL = sSQL & " pflIndDescricao4 = $[" & VB.Mid(mDescricao, 751, 250) & "],"
			sSQL = sSQL & " pflIndDescricao5 = $[" & VB.Mid(mDescricao, 1001, 250) & "],"
			sSQL = sSQL & " pflIndDescricao6 = $[" & VB.Mid(mDescricao, 1251, 250) & "],"
			sSQL = sSQL & " pflIndDescricao7 = $[" & VB.Mid(mDescricao, 1501, 250) & "],"
			sSQL = sSQL & " pflIndDescricao8 = $[" & VB.Mid(mDescricao, 1751, 250) & "],"
			sSQL = sSQL & " pflIndDescricao9 = $[" & VB.Mid(mDescricao, 2001, 250) & "],"
			sSQL = sSQL & " pflIndDescricao10 = $[" & VB.Mid(mDescricao, 2251, 250) & "]"
			sSQL = sSQL & " WHERE "
			sSQL = sSQL & " pflIndCodigo =%" & CStr(mCodigo)
		End If
		
		' Success is taken as the statement running without raising an error. The number of
		' affected rows is not checked.
		If CR77Lib.oSQL.CR_Traduz(sSQL, False) Then
			Call mCnx.Execute(CR77Lib.oSQL.CR_SQLGerado)
		Else
			lRetorno = CR77Lib.oErr.CR_ExibeErros(1019, CR77Lib.oSQL.CR_MsgErro & vbNewLine & CR77Lib.oSQL.CR_SQLGerado, 16, "Método: Salva", 0)
			mRetorno = 2
			Exit Sub
		End If
		mRetorno = 0
		
Salva_Error_Exit: 
		Exit Sub
		
Salva_Error: 
		
		lRetorno = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
		' When the error display returns 4, execution jumps back to Salva_Monta to build and
		' execute the statement again. Any other answer ends with Retorno 2.
		If lRetorno = 4 Then
			Resume Salva_Monta
		End If
		mRetorno = 2
		Resume Salva_Error_Exit
		Resume 
	End Sub
	
	''' <summary>
	''' Copies the current recordset row into the fields. It is the inverse of the split in Salva:
	''' the ten description columns are concatenated in order 1 to 10.
	''' </summary>
	Private Sub sMoveDados()
		
		On Error GoTo MoveDados_Error
		
		'recebe os dados do dataset nas variaveis
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		
		' A null key becomes 0 rather than raising a conversion error.
		If IsDBNull(mDset.Fields("pflIndCodigo").Value) Then
			mCodigo = 0
		Else
			mCodigo = mDset.Fields("pflIndCodigo").Value
		End If
		
		' The leading "" forces string concatenation from the first column onward.
		mDescricao = "" & mDset.Fields("pflIndDescricao1").Value & mDset.Fields("pflIndDescricao2").Value & mDset.Fields("pflIndDescricao3").Value & mDset.Fields("pflIndDescricao4").Value
		mDescricao = mDescricao & mDset.Fields("pflIndDescricao5").Value & mDset.Fields("pflIndDescricao6").Value & mDset.Fields("pflIndDescricao7").Value & mDset.Fields("pflIndDescricao8").Value
		mDescricao = mDescricao & mDset.Fields("pflIndDescricao9").Value & mDset.Fields("pflIndDescricao10").Value
		
		mRetorno = 0
		Exit Sub
		
MoveDados_Error: 
		
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mRetorno = 2
	End Sub
	
	
	Private Sub Class_Initialize_VB6()
	End Sub
	''' <summary>
	''' Releases only the references to the recordset and the connection. It does not call Close on
	''' either.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		
		On Error Resume Next
		
		'finaliza o dset
		mDset = Nothing
		
		'finaliza a conexao
		mCnx = Nothing
		
	End Sub
    Public Sub New()
        MyBase.New()
        'inicializa as variaveis locais
        mChaveExiste = False
        'inicializar a variavel de busca chave
        mBuscaChave = False
        'inicializar a con local
        mCnx = Nothing
        mDset = Nothing
        ' -1 marks the database class as not yet set. The query methods test for exactly this
        ' value.
        mTipoBanco = -1
        mDescricao = ""
        Class_Initialize_VB6()
    End Sub
    Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        System.GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' Both the public Dispose and this overload end in the same cleanup, whatever the value of
    ''' disposing.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
