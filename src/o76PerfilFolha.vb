Option Explicit On

Imports ADODB

Friend Class o76PerfilFolha
	Implements System.IDisposable
	
	Private Const ctObj As String = "o76PerfilFolha" 'utilizado p/ tratamento de erro
	
	'--> Estas variaveis tem a finalidade de
	'    'controlar alguns macetes.
	Private mChaveExiste As Boolean
	Private mBuscaChave As Boolean
	'--> Variaveis locais para armazenar valores
	'    relativos ao conteudo das propriedades da classe
	Private mCnx As ADODB.Connection
	Private mDset As ADODB.Recordset
	Private mRetorno As Short 'Flag de Retorno dos metodos
	Private mTotalSet As Boolean 'controla como o Set será montado.
	Private mOrdemSet As Short
	Private mTipoBanco As Short 'indica o ID do banco de dados
	'--> Propriedades Armazenadas
	Private mCodPerfil As String
	Private mCodFolha As String
	Private mNomeFolha As String
	
	Public Sub BuscaVincFolha(ByVal pCodPerfil As String)
		On Error GoTo L_oErro
		'--> esta rotina tem a finalidade de buscar
		'    a relação entre perfis e folhas.
		Dim sSQL As String
		
		sSQL = ""
		
		'--> checa se o objeto de conexao esta ativado
		If mCnx Is Nothing Then
			Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Perfil: BuscaVincFolha", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		'--> Checa se o Tipo de banco foi atribuido
		If mTipoBanco = -1 Then
			Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Perfil: BuscaVincFolha", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		sSQL = "SELECT F.*, PF.CodPerfil "
		sSQL = sSQL & " FROM (TIPOFOLHA F LEFT JOIN SIS_PERFIL_FOLHA PF "
		sSQL = sSQL & " ON (F.tflCodFolha=PF.CodFolha NULL"
		sSQL = sSQL & "     AND PF.CodPerfil NULL=$[" & UCase(pCodPerfil) & "]))"
		sSQL = sSQL & " ORDER BY F.tflCodFolha ASC"
		
		'--> Traduz o Sql
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL, False) = True Then
				mDset = mCnx.Execute(.CR_SQLGerado)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Perfil: BuscaVincFolha", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		'--> Checa se o registro foi encontrado
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		Else
			sMoveDados()
		End If
		
		Exit Sub
		
L_oErro: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Perfil: BuscaVincFolha", 0)
		mRetorno = 2
		Exit Sub
		
	End Sub
	
	Public Sub ProcessaVincFolha(ByVal pCodPerfil As String, ByVal pCodFolha As String, ByVal pModo As Short)
		On Error GoTo L_oErro
		'--> esta rotina tem a finalidade de processar
		'    a relação entre perfis e folhas.
		Dim sSQL As String
		
		sSQL = ""
		If pModo = 0 Then
			sSQL = "DELETE FROM SIS_PERFIL_FOLHA"
			sSQL = sSQL & " WHERE CodPerfil=$[" & UCase(pCodPerfil)
			sSQL = sSQL & "] AND CodFolha=$[" & pCodFolha & "]"
			
			With CR77Lib.oSQL
				If .CR_Traduz(sSQL, False) Then 
					
					mCnx.Execute(.CR_SQLGerado)
				Else
					Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Perfil: ProcessaVincFolha", 0)
					mRetorno = 2
					Exit Sub
				End If
			End With
		Else
			sSQL = "INSERT INTO SIS_PERFIL_FOLHA "
			sSQL = sSQL & "(CodPerfil,CodFolha)"
			sSQL = sSQL & " VALUES ("
			sSQL = sSQL & "$[" & UCase(pCodPerfil)
			sSQL = sSQL & "],$[" & pCodFolha & "])"
		End If
		
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL, False) Then 
				
				mCnx.Execute(.CR_SQLGerado)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Perfil: ProcessaVincFolha", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		
		mRetorno = 0
		
		Exit Sub
		
