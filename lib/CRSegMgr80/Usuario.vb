Namespace CRSegMgr80

    ''' <summary>
    ''' A user (SIS_USUARIO) and its profiles (SIS_USUARIO_PERFIL). Searches and steps set Retorno
    ''' (0 = row loaded) and never raise; the user cursor and the profile cursor are separate.
    ''' </summary>
    Public Class Usuario
        ''' <summary>
        ''' The two cursors are separate, so stepping the profiles with BuscaProximoPerfil leaves a
        ''' BuscaProximoUsuario walk where it was, and the reverse.
        ''' </summary>
        Private rsUsuario, rsPerfil As ADODB.Recordset
        ''' <summary>
        ''' Starts at 1, so Retorno is not 0 before the first search or step.
        ''' </summary>
        Private mRetorno As Short = 1
        Private mNome, mSenha, mEmail, mCodPerfil As String
        Private mSenhaTipoValidade, mSenhaPrazoValidade, mSenhaValidadeMinima, mSenhaTrocaProxAcesso As Short
        Private mSituacao, mTipoUsuario, mAdmAtualizacoes As Short

        Public Sub New()
            Limpa()
            ' Limpa leaves mCodPerfil alone, so the constructor clears it here. BuscaPerfil clears
            ' it again before each profile search.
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

        Public Property Nome As String
            Get
                Return mNome
            End Get
            Set(value As String)
                mNome = value
            End Set
        End Property

        ''' <summary>The password as stored.</summary>
        Public Property Senha As String
            Get
                Return mSenha
            End Get
            Set(value As String)
                mSenha = value
            End Set
        End Property

        ''' <summary>1 = the password never expires.</summary>
        Public Property SenhaTipoValidade As Short
            Get
                Return mSenhaTipoValidade
            End Get
            Set(value As Short)
                mSenhaTipoValidade = value
            End Set
        End Property

        Public Property SenhaPrazoValidade As Short
            Get
                Return mSenhaPrazoValidade
            End Get
            Set(value As Short)
                mSenhaPrazoValidade = value
            End Set
        End Property

        Public Property SenhaValidadeMinima As Short
            Get
                Return mSenhaValidadeMinima
            End Get
            Set(value As Short)
                mSenhaValidadeMinima = value
            End Set
        End Property

        Public Property SenhaTrocaProxAcesso As Short
            Get
                Return mSenhaTrocaProxAcesso
            End Get
            Set(value As Short)
                mSenhaTrocaProxAcesso = value
            End Set
        End Property

        ''' <summary>0 active, 1 inactive.</summary>
        Public Property Situacao As Short
            Get
                Return mSituacao
            End Get
            Set(value As Short)
                mSituacao = value
            End Set
        End Property

        ''' <summary>0 Sistema, 1 Controle.</summary>
        Public Property TipoUsuario As Short
            Get
                Return mTipoUsuario
            End Get
            Set(value As Short)
                mTipoUsuario = value
            End Set
        End Property

        Public Property Email As String
            Get
                Return mEmail
            End Get
            Set(value As String)
                mEmail = value
            End Set
        End Property

        ''' <summary>0 where the optional column is absent.</summary>
        Public Property AdmAtualizacoes As Short
            Get
                Return mAdmAtualizacoes
            End Get
            Set(value As Short)
                mAdmAtualizacoes = value
            End Set
        End Property

        ''' <summary>The current profile of the BuscaPerfil cursor.</summary>
        Public ReadOnly Property CodPerfil As String
            Get
                Return mCodPerfil
            End Get
        End Property

        ''' <summary>
        ''' Resets every user field except Codigo and mCodPerfil. Carrega only assigns the columns a
        ''' row has, so this clearing keeps a failed or empty search from showing the previous
        ''' user's data.
        ''' </summary>
        Private Sub Limpa()
            mNome = "" : mSenha = "" : mEmail = ""
            mSenhaTipoValidade = 0 : mSenhaPrazoValidade = 0 : mSenhaValidadeMinima = 0 : mSenhaTrocaProxAcesso = 0
            mSituacao = 0 : mTipoUsuario = 0 : mAdmAtualizacoes = 0
        End Sub

        ''' <summary>
        ''' Copies a row into the fields by matching each column name case-insensitively and skips
        ''' columns it doesn't know. A field whose column is absent keeps its value: with no
        ''' AdmAtualizacoes column, that field stays at Limpa's 0. The user and profile searches
        ''' both use this loader.
        ''' </summary>
        Private Sub Carrega(rs As ADODB.Recordset)
            For i As Integer = 0 To rs.Fields.Count - 1
                Dim v As Object = rs.Fields(i).Value
                Select Case LCase(rs.Fields(i).Name)
                    ' The row's code overwrites Codigo, so after a full-table step Codigo names
                    ' the current user. Salva, Exclui and BuscaPerfil then act on that user.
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
            ' Clears first, so a miss in either mode leaves empty fields rather than the last
            ' user.
            Limpa()
            If pTodos Then
                mRetorno = Abre(rsUsuario, AddressOf Carrega, Sessao, "SELECT * FROM SIS_USUARIO ORDER BY Codigo")
            Else
                ' A single lookup uses a throwaway recordset, so an open rsUsuario walk is not
                ' disturbed.
                Dim rs As ADODB.Recordset = Nothing
                ' The code goes in as a parameter of the query, not into the SQL text.
                mRetorno = Abre(rs, AddressOf Carrega, Sessao, "SELECT * FROM SIS_USUARIO WHERE Codigo = ?", Codigo)
            End If
        End Sub

        Public Sub BuscaProximoUsuario()
            mRetorno = Avanca(rsUsuario, AddressOf Carrega)
        End Sub

        ''' <summary>
        ''' Stores user Codigo with its fields (Senha as given, already encrypted): pModo 1 includes
        ''' it, any other mode updates it. A new password also goes to the history (SIS_USUARIO_SENHA).
        ''' Retorno 0, 15 when an included code exists, 45 when an updated one doesn't, 2 on error.
        ''' </summary>
        Public Sub Salva(pModo As Short)
            Dim anterior As String = ""
            Try
                ' Reads the stored password before Grava overwrites it, so the comparison below
                ' sees the old value.
                Dim rs As ADODB.Recordset = Consulta(Sessao, "SELECT Senha FROM SIS_USUARIO WHERE Codigo = ?", Codigo)
                ' On an include there is no row, so anterior stays "". Any non-empty Senha then
                ' goes to the history, while an empty one does not.
                If Not rs.EOF Then anterior = Texto(rs.Fields(0).Value)
                mRetorno = Grava("SIS_USUARIO", "Codigo", Codigo, pModo, {"Nome", "Senha", "SenhaTipoValidade", "SenhaPrazoValidade", "SenhaValidadeMinima",
                                 "SenhaTrocaProxAcesso", "Situacao", "TipoUsuario", "Email", "AdmAtualizacoes"}, mNome, mSenha, mSenhaTipoValidade,
                                 mSenhaPrazoValidade, mSenhaValidadeMinima, mSenhaTrocaProxAcesso, mSituacao, mTipoUsuario, mEmail, mAdmAtualizacoes)
                ' Only a successful store with a changed password adds history. Example: stored
                ' "X1" and Senha "X1" add nothing; Senha "X2" adds one row stamped with Now.
                If mRetorno = 0 AndAlso mSenha <> anterior Then
                    Executa(Sessao, "INSERT INTO SIS_USUARIO_SENHA (CodUsuario, DataHora, Senha) VALUES (?, ?, ?)", Codigo, Now, mSenha)
                End If
            Catch
                ' Any exception ends here, whether from the lookup, Grava or the history insert.
                ' An exception from the history insert also gives 2 after Grava has returned 0.
                mRetorno = 2
            End Try
        End Sub

        ''' <summary>Removes user Codigo with its profiles, password history and access record; Retorno as Salva.</summary>
        Public Sub Exclui()
            ' The three child tables are keyed by CodUsuario, whereas the user table is keyed by
            ' Codigo.
            mRetorno = Remove("SIS_USUARIO", "Codigo", Codigo, {"SIS_USUARIO_PERFIL", "SIS_USUARIO_SENHA", "SIS_USUARIO_ACESSO"}, "CodUsuario")
        End Sub

        ''' <summary>A cursor over the profiles of user Codigo (BuscaProximoPerfil steps).</summary>
        Public Sub BuscaPerfil(pTodos As Boolean)
            ' Cleared so that a user without profiles leaves CodPerfil as "" instead of the
            ' previous value.
            mCodPerfil = ""
            ' Only CodPerfil is selected, so Carrega changes mCodPerfil alone, and the loaded
            ' user's fields survive the profile walk. The profiles are read for Codigo, not for a
            ' parameter.
            mRetorno = Abre(rsPerfil, AddressOf Carrega, Sessao, "SELECT CodPerfil FROM SIS_USUARIO_PERFIL WHERE CodUsuario = ? ORDER BY CodPerfil", Codigo)
        End Sub

        Public Sub BuscaProximoPerfil()
            mRetorno = Avanca(rsPerfil, AddressOf Carrega)
        End Sub

        Public Sub IncluiPerfil(pCodUsuario As String, pCodPerfil As String)
            ' Takes the user from its parameter rather than Codigo, so no search is needed first.
            ' It differs from RemovePerfil only in the fourth argument, 1 here and 0 there.
            mRetorno = Vincula("SIS_USUARIO_PERFIL", "CodUsuario,CodPerfil", 2, 1, pCodUsuario, pCodPerfil)
        End Sub

        Public Sub RemovePerfil(pCodUsuario As String, pCodPerfil As String)
            ' Same table, key columns and values as IncluiPerfil. Only the fourth argument
            ' differs.
            mRetorno = Vincula("SIS_USUARIO_PERFIL", "CodUsuario,CodPerfil", 2, 0, pCodUsuario, pCodPerfil)
        End Sub

    End Class

End Namespace
