Option Explicit On

Imports ADODB

''' <summary>
''' Holds one row of the PARAMETRO_INSTALACAO table. Abre loads the first row by sequence number
''' into the three value fields, and LeProximo walks on through the same recordset. Salva inserts
''' the current field values as a new row.
''' </summary>
Friend Class o76ParametroInicializacao
	Implements System.IDisposable
	
	'Propriedades locais para armazenar valores do objeto
	Private mvarCn As ADODB.Connection 'cópia local
	''' <summary>
	''' Recordset opened by Abre and kept between calls so LeProximo can continue from its current
	''' position; the termination routine closes it.
	''' </summary>
	Private mvarDset As ADODB.Recordset 'cópia local
	
	Private mvarBDClasse As Short
	
	Private mvarParNroSeq As Short
	Private mvarNomeParam As String = ""
	Private mvarParConteudo As String = ""
	
	'Flag de Retorno dos métodos
	Private mvarRetorno As Short '0-OK   1-FimDeArquivo   2-Erro
	
	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			mvarCn = Value
		End Set
	End Property
	
	
	Public WriteOnly Property BDClasse() As Short
		Set(ByVal value As Short)
			mvarBDClasse = value
		End Set
	End Property
	
	''' <summary>
	''' Each of Salva, Abre and LeProximo sets this on every path, so it always reflects the most
	''' recent of those calls.
	''' </summary>
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mvarRetorno
		End Get
	End Property
	
	Public Property NomeParam() As String
		Get
			NomeParam = mvarNomeParam
		End Get
		Set(ByVal Value As String)
			mvarNomeParam = Value
		End Set
	End Property
	
	
	Public Property NroParam() As Short
		Get
			NroParam = mvarParNroSeq
		End Get
		Set(ByVal Value As Short)
			mvarParNroSeq = Value
		End Set
	End Property
	
	
	Public Property Conteudo() As String
		Get
			Conteudo = mvarParConteudo
		End Get
		Set(ByVal Value As String)
			mvarParConteudo = Value
		End Set
	End Property
	
	
	Public Sub Salva()
		
		On Error GoTo L_ErrorHandler
		
		'Esta rotina tem a finalidade de
		'inserir e/ou atualizar uma ocorrencia.
		Dim sSQL As String
		
		sSQL = "INSERT INTO PARAMETRO_INSTALACAO"
		sSQL = sSQL & "(parInsNroSequencial,parInsNomeParametro,parInsConteudoParam)"
		sSQL = sSQL & "VALUES("
		' The sequence number goes in unquoted as a numeric literal, while name and content are
		' wrapped in quotes.
		sSQL = sSQL & CStr(mvarParNroSeq) & ","
		' Doubling each single quote keeps the text inside its SQL literal, e.g. d'agua becomes
		' 'd''agua'.
		sSQL = sSQL & "'" & Replace(mvarNomeParam, "'", "''") & "',"
		sSQL = sSQL & "'" & Replace(mvarParConteudo, "'", "''") & "')"
		
		Call CR77LibLogin.HSIS.BDConexao.Execute(sSQL)
		
		mvarRetorno = 0
		Exit Sub
		
L_ErrorHandler: 
		' The error is shown through the shared error display before Retorno is set to 2.
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
		mvarRetorno = 2
		
	End Sub
	
	
	
	Public Sub Abre()
		On Error GoTo L_ErrorHandler
		
		'esta rotina tem a finalidade de obter
		'a primeira sequencia cadastrada de ocorrp
		Dim sSQL As String
		
		sSQL = "SELECT * FROM PARAMETRO_INSTALACAO "
		sSQL = sSQL & " ORDER BY parInsNroSequencial"
		
		' Closes a recordset left open by an earlier Abre before replacing it, so restarting the
		' read does not leave the old one open.
		If Not mvarDset Is Nothing AndAlso mvarDset.State = ObjectStateEnum.adStateOpen Then mvarDset.Close()
		mvarDset = CR77LibLogin.HSIS.BDConexao.Execute(sSQL)
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		Else
			mvarParNroSeq = mvarDset.Fields("parInsNroSequencial").Value
			' Prefixing "" turns a Null column into an empty string instead of raising an error;
			' content is also trimmed, the name is not.
			mvarNomeParam = "" & mvarDset.Fields("parInsNomeParametro").Value
			mvarParConteudo = Trim("" & mvarDset.Fields("parInsConteudoParam").Value)
		End If
		
		mvarRetorno = 0
		Exit Sub
L_ErrorHandler: 
		' Unlike Salva, failures here are not displayed; only Retorno signals them.
		mvarRetorno = 2
		
	End Sub
	
	
	''' <summary>
	''' Needs a prior successful Abre; with no recordset, MoveNext fails and Retorno becomes 2.
	''' </summary>
	Public Sub LeProximo()
		On Error GoTo L_ErrorHandler
		'o objetivo desta rotina é fazer a leitura
		
		'Passa para o proximo registro
		mvarDset.MoveNext()

		'Verifica se e o ultimo registro
		If mvarDset.EOF Then
			' On reaching the end, the fields keep the previous row's values.
			mvarRetorno = 1
			Exit Sub
		Else
			mvarParNroSeq = mvarDset.Fields("parInsNroSequencial").Value
			mvarNomeParam = "" & mvarDset.Fields("parInsNomeParametro").Value
			mvarParConteudo = Trim("" & mvarDset.Fields("parInsConteudoParam").Value)
			mvarRetorno = 0
		End If
		
		Exit Sub
L_ErrorHandler: 
		mvarRetorno = 2
	End Sub
	
	
	Private Sub Class_Initialize_VB6()
		On Error Resume Next
		'Cria dset (recordset) para classe
		mvarDset = Nothing
		
	End Sub
	
	
	Private Sub Class_Terminate_VB6()
		' Errors are ignored so an already closed or broken recordset does not stop termination.
		On Error Resume Next
		'Destroi dset (recordset) para a classe
		If Not mvarDset Is Nothing AndAlso mvarDset.State = ObjectStateEnum.adStateOpen Then mvarDset.Close()
		mvarDset = Nothing
		
	End Sub
	Public Sub New()
		
		MyBase.New()
		Class_Initialize_VB6()
		
	End Sub
	Protected Overloads Overrides Sub Finalize()
		
		' Runs termination so the recordset is closed even when Dispose is never called.
		Class_Terminate_VB6()
		MyBase.Finalize()
		
	End Sub
	Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
		' The overload below ignores its flag and always runs termination; SuppressFinalize then
		' keeps Finalize from repeating it.
		Dispose(False)
		System.GC.SuppressFinalize(Me)
	End Sub
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