L_oErro: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Perfil: ProcessaVincFolha", 0)
		mRetorno = 2
		
		Exit Sub
	End Sub
	
	
	Public Property CodPerfil() As String
		Get
			CodPerfil = mCodPerfil
		End Get
		Set(ByVal Value As String)
			mCodPerfil = Value
		End Set
	End Property
	
	
	Public Property CodFolha() As String
		Get
			CodFolha = mCodFolha
		End Get
		Set(ByVal Value As String)
			mCodFolha = Value
		End Set
	End Property
	
	
	Public Property NomeFolha() As String
		Get
			NomeFolha = mNomeFolha
		End Get
		Set(ByVal Value As String)
			mNomeFolha = Value
		End Set
	End Property
	
	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mCnx
		End Get
		Set(ByVal Value As ADODB.Connection)
			mCnx = New ADODB.Connection()
			mCnx = Value
			mTotalSet = True
		End Set
	End Property
	
	
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mRetorno
		End Get
	End Property
	
	
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mTotalSet = Value
		End Set
	End Property
	
	Public WriteOnly Property BDClasse() As Short
		Set(ByVal value As Short)
			mTipoBanco = value
		End Set
	End Property
	
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			mOrdemSet = Value
		End Set
	End Property
	
	
	Public Sub MontaSet()
		On Error GoTo L_oErro
		'--> esta rotina tem a finalidade de montar
		'    dataset para a classe.
		
		Dim sSQL As String
		
		sSQL = ""
		
		'--> checa se o objeto de conexao esta ativado
		If mCnx Is Nothing Then
			Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		'--> Checa se o Tipo de banco foi atribuido
		If mTipoBanco = -1 Then
			Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		'--> se existir algum dset aberto, destruir
		mDset = Nothing
		
		'--> criar dataset
		mDset = New ADODB.Recordset
		
		sSQL = "SELECT PF.CodPerfil, F.* FROM SIS_PERFIL_FOLHA PF"
		sSQL = sSQL & " INNER JOIN TIPOFOLHA F ON (F.tflCodFolha=PF.CodFolha)"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " CodPerfil =$[" & mCodPerfil & "]"
		sSQL = sSQL & " AND CodFolha =$[" & mCodFolha & "]"
		
		'--> Traduz o Sql
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL, False) = True Then
				mDset = mCnx.Execute(.CR_SQLGerado)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: MontaSet", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		'--> Checa se o registro foi encontrado
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		Else
			sMoveDados()
		End If
		
		Exit Sub
		
L_oErro: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
		mRetorno = 2
		Exit Sub
		
	End Sub
	
	
	Public Function BuscaChave() As Boolean
		On Error GoTo L_oErro
		
		'--> Esta rotina tem por finalidade verificar se a chave primária,
		'    formada pelo(s) campo(s),
		'
		'--> CodPerfil
		'    CodFolha
		'
		'    já existe.
		
		Dim sSQL As String
		Dim voDSET As ADODB.Recordset
		sSQL = ""
		mBuscaChave = False
		BuscaChave = False
		
		'--> checa se o objeto de conexao esta ativado
		If mCnx Is Nothing Then
			Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		'--> Checa se o Tipo de banco foi atribuido
		If mTipoBanco = -1 Then
			Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		sSQL = "SELECT * FROM SIS_PERFIL_FOLHA"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " CodPerfil =$[" & mCodPerfil & "]"
		sSQL = sSQL & " AND CodFolha =$[" & mCodFolha & "]"
		
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL, False) Then 
				
				voDSET = mCnx.Execute(.CR_SQLGerado)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
				GoTo LeveErro
			End If
		End With
		If voDSET.EOF Then
			mChaveExiste = False
		Else
			mChaveExiste = True
		End If
		
		mBuscaChave = True
		BuscaChave = mChaveExiste
		
LeveErro: 
		If Not voDSET Is Nothing Then voDSET.Close()
		voDSET = Nothing
		Exit Function
		
L_oErro: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
		mBuscaChave = False
		BuscaChave = False
		Resume LeveErro
		
	End Function
	
	
	
	Public Sub Salva(ByVal pModo As Short)
		On Error GoTo L_Save_Err
		
		'esta rotina tem a finalidade de
		'inserir e/ou atualizar uma ocorrencia.
		Dim sSQL As String
		Dim BD_Modo As Short
		
		sSQL = ""
		
		'--> checa se foi efetuado uma busca
		If mBuscaChave = False Then
			Call CR77Lib.oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		If mChaveExiste = False Then
			'--> checa se o modo de manutencao foi definido
			If pModo <> 1 Then
				Call CR77Lib.oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			Else
				BD_Modo = 1
			End If
		Else
			If pModo = 1 Then
				Call CR77Lib.oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			Else
				BD_Modo = 0
			End If
		End If
		
