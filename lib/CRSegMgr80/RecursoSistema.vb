Namespace CRSegMgr80

    ''' <summary>
    ''' The system resources (SIS_RECURSO_SISTEMA): one tree per module, whose module row has
    ''' RootKey "ROOT" and whose resource rows hang from their parent's ItemKey. Rows come in
    ''' ItemKey order, which puts parents first. Searches and steps set Retorno (crEnumRetorno)
    ''' and never raise; the filters (NroModulo, ItemKey, CodPerfil, CodUsuario) are taken when a
    ''' search starts, since each row loads its own values into the same properties.
    ''' </summary>
    Public Class RecursoSistema
        Private rs As ADODB.Recordset
        Private mRetorno As Short = crEnumRetorno.CRSADMRetornoEmptySet
        Private mRootKey, mItemID, mDescricao, mPrivilegiosPadrao, mPrivilegioIndividual As String
        Private mIndentacao, mOpcional, mTratamSeguranca As Short
        ' CRSADMBuscaTree: the user's enabled profiles of the module (code -> Supervisor, Privilegios)
        ' and their own privileges per resource (profile|ItemKey -> Privilegio).
        Private mPerfis As Dictionary(Of String, String())
        Private mPrivPerfil As Dictionary(Of String, String)

        Private Const Ordem As String = " ORDER BY r.NroModulo, r.ItemKey"

        Public Sub New()
            mRootKey = "" : mItemID = "" : mDescricao = "" : mPrivilegiosPadrao = "" : mPrivilegioIndividual = ""
        End Sub

        Public Property NroModulo As Short
        Public Property ItemKey As String = ""
        Public Property CustomID As String = ""
        ''' <summary>Filter of crSMbByRecurso; per row, the linked profile or "".</summary>
        Public Property CodPerfil As String = ""
        ''' <summary>The user whose privileges CRSADMBuscaTree works out.</summary>
        Public Property CodUsuario As String = ""

        Public ReadOnly Property Retorno As Short
            Get
                Return mRetorno
            End Get
        End Property

        Public ReadOnly Property RootKey As String
            Get
                Return mRootKey
            End Get
        End Property

        Public ReadOnly Property ItemID As String
            Get
                Return mItemID
            End Get
        End Property

        Public ReadOnly Property Descricao As String
            Get
                Return mDescricao
            End Get
        End Property

        Public ReadOnly Property Indentacao As Short
            Get
                Return mIndentacao
            End Get
        End Property

        Public ReadOnly Property Opcional As Short
            Get
                Return mOpcional
            End Get
        End Property

        Public ReadOnly Property TratamSeguranca As Short
            Get
                Return mTratamSeguranca
            End Get
        End Property

        Public ReadOnly Property PrivilegiosPadrao As String
            Get
                Return mPrivilegiosPadrao
            End Get
        End Property

        ''' <summary>crSMbByRecurso: the profile's own privilege ("" = none); CRSADMBuscaTree: the user's.</summary>
        Public ReadOnly Property PrivilegioIndividual As String
            Get
                Return mPrivilegioIndividual
            End Get
        End Property

        Private Sub Carrega(r As ADODB.Recordset)
            For i As Integer = 0 To r.Fields.Count - 1
                Dim v As Object = r.Fields(i).Value
                Select Case LCase(r.Fields(i).Name)
                    Case "nromodulo" : NroModulo = Num(v)
                    Case "itemkey" : ItemKey = Texto(v)
                    Case "rootkey" : mRootKey = Texto(v)
                    Case "itemid" : mItemID = Texto(v)
                    Case "descricao" : mDescricao = Texto(v)
                    Case "indentacao" : mIndentacao = Num(v)
                    Case "opcional" : mOpcional = Num(v)
                    Case "tratamseguranca" : mTratamSeguranca = Num(v)
                    Case "privilegiospadrao" : mPrivilegiosPadrao = Texto(v)
                    Case "customid" : CustomID = Texto(v)
                    Case "codperfil" : CodPerfil = Texto(v)
                    Case "privilegioindividual" : mPrivilegioIndividual = Texto(v)
                End Select
            Next
            If mPerfis IsNot Nothing Then mPrivilegioIndividual = PrivilegioUsuario()
        End Sub

        ''' <summary>
        ''' The user's privilege on the current resource: per profile "1111" for a supervisor,
        ''' else its own privilege on the resource, else the profile's privileges; the profiles
        ''' joined digit by digit, keeping only the digits the resource's defaults allow.
        ''' </summary>
        Private Function PrivilegioUsuario() As String
            Dim soma As String = "0000", padrao As String = Priv(mPrivilegiosPadrao)
            For Each p As KeyValuePair(Of String, String()) In mPerfis
                Dim s As String = ""
                If p.Value(0) = "0" Then
                    s = "1111"
                ElseIf Not mPrivPerfil.TryGetValue(p.Key & "|" & ItemKey, s) OrElse Trim(s) = "" Then
                    s = p.Value(1)
                End If
                s = Priv(s)
                For d As Integer = 1 To 4
                    If Mid(s, d, 1) = "1" AndAlso Mid(padrao, d, 1) = "1" Then Mid(soma, d, 1) = "1"
                Next
            Next
            Return soma
        End Function

        ''' <summary>
        ''' crBuscaChave: the resource NroModulo/ItemKey. crBuscaModulo (1): the rows of NroModulo.
        ''' crBuscaTodos (3): the module rows. crSMbByRecurso: the rows of NroModulo with profile
        ''' CodPerfil's own privileges. CRSADMBuscaTree: the rows of NroModulo with user CodUsuario's
        ''' privileges; EmptySet when no enabled profile of the user has the module.
        ''' </summary>
        Public Sub BuscaRecurso(pModo As crEnumModoBusca)
            mPerfis = Nothing
            Const Sel As String = "SELECT r.* FROM SIS_RECURSO_SISTEMA r"
            Select Case pModo
                Case crEnumModoBusca.crBuscaChave
                    Abre(Sel & " WHERE r.NroModulo = ? AND r.ItemKey = ?", NroModulo, ItemKey)
                Case crEnumModoBusca.crBuscaModulo
                    Abre(Sel & " WHERE r.NroModulo = ?" & Ordem, NroModulo)
                Case crEnumModoBusca.crBuscaTodos
                    Abre(Sel & " WHERE r.RootKey = ?" & Ordem, "ROOT")
                Case crEnumModoBusca.crSMbByRecurso
                    Abre("SELECT r.*, v.CodPerfil, v.Privilegio AS PrivilegioIndividual FROM SIS_RECURSO_SISTEMA r" &
                        " LEFT JOIN SIS_PERFIL_RECURSO v ON v.NroModulo = r.NroModulo AND v.CodRecurso = r.ItemKey AND v.CodPerfil = ?" &
                        " WHERE r.NroModulo = ?" & Ordem, CodPerfil, NroModulo)
                Case crEnumModoBusca.CRSADMBuscaTree
                    Try
                        Dim perfis As New Dictionary(Of String, String())
                        Dim privs As New Dictionary(Of String, String)
                        Dim p As ADODB.Recordset = Consulta(Sessao, "SELECT p.Codigo, p.Supervisor, p.Privilegios " & PerfisDoUsuario, CodUsuario, NroModulo)
                        Do Until p.EOF
                            perfis(Texto(p.Fields(0).Value)) = {Texto(p.Fields(1).Value), Texto(p.Fields(2).Value)}
                            p.MoveNext()
                        Loop
                        If perfis.Count = 0 Then
                            mRetorno = crEnumRetorno.CRSADMRetornoEmptySet
                            Exit Sub
                        End If
                        p = Consulta(Sessao, "SELECT v.CodPerfil, v.CodRecurso, v.Privilegio FROM SIS_PERFIL_RECURSO v" &
                            " JOIN SIS_USUARIO_PERFIL u ON u.CodPerfil = v.CodPerfil WHERE u.CodUsuario = ? AND v.NroModulo = ?", CodUsuario, NroModulo)
                        Do Until p.EOF
                            privs(Texto(p.Fields(0).Value) & "|" & Texto(p.Fields(1).Value)) = Texto(p.Fields(2).Value)
                            p.MoveNext()
                        Loop
                        mPerfis = perfis
                        mPrivPerfil = privs
                        Abre(Sel & " WHERE r.NroModulo = ?" & Ordem, NroModulo)
                    Catch
                        mRetorno = crEnumRetorno.CRSADMRetornoErro
                    End Try
                Case Else
                    mRetorno = crEnumRetorno.CRSADMRetornoErro
            End Select
        End Sub

        Private Sub Abre(sql As String, ParamArray valores() As Object)
            mRetorno = SegBD.Abre(rs, AddressOf Carrega, Sessao, sql, valores)
        End Sub

        ''' <summary>Next row of the last search, whatever mode the caller names.</summary>
        Public Sub BuscaProximo(pModo As crEnumModoBusca)
            mRetorno = Avanca(rs, AddressOf Carrega)
        End Sub

    End Class

End Namespace
