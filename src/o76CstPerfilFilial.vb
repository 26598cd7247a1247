Option Explicit On

Imports ADODB

''' <summary>
''' The profile's access to the company's branches for Recrutamento e Seleção (customisation
''' CST0049), over the same SIS_PERFIL_FILIAL links as the standard branch screen. Retorno: 0 done
''' or a row loaded, 1 no rows or end of results, 2 an error already shown.
''' </summary>
Friend Class o76CstPerfilFilial

	Private mCnx As ADODB.Connection
	Private mDset As ADODB.Recordset
	Private mRetorno As Short
	Private mTipoBanco As Short
	Private mNroFilial As Short
	Private mNomeFilial As String
	Private mCodPerfil As String

	Public WriteOnly Property BDConexao() As ADODB.Connection
		Set(ByVal Value As ADODB.Connection)
			mCnx = Value
		End Set
	End Property

	Public WriteOnly Property BDClasse() As Short
		Set(ByVal Value As Short)
			mTipoBanco = Value
		End Set
	End Property

	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mRetorno
		End Get
	End Property

	Public ReadOnly Property NroFilial() As Short
		Get
			NroFilial = mNroFilial
		End Get
	End Property

	Public ReadOnly Property NomeFilial() As String
		Get
			NomeFilial = mNomeFilial
		End Get
	End Property

	''' <summary>The profile linked to the current branch, "" when the branch is not linked.</summary>
	Public ReadOnly Property CodPerfil() As String
		Get
			CodPerfil = mCodPerfil
		End Get
	End Property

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

	''' <summary>Every enabled branch of the company, linked to the profile or not, by branch number.</summary>
	Public Sub BuscaVincFilial(ByVal pCodPerfil As String, ByVal pCodEmpresa As String)
		On Error GoTo L_oErro
		Dim sSQL As String

		If mCnx Is Nothing Then
			Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Perfil: BuscaVincFilial", 1)
			mRetorno = 2
			Exit Sub
		End If
		If mTipoBanco = -1 Then
			Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Perfil: BuscaVincFilial", 1)
			mRetorno = 2
			Exit Sub
		End If

		sSQL = "SELECT F.filNroFilial, F.filNomeFilial, PF.CodPerfil FROM FILIAL F"
		sSQL = sSQL & " LEFT JOIN SIS_PERFIL_FILIAL PF ON PF.CodEmpresa = F.filCodEmpresa"
		sSQL = sSQL & " AND PF.NroFilial = F.filNroFilial AND PF.CodPerfil = ?"
		sSQL = sSQL & " WHERE F.filCodEmpresa = ? AND (F.filHabilitado = 0 OR F.filHabilitado IS NULL)"
		sSQL = sSQL & " ORDER BY F.filNroFilial ASC"
		mDset = fExecuta(sSQL, UCase(pCodPerfil), pCodEmpresa)

		If mDset.EOF Then
			mRetorno = 1
		Else
			sMoveDados()
		End If
		Exit Sub

L_oErro:
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Perfil: BuscaVincFilial", 0)
		mRetorno = 2
	End Sub

	''' <summary>pModo 0 revokes the profile's access to the branch, any other value grants it.</summary>
	Public Sub ProcessaVincFilial(ByVal pCodPerfil As String, ByVal pCodEmpresa As String, ByVal pNroFilial As Short, ByVal pModo As Short)
		On Error GoTo L_oErro

		If pModo = 0 Then
			fExecuta("DELETE FROM SIS_PERFIL_FILIAL WHERE CodPerfil = ? AND CodEmpresa = ? AND NroFilial = ?", UCase(pCodPerfil), pCodEmpresa, pNroFilial)
		Else
			fExecuta("INSERT INTO SIS_PERFIL_FILIAL (CodPerfil, CodEmpresa, NroFilial) VALUES (?, ?, ?)", UCase(pCodPerfil), pCodEmpresa, pNroFilial)
		End If
		mRetorno = 0
		Exit Sub

L_oErro:
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Perfil: ProcessaVincFilial", 0)
		mRetorno = 2
	End Sub

	''' <summary>Copies the current row into the properties; NULL gives "" or 0.</summary>
	Private Sub sMoveDados()
		On Error GoTo L_oErro

		mNroFilial = mDset.Fields("filNroFilial").Value
		mNomeFilial = "" & mDset.Fields("filNomeFilial").Value
		mCodPerfil = "" & mDset.Fields("CodPerfil").Value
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
		mNomeFilial = ""
		mCodPerfil = ""
	End Sub
End Class
