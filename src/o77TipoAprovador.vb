Option Explicit On

Imports ADODB

''' <summary>
''' The approvers of a company's branch and lotação (table TIPO_APROVADOR, customisation CST0021).
''' Retorno: 0 done or a row loaded, 1 no rows or end of results, 2 an error already shown; above
''' 2 it is the catalogue message the caller shows (15 key exists on insert, 45 key missing on edit).
''' </summary>
Friend Class o77TipoAprovador

	Private mChaveExiste As Boolean
	Private mBuscaChave As Boolean
	Private mCnx As ADODB.Connection
	Private mDset As ADODB.Recordset
	Private mRetorno As Short
	Private mTotalSet As Boolean
	Private mTipoBanco As Short
	Private mCodEmpresa As String
	Private mNroFilial As Short
	Private mCodLotacao As String
	Private mLDenominacao As String
	Private mCodUsuario1 As String
	Private mCodUsuario2 As String
	Private mCodUsuario3 As String

	Public WriteOnly Property BD() As ADODB.Connection
		Set(ByVal Value As ADODB.Connection)
			mCnx = Value
			mTotalSet = True
		End Set
	End Property

	Public WriteOnly Property TipoBanco() As Short
		Set(ByVal Value As Short)
			mTipoBanco = Value
		End Set
	End Property

	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mRetorno
		End Get
	End Property

	''' <summary>True: MontaSet loads every row of CodEmpresa; False: only the row of the key.</summary>
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mTotalSet = Value
		End Set
	End Property

	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mCodEmpresa
		End Get
		Set(ByVal Value As String)
			mCodEmpresa = Value
		End Set
	End Property

	Public Property NroFilial() As Short
		Get
			NroFilial = mNroFilial
		End Get
		Set(ByVal Value As Short)
			mNroFilial = Value
		End Set
	End Property

	Public Property CodLotacao() As String
		Get
			CodLotacao = mCodLotacao
		End Get
		Set(ByVal Value As String)
			mCodLotacao = Value
		End Set
	End Property

	''' <summary>The lotação's name, from LOTACAO through the company's EMPRESA_DESCRITOR.</summary>
	Public ReadOnly Property LDenominacao() As String
		Get
			LDenominacao = mLDenominacao
		End Get
	End Property

	Public Property CodUsuario1() As String
		Get
			CodUsuario1 = mCodUsuario1
		End Get
		Set(ByVal Value As String)
			mCodUsuario1 = Value
		End Set
	End Property

	Public Property CodUsuario2() As String
		Get
			CodUsuario2 = mCodUsuario2
		End Get
		Set(ByVal Value As String)
			mCodUsuario2 = Value
		End Set
	End Property

	Public Property CodUsuario3() As String
		Get
			CodUsuario3 = mCodUsuario3
		End Get
		Set(ByVal Value As String)
			mCodUsuario3 = Value
		End Set
	End Property

	''' <summary>Runs SQL with "?" parameters on the class's connection.</summary>
	Private Function fExecuta(ByVal pSQL As String, ByVal ParamArray pValores() As Object) As ADODB.Recordset
		Dim oCmd As New ADODB.Command
		Dim vValor As Object
		oCmd.ActiveConnection = mCnx
		oCmd.CommandText = pSQL
		For Each vValor In pValores
			oCmd.Parameters.Append(oCmd.CreateParameter("", IIf(TypeOf vValor Is Short, ADODB.DataTypeEnum.adSmallInt, ADODB.DataTypeEnum.adVarChar), ADODB.ParameterDirectionEnum.adParamInput, 0, vValor))
		Next
		fExecuta = oCmd.Execute()
	End Function

	''' <summary>False (and Retorno 2) when the connection or the database class was not given.</summary>
	Private Function fConectado(ByVal pMetodo As String) As Boolean
		fConectado = False
		If mCnx Is Nothing Then
			Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: " & pMetodo, 1)
		ElseIf mTipoBanco = -1 Then
			Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: " & pMetodo, 1)
		Else
			fConectado = True
			Exit Function
		End If
		mRetorno = 2
	End Function

	''' <summary>Rows ordered by branch, then lotação (the screen's tree groups them by branch).</summary>
	Public Sub MontaSet()
		On Error GoTo L_oErro
		Dim sSQL As String

		If Not fConectado("MontaSet") Then Exit Sub

		sSQL = "SELECT A.*, L.lotDenominacao FROM TIPO_APROVADOR A"
		sSQL = sSQL & " LEFT JOIN EMPRESA_DESCRITOR D ON D.dcrCodEmpresa = A.tapCodEmpresa"
		sSQL = sSQL & " LEFT JOIN LOTACAO L ON L.lotCodEmpresa = D.dcrCodEmpLotac AND L.lotCodLotacao = A.tapCodLotacao"
		sSQL = sSQL & " WHERE A.tapCodEmpresa = ?"
		If mTotalSet Then
			mDset = fExecuta(sSQL & " ORDER BY A.tapNroFilial, A.tapCodLotacao", mCodEmpresa)
		Else
			mDset = fExecuta(sSQL & " AND A.tapNroFilial = ? AND A.tapCodLotacao = ?", mCodEmpresa, mNroFilial, mCodLotacao)
		End If

		If mDset.EOF Then
			mRetorno = 1
		Else
			sMoveDados()
		End If
		Exit Sub

L_oErro:
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
		mRetorno = 2
	End Sub

	''' <summary>Checks whether the key (CodEmpresa, NroFilial, CodLotacao) exists; Salva needs it first.</summary>
	Public Function BuscaChave() As Boolean
		On Error GoTo L_oErro
		Dim voDSET As ADODB.Recordset

		mBuscaChave = False
		BuscaChave = False
		If Not fConectado("BuscaChave") Then Exit Function

		voDSET = fExecuta("SELECT tapCodEmpresa FROM TIPO_APROVADOR WHERE tapCodEmpresa = ? AND tapNroFilial = ? AND tapCodLotacao = ?", mCodEmpresa, mNroFilial, mCodLotacao)
		mChaveExiste = Not voDSET.EOF
		mBuscaChave = True
		BuscaChave = True
		Exit Function

L_oErro:
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
	End Function

	''' <summary>pModo 1 inserts a new key, 2 changes the approvers of an existing one.</summary>
	Public Sub Salva(ByVal pModo As Short)
		On Error GoTo L_Save_Err
		Dim sSQL As String

		If mBuscaChave = False Then
			Call CR77Lib.oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
			mRetorno = 2
			Exit Sub
		End If
		If mChaveExiste And pModo = 1 Then
			mRetorno = 15
			Exit Sub
		ElseIf Not mChaveExiste And pModo <> 1 Then
			mRetorno = 45
			Exit Sub
		End If

		' Both statements take the approvers first, then the key; an empty approver is stored as NULL.
		If pModo = 1 Then
			sSQL = "INSERT INTO TIPO_APROVADOR (tapCodUsuario1, tapCodUsuario2, tapCodUsuario3, tapCodEmpresa, tapNroFilial, tapCodLotacao) VALUES (?, ?, ?, ?, ?, ?)"
		Else
			sSQL = "UPDATE TIPO_APROVADOR SET tapCodUsuario1 = ?, tapCodUsuario2 = ?, tapCodUsuario3 = ? WHERE tapCodEmpresa = ? AND tapNroFilial = ? AND tapCodLotacao = ?"
		End If
		fExecuta(sSQL, IIf(mCodUsuario1 = "", DBNull.Value, mCodUsuario1), IIf(mCodUsuario2 = "", DBNull.Value, mCodUsuario2), _
			IIf(mCodUsuario3 = "", DBNull.Value, mCodUsuario3), mCodEmpresa, mNroFilial, mCodLotacao)

		mRetorno = 0
		Exit Sub

L_Save_Err:
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
		mRetorno = 2
	End Sub

	Public Sub Exclui()
		On Error GoTo L_oErro

		If Not fConectado("Exclui") Then Exit Sub
		fExecuta("DELETE FROM TIPO_APROVADOR WHERE tapCodEmpresa = ? AND tapNroFilial = ? AND tapCodLotacao = ?", mCodEmpresa, mNroFilial, mCodLotacao)
		mRetorno = 0
		Exit Sub

L_oErro:
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
		mRetorno = 2
	End Sub

	''' <summary>Copies the current row into the properties (overwriting the key); NULL gives "".</summary>
	Private Sub sMoveDados()
		On Error GoTo L_oErro

		mCodEmpresa = "" & mDset.Fields("tapCodEmpresa").Value
		mNroFilial = mDset.Fields("tapNroFilial").Value
		mCodLotacao = "" & mDset.Fields("tapCodLotacao").Value
		mLDenominacao = "" & mDset.Fields("lotDenominacao").Value
		mCodUsuario1 = "" & mDset.Fields("tapCodUsuario1").Value
		mCodUsuario2 = "" & mDset.Fields("tapCodUsuario2").Value
		mCodUsuario3 = "" & mDset.Fields("tapCodUsuario3").Value
		mRetorno = 0
		Exit Sub

L_oErro:
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mRetorno = 2
	End Sub

	Public Sub LeProximo()
		On Error Resume Next

		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If

		mDset.MoveNext()
		If mDset.EOF Then
			mRetorno = 1
		Else
			sMoveDados()
		End If
	End Sub

	Public Sub New()
		MyBase.New()
		mRetorno = 1
		mTipoBanco = -1
		mCodEmpresa = ""
		mCodLotacao = ""
		mLDenominacao = ""
		mCodUsuario1 = ""
		mCodUsuario2 = ""
		mCodUsuario3 = ""
	End Sub
End Class
