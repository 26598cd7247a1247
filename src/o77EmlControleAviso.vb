Option Strict Off
Option Explicit On

Friend Class o77EmlControleAviso
	'
	'Finalidade: classe de armazenamento do controle do envio da e-mail letter (tabela
	'SIS_EML_CONTROLE_AVISO): o usuário que recebe a e-mail letter (opção 9/18) e o seu e-mail
	'Arquivo: o77EmlControleAviso.cls
	'Versao: 8.00
	'

	Private mCnx As ADODB.Connection
	Private mRetorno As Short
	Private mTipoBanco As Short = -1
	Private mCodUsuario As String = ""
	Private mEmail As String = ""

	Public Property CodUsuario() As String
		Get
			CodUsuario = mCodUsuario
		End Get
		Set(ByVal Value As String)
			mCodUsuario = Value
		End Set
	End Property

	Public Property Email() As String
		Get
			Email = mEmail
		End Get
		Set(ByVal Value As String)
			mEmail = Value
		End Set
	End Property

	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mCnx
		End Get
		Set(ByVal value As ADODB.Connection)
			mCnx = value
		End Set
	End Property

	Public WriteOnly Property BDClasse() As Short
		Set(ByVal value As Short)
			mTipoBanco = value
		End Set
	End Property

	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mRetorno
		End Get
	End Property

	''' <summary>
	''' The control keeps one row: the user who receives the e-mail letter and the address it goes
	''' to. mRetorno is 0 when saved and 2 on error.
	''' </summary>
	Public Sub Salva()
		Dim cmd As ADODB.Command

		On Error GoTo Salva_Error

		If mCnx Is Nothing Then
			Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: Salva", 1)
			mRetorno = 2
			Exit Sub
		End If
		If mTipoBanco = -1 Then
			Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: Salva", 1)
			mRetorno = 2
			Exit Sub
		End If

		Call mCnx.Execute("DELETE FROM SIS_EML_CONTROLE_AVISO")

		cmd = New ADODB.Command
		cmd.ActiveConnection = mCnx
		cmd.CommandText = "INSERT INTO SIS_EML_CONTROLE_AVISO (CodUsuario, Email) VALUES (?, ?)"
		cmd.Parameters.Append(cmd.CreateParameter("CodUsuario", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Len(mCodUsuario) + 1, mCodUsuario))
		cmd.Parameters.Append(cmd.CreateParameter("Email", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Len(mEmail) + 1, mEmail))
		Call cmd.Execute()
		mRetorno = 0
		Exit Sub

Salva_Error:
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
		mRetorno = 2
	End Sub

End Class