L_Save_Exec: 
		If BD_Modo = 1 Then
			sSQL = "INSERT INTO SIS_PERFIL_FOLHA("
			sSQL = sSQL & "CodPerfil,"
			sSQL = sSQL & "CodFolha)"
			sSQL = sSQL & " VALUES ("
			sSQL = sSQL & "$[" & mCodPerfil & "],"
			sSQL = sSQL & "$[" & mCodFolha & "])"
		Else
			sSQL = "UPDATE SIS_PERFIL_FOLHA SET "
			sSQL = sSQL & " CodPerfil =$[" & mCodPerfil & "],"
			sSQL = sSQL & " CodFolha =$[" & mCodFolha & "]"
			sSQL = sSQL & " WHERE "
			sSQL = sSQL & " CodPerfil =$[" & mCodPerfil & "]"
			sSQL = sSQL & " AND CodFolha =$[" & mCodFolha & "]"
		End If
		
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL, False) Then 
				
				mCnx.Execute(.CR_SQLGerado)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		mRetorno = 0
L_Save: 
		Exit Sub
		
L_Save_Err: 
		Select Case CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
			Case 4
				Resume L_Save_Exec
		End Select
		mRetorno = 2
		Resume L_Save
	End Sub
	
	
	Private Sub sMoveDados()
		On Error GoTo L_oErro
		'--> esta rotina tem a finalidade
		'    de copiar dados do dataset
		'    para as propriedades da classe
		
		'--> Checa se o objeto de conjunto de dados apresenta erro
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		'--> Primeira condicao
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		
		If IsDBNull(mDset.Fields("CodPerfil").Value) Then
			mCodPerfil = ""
		Else
			mCodPerfil = mDset.Fields("CodPerfil").Value
		End If
		
		If IsDBNull(mDset.Fields("tflCodFolha").Value) Then
			mCodFolha = ""
		Else
			mCodFolha = mDset.Fields("tflCodFolha").Value
		End If
		
		If IsDBNull(mDset.Fields("tflDenominRotina").Value) Then
			mNomeFolha = ""
		Else
			mNomeFolha = mDset.Fields("tflDenominRotina").Value
		End If
		
		mRetorno = 0
		
		Exit Sub
L_oErro: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mRetorno = 2
		Exit Sub
	End Sub
	
	Public Sub Exclui()
		On Error GoTo L_oErro
		'--> esta rotina tem a finalidade de
		'    excluir um registro.
		Dim sSQL As String
		
		sSQL = "DELETE FROM SIS_PERFIL_FOLHA"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " CodPerfil =$[" & mCodPerfil & "]"
		sSQL = sSQL & " AND CodFolha =$[" & mCodFolha & "]"
		
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL, False) Then 
				
				mCnx.Execute(.CR_SQLGerado)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: Exclui", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		mRetorno = 0
		
		Exit Sub
		
L_oErro: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
		mRetorno = 2
		
	End Sub
	
	
	Public Sub LeProximo()
		On Error Resume Next
		'esta rotina tem a finalidade de ler
		'o proximo registro a partir
		
		'--> Checa se o objeto de conjunto de dados apresenta erro
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		'Passa para o proximo registro
		mDset.MoveNext()

		'verifica se e ultimo registro
		If mDset.EOF Then
			mRetorno = 1
		Else
			sMoveDados()
		End If
		
	End Sub
	
	
	Private Sub Class_Initialize_VB6()
	End Sub
	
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
		mCodFolha = ""
		mNomeFolha = ""
		Class_Initialize_VB6()
		
	End Sub
	Protected Overloads Overrides Sub Finalize()
		
		Class_Terminate_VB6()
		MyBase.Finalize()
		
	End Sub
	Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
		Dispose(True) 'true libera os recursos Finalizados e Gerenciados
		System.GC.SuppressFinalize(Me)
	End Sub
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
