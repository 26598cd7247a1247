Namespace CRSegMgr80

    ''' <summary>
    ''' A user (SIS_USUARIO) and its profiles (SIS_USUARIO_PERFIL). Searches and steps set Retorno
    ''' (0 = row loaded) and never raise; the user cursor and the profile cursor are separate.
    ''' </summary>
    Public Class Usuario
        Private rsUsuario, rsPerfil As ADODB.Recordset
        Private mRetorno As Short = 1
        Private mNome, mSenha, mEmail, mCodPerfil As String
        Private mSenhaTipoValidade, mSenhaPrazoValidade, mSenhaValidadeMinima, mSenhaTrocaProxAcesso As Short
        Private mSituacao, mTipoUsuario, mAdmAtualizacoes As Short

        Public Sub New()
            Limpa()
            mCodPerfil = ""
        End Sub

        Public Property Codigo As String = ""

        ''' <summary>Set by the callers before a search (always 1).</summary>
        Public Property TipoRateioProjeto As Short

        Public ReadOnly Property Retorno As Short
            Get
                Return mRetorno
            End Get
        End Property

        Public ReadOnly Property Nome As String
            Get
                Return mNome
            End Get
        End Property

        ''' <summary>The password as stored.</summary>
        Public ReadOnly Property Senha As String
            Get
                Return mSenha
            End Get
        End Property

        ''' <summary>1 = the password never expires.</summary>
        Public ReadOnly Property SenhaTipoValidade As Short
            Get
                Return mSenhaTipoValidade
            End Get
        End Property

        Public ReadOnly Property SenhaPrazoValidade As Short
            Get
                Return mSenhaPrazoValidade
            End Get
        End Property

        Public ReadOnly Property SenhaValidadeMinima As Short
            Get
                Return mSenhaValidadeMinima
            End Get
        End Property

        Public ReadOnly Property SenhaTrocaProxAcesso As Short
            Get
                Return mSenhaTrocaProxAcesso
            End Get
        End Property

        ''' <summary>0 active, 1 inactive.</summary>
        Public ReadOnly Property Situacao As Short
            Get
                Return mSituacao
            End Get
        End Property

        ''' <summary>0 Sistema, 1 Controle.</summary>
        Public ReadOnly Property TipoUsuario As Short
            Get
                Return mTipoUsuario
            End Get
        End Property

        Public ReadOnly Property Email As String
            Get
                Return mEmail
            End Get
        End Property

        ''' <summary>0 where the optional column is absent.</summary>
        Public ReadOnly Property AdmAtualizacoes As Short
            Get
                Return mAdmAtualizacoes
            End Get
        End Property

        ''' <summary>The current profile of the BuscaPerfil cursor.</summary>
        Public ReadOnly Property CodPerfil As String
            Get
                Return mCodPerfil
            End Get
        End Property

        Private Sub Limpa()
            mNome = "" : mSenha = "" : mEmail = ""
            mSenhaTipoValidade = 0 : mSenhaPrazoValidade = 0 : mSenhaValidadeMinima = 0 : mSenhaTrocaProxAcesso = 0
            mSituacao = 0 : mTipoUsuario = 0 : mAdmAtualizacoes = 0
        End Sub

        Private Sub Carrega(rs As ADODB.Recordset)
            For i As Integer = 0 To rs.Fields.Count - 1
                Dim v As Object = rs.Fields(i).Value
                Select Case LCase(rs.Fields(i).Name)
                    Case "codigo" : Codigo = Texto(v)
                    Case "nome" : mNome = Texto(v)
                    Case "senha" : mSenha = Texto(v)
                    Case "senhatipovalidade" : mSenhaTipoValidade = Num(v)
                    Case "senhaprazovalidade" : mSenhaPrazoValidade = Num(v)
                    Case "senhavalidademinima" : mSenhaValidadeMinima = Num(v)
                    Case "senhatrocaproxacesso" : mSenhaTrocaProxAcesso = Num(v)
                    Case "situacao" : mSituacao = Num(v)
                    Case "tipousuario" : mTipoUsuario = Num(v)
                    Case "email" : mEmail = Texto(v)
                    Case "admatualizacoes" : mAdmAtualizacoes = Num(v)
                    Case "codperfil" : mCodPerfil = Texto(v)
                End Select
            Next
        End Sub

        ''' <summary>True: a cursor over every user (BuscaProximoUsuario steps). False: the user Codigo.</summary>
        Public Sub Busca(pTodos As Boolean)
            Limpa()
            If pTodos Then
                mRetorno = Abre(rsUsuario, AddressOf Carrega, Sessao, "SELECT * FROM SIS_USUARIO ORDER BY Codigo")
            Else
                Dim rs As ADODB.Recordset = Nothing
                mRetorno = Abre(rs, AddressOf Carrega, Sessao, "SELECT * FROM SIS_USUARIO WHERE Codigo = ?", Codigo)
            End If
        End Sub

        Public Sub BuscaProximoUsuario()
            mRetorno = Avanca(rsUsuario, AddressOf Carrega)
        End Sub

        ''' <summary>A cursor over the profiles of user Codigo (BuscaProximoPerfil steps).</summary>
        Public Sub BuscaPerfil(pTodos As Boolean)
            mCodPerfil = ""
            mRetorno = Abre(rsPerfil, AddressOf Carrega, Sessao, "SELECT CodPerfil FROM SIS_USUARIO_PERFIL WHERE CodUsuario = ? ORDER BY CodPerfil", Codigo)
        End Sub

        Public Sub BuscaProximoPerfil()
            mRetorno = Avanca(rsPerfil, AddressOf Carrega)
        End Sub

        Public Sub IncluiPerfil(pCodUsuario As String, pCodPerfil As String)
            mRetorno = Vincula("SIS_USUARIO_PERFIL", "CodUsuario,CodPerfil", 2, 1, pCodUsuario, pCodPerfil)
        End Sub

        Public Sub RemovePerfil(pCodUsuario As String, pCodPerfil As String)
            mRetorno = Vincula("SIS_USUARIO_PERFIL", "CodUsuario,CodPerfil", 2, 0, pCodUsuario, pCodPerfil)
        End Sub

    End Class

End Namespace
