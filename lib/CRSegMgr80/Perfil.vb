Namespace CRSegMgr80

    ''' <summary>
    ''' A profile (SIS_PERFIL) and its links to companies, branches, lotações, modules, resources,
    ''' person types and customisations (SIS_PERFIL_*). Searches and steps set Retorno (0 = row
    ''' loaded) and never raise. After a BuscaVinc* search Codigo holds the row's linked profile,
    ''' or "" where the row is not linked.
    ''' </summary>
    Public Class Perfil
        ''' <summary>
        ''' Cursor of Busca(True), kept open so that LeProximo can step through it. Busca(False)
        ''' opens its own local cursor and leaves this one where it was.
        ''' </summary>
        Private rsPerfil As ADODB.Recordset
        ''' <summary>
        ''' Cursor of the most recent BuscaVinc* search. AbreVinculo replaces it on each search, and
        ''' LeProximoVinculo steps through it.
        ''' </summary>
        Private rsVinc As ADODB.Recordset
        ''' <summary>
        ''' Starts at 1, the "no row loaded" value, until a search or step sets it.
        ''' </summary>
        Private mRetorno As Short = 1
        Private mDenominacao, mDescricao, mPrivilegios As String
        Private mSupervisor, mTipoPerfil, mDesabilitado, mNroFilial, mNroModulo As Short
        ''' <summary>
        ''' These link fields are reset by LimpaVinculo before each link search. A column that a
        ''' given search does not select therefore stays "" or 0 instead of keeping a value from an
        ''' earlier search.
        ''' </summary>
        Private mCodEmpresa, mNomeEmpresa, mNomeFilial, mCodLotacao, mNomeLotacao As String
        Private mCodTipoPessoa, mNomeTipoPessoa, mPrivRecurso, mPrivPadrao As String

        ''' <summary>The link tables of a profile, copied by DuplicaPerfil.</summary>
        Private Shared ReadOnly Vinculos As String() = {"EMPRESA", "FILIAL", "LOTACAO", "MODULO", "RECURSO", "TIPOPESSOA", "RESTRICAO", "CUSTOM", "FOLHA"}

        ''' <summary>
        ''' Both resets run so that every text property reads "" instead of Nothing before any
        ''' search has loaded a row.
        ''' </summary>
        Public Sub New()
            Limpa()
            LimpaVinculo()
        End Sub

        ''' <summary>
        ''' Codigo is the key that Busca(False), Salva, Exclui and AlteraPrivilegio read, and also a
        ''' column that every loaded row writes. Each BuscaVinc* search overwrites it with the
        ''' linked profile or "", so set it again before calling those members.
        ''' </summary>
        Public Property Codigo As String = ""

        Public ReadOnly Property Retorno As Short
            Get
                Return mRetorno
            End Get
        End Property

        Public Property Denominacao As String
            Get
                Return mDenominacao
            End Get
            Set(value As String)
                mDenominacao = value
            End Set
        End Property

        Public Property Descricao As String
            Get
                Return mDescricao
            End Get
            Set(value As String)
                mDescricao = value
            End Set
        End Property

        Public Property Privilegios As String
            Get
                Return mPrivilegios
            End Get
            Set(value As String)
                mPrivilegios = value
            End Set
        End Property

        ''' <summary>0 supervisor; 1/2 normal profile without/with ExecSP; 3/4 basic profile.</summary>
        Public Property Supervisor As Short
            Get
                Return mSupervisor
            End Get
            Set(value As Short)
                mSupervisor = value
            End Set
        End Property

        ''' <summary>0 Sistema, 1 Controle (NULL reads as Sistema).</summary>
        Public Property TipoPerfil As Short
            Get
                Return mTipoPerfil
            End Get
            Set(value As Short)
                mTipoPerfil = value
            End Set
        End Property

        Public Property Desabilitado As Short
            Get
                Return mDesabilitado
            End Get
            Set(value As Short)
                mDesabilitado = value
            End Set
        End Property

        Public ReadOnly Property PerfilCodEmpresa As String
            Get
                Return mCodEmpresa
            End Get
        End Property

        Public ReadOnly Property PerfilNomeEmpresa As String
            Get
                Return mNomeEmpresa
            End Get
        End Property

        Public ReadOnly Property PerfilNroFilial As Short
            Get
                Return mNroFilial
            End Get
        End Property

        Public ReadOnly Property PerfilNomeFilial As String
            Get
                Return mNomeFilial
            End Get
        End Property

        Public ReadOnly Property PerfilCodLotacao As String
            Get
                Return mCodLotacao
            End Get
        End Property

        Public ReadOnly Property PerfilNomeLotacao As String
            Get
                Return mNomeLotacao
            End Get
        End Property

        Public ReadOnly Property PerfilNroModulo As Short
            Get
                Return mNroModulo
            End Get
        End Property

        Public ReadOnly Property PerfilCodTipoPessoa As String
            Get
                Return mCodTipoPessoa
            End Get
        End Property

        Public ReadOnly Property PerfilNomeTipoPessoa As String
            Get
                Return mNomeTipoPessoa
            End Get
        End Property

        ''' <summary>The profile's own privilege on the resource or customisation, "" when none.</summary>
        Public ReadOnly Property PerfilPrivRecurso As String
            Get
                Return mPrivRecurso
            End Get
        End Property

        ''' <summary>The resource's or customisation's default privileges (the digits that apply).</summary>
        Public ReadOnly Property PerfilPrivPadrao As String
            Get
                Return mPrivPadrao
            End Get
        End Property

        ''' <summary>
        ''' Resets only the profile's own fields. Codigo is left alone because it is the key of the
        ''' lookup that follows.
        ''' </summary>
        Private Sub Limpa()
            mDenominacao = "" : mDescricao = "" : mPrivilegios = ""
            mSupervisor = 0 : mTipoPerfil = 0 : mDesabilitado = 0
        End Sub

        ''' <summary>
        ''' Clears every link field, including both privilege strings, so a resource search that
        ''' finds no link shows "" for PerfilPrivRecurso.
        ''' </summary>
        Private Sub LimpaVinculo()
            mNroFilial = 0 : mNroModulo = 0
            mCodEmpresa = "" : mNomeEmpresa = "" : mNomeFilial = "" : mCodLotacao = "" : mNomeLotacao = ""
            mCodTipoPessoa = "" : mNomeTipoPessoa = "" : mPrivRecurso = "" : mPrivPadrao = ""
        End Sub

        ''' <summary>Loads the current row: every search names its columns after these fields.</summary>
        Private Sub Carrega(rs As ADODB.Recordset)
            ' Columns are matched by their lower-cased names, so the case of a SQL alias does not
            ' matter, and unknown columns are ignored. NULL becomes "" or 0 through Texto and Num.
            ' For example, BuscaVincModulo's row sets only mNroModulo and Codigo.
            For i As Integer = 0 To rs.Fields.Count - 1
                Dim v As Object = rs.Fields(i).Value
                Select Case LCase(rs.Fields(i).Name)
                    ' In the link searches this column is an alias of v.CodPerfil from a LEFT
                    ' JOIN. A row with no link has NULL there, which loads as "".
                    Case "codigo" : Codigo = Texto(v)
                    Case "denominacao" : mDenominacao = Texto(v)
                    Case "descricao" : mDescricao = Texto(v)
                    Case "privilegios" : mPrivilegios = Texto(v)
                    ' Num uses CShort, so a value outside the Short range throws. Because Carrega
                    ' runs inside the Try of Abre and Avanca, that surfaces as Retorno 2.
                    Case "supervisor" : mSupervisor = Num(v)
                    Case "tipoperfil" : mTipoPerfil = Num(v)
                    Case "desabilitado" : mDesabilitado = Num(v)
                    Case "codempresa" : mCodEmpresa = Texto(v)
                    Case "nomeempresa" : mNomeEmpresa = Texto(v)
                    Case "nrofilial" : mNroFilial = Num(v)
                    Case "nomefilial" : mNomeFilial = Texto(v)
                    Case "codlotacao" : mCodLotacao = Texto(v)
                    Case "nomelotacao" : mNomeLotacao = Texto(v)
                    Case "nromodulo" : mNroModulo = Num(v)
                    Case "codtipopessoa" : mCodTipoPessoa = Texto(v)
                    Case "nometipopessoa" : mNomeTipoPessoa = Texto(v)
                    Case "privrecurso" : mPrivRecurso = Texto(v)
                    Case "privpadrao" : mPrivPadrao = Texto(v)
                End Select
            Next
        End Sub

        ''' <summary>True: a cursor over every profile (LeProximo steps). False: the profile Codigo.</summary>
        Public Sub Busca(pTodos As Boolean)
            ' The first row is loaded at once. Retorno is 1 when SIS_PERFIL is empty and 2 when
            ' the query fails, in which case rsPerfil becomes Nothing.
            If pTodos Then
                mRetorno = Abre(rsPerfil, AddressOf Carrega, Sessao, "SELECT * FROM SIS_PERFIL ORDER BY Codigo")
            Else
                ' Clearing the fields first means that when no profile matches (Retorno 1), the
                ' properties read blank instead of showing the previous profile.
                Limpa()
                Dim rs As ADODB.Recordset = Nothing
                ' Codigo is unique in this lookup, so only the first row matters. The local cursor
                ' is dropped afterwards.
                mRetorno = Abre(rs, AddressOf Carrega, Sessao, "SELECT * FROM SIS_PERFIL WHERE Codigo = ?", Codigo)
            End If
        End Sub

        Public Sub LeProximo()
            ' Avanca returns 1 when rsPerfil is Nothing or already at EOF, so repeated calls past
            ' the end keep returning 1 and leave the last row's values in the properties.
            mRetorno = Avanca(rsPerfil, AddressOf Carrega)
        End Sub

        ''' <summary>
        ''' Stores profile Codigo with its fields: pModo 1 includes it, any other mode updates it.
        ''' Retorno 0, 15 when an included code exists, 45 when an updated one doesn't, 2 on error.
        ''' </summary>
        Public Sub Salva(pModo As Short)
            ' Grava pairs column names and values by position, so both lists must stay in the same
            ' order. Any of these six columns that SIS_PERFIL lacks is left out of the statement
            ' together with its value.
            mRetorno = Grava("SIS_PERFIL", "Codigo", Codigo, pModo, {"Denominacao", "Descricao", "Desabilitado", "Privilegios", "Supervisor", "TipoPerfil"},
                             mDenominacao, mDescricao, mDesabilitado, mPrivilegios, mSupervisor, mTipoPerfil)
        End Sub

        ''' <summary>Removes profile Codigo with its links and its users' links; Retorno as Salva.</summary>
        Public Sub Exclui()
            ' The SIS_PERFIL row is deleted first. If no row was deleted, Remove returns 45
            ' without touching the link tables. Otherwise it deletes by CodPerfil from the nine
            ' SIS_PERFIL_* tables and then from SIS_USUARIO_PERFIL.
            mRetorno = Remove("SIS_PERFIL", "Codigo", Codigo, Vinculos.Select(Function(t) "SIS_PERFIL_" & t).Concat({"SIS_USUARIO_PERFIL"}), "CodPerfil")
        End Sub

        ''' <summary>Every company, the ones linked to the profile first.</summary>
        Public Sub BuscaVincEmpresa(pCodPerfil As String)
            ' The LEFT JOIN keeps every company. Sorting on "v.CodPerfil IS NULL" puts false
            ' (linked) before true (unlinked). For example, with companies 01, 02 and 03, where
            ' only 02 is linked, the order is 02, 01, 03.
            AbreVinculo("SELECT e.empCodEmpresa AS CodEmpresa, e.empRazaoSocial AS NomeEmpresa, v.CodPerfil AS Codigo FROM EMPRESA e" &
                " LEFT JOIN SIS_PERFIL_EMPRESA v ON v.CodEmpresa = e.empCodEmpresa AND v.CodPerfil = ? ORDER BY v.CodPerfil IS NULL, e.empCodEmpresa", pCodPerfil)
        End Sub

        ''' <summary>Every enabled branch of the company, linked to the profile or not.</summary>
        Public Sub BuscaVincFilial(pCodPerfil As String, pCodEmpresa As String)
            ' The profile condition sits in the JOIN, not the WHERE, so unlinked branches still
            ' appear with Codigo "". A filHabilitado value of 0 or NULL counts as enabled.
            AbreVinculo("SELECT f.filNroFilial AS NroFilial, f.filNomeFilial AS NomeFilial, v.CodPerfil AS Codigo FROM FILIAL f" &
                " LEFT JOIN SIS_PERFIL_FILIAL v ON v.CodEmpresa = f.filCodEmpresa AND v.NroFilial = f.filNroFilial AND v.CodPerfil = ?" &
                " WHERE f.filCodEmpresa = ? AND (f.filHabilitado = 0 OR f.filHabilitado IS NULL) ORDER BY f.filNroFilial", pCodPerfil, pCodEmpresa)
        End Sub

        ''' <summary>The lotações granted to the profile in the branch; names through EMPRESA_DESCRITOR.</summary>
        Public Sub BuscaVincLotacao(pCodPerfil As String, pCodEmpresa As String, pNroFilial As Short)
            ' The query starts from the link table, so only granted lotações appear. The two LEFT
            ' JOINs keep a granted code whose name cannot be found, with NomeLotacao "". The name
            ' is looked up under the company that EMPRESA_DESCRITOR maps the branch's company to.
            AbreVinculo("SELECT v.CodLotacao, l.lotDenominacao AS NomeLotacao, v.CodPerfil AS Codigo FROM SIS_PERFIL_LOTACAO v" &
                " LEFT JOIN EMPRESA_DESCRITOR d ON d.dcrCodEmpresa = v.CodEmpresa" &
                " LEFT JOIN LOTACAO l ON l.lotCodEmpresa = d.dcrCodEmpLotac AND l.lotCodLotacao = v.CodLotacao" &
                " WHERE v.CodPerfil = ? AND v.CodEmpresa = ? AND v.NroFilial = ? ORDER BY v.CodLotacao", pCodPerfil, pCodEmpresa, pNroFilial)
        End Sub

        ''' <summary>The modules granted to the profile.</summary>
        Public Sub BuscaVincModulo(pCodPerfil As String)
            ' Only linked rows are returned, so every row's Codigo equals pCodPerfil.
            AbreVinculo("SELECT NroModulo, CodPerfil AS Codigo FROM SIS_PERFIL_MODULO WHERE CodPerfil = ? ORDER BY NroModulo", pCodPerfil)
        End Sub

        ''' <summary>Every person type (or the one given), linked to the profile or not.</summary>
        Public Sub BuscaVincTipoPessoa(pCodPerfil As String, pCodTipoPessoa As String)
            Dim sql As String = "SELECT t.tppCodTipoPessoa AS CodTipoPessoa, t.tppDenominacao AS NomeTipoPessoa, v.CodPerfil AS Codigo FROM TIPO_PESSOA t" &
                " LEFT JOIN SIS_PERFIL_TIPOPESSOA v ON v.CodTipoPessoa = t.tppCodTipoPessoa AND v.CodPerfil = ?"
            ' A blank or all-space code lists every person type. Otherwise exactly one row is
            ' returned, and Retorno is 1 when no such type exists.
            If Trim(pCodTipoPessoa) = "" Then
                AbreVinculo(sql & " ORDER BY t.tppCodTipoPessoa", pCodPerfil)
            Else
                AbreVinculo(sql & " WHERE t.tppCodTipoPessoa = ?", pCodPerfil, pCodTipoPessoa)
            End If
        End Sub

        ''' <summary>
        ''' One resource (by ItemKey): its default privileges, and the profile's own privilege and
        ''' code when linked. Retorno 0 when the resource exists, 1 when not, 2 on error.
        ''' </summary>
        Public Sub BuscaVincRecurso(pCodPerfil As String, pNroModulo As Short, pCodRecurso As String)
            ' The WHERE filters on the resource alone, so an existing resource always yields one
            ' row. When it is not linked, PrivRecurso and Codigo load as "".
            AbreVinculo("SELECT r.PrivilegiosPadrao AS PrivPadrao, v.Privilegio AS PrivRecurso, v.CodPerfil AS Codigo FROM SIS_RECURSO_SISTEMA r" &
                " LEFT JOIN SIS_PERFIL_RECURSO v ON v.NroModulo = r.NroModulo AND v.CodRecurso = r.ItemKey AND v.CodPerfil = ?" &
                " WHERE r.NroModulo = ? AND r.ItemKey = ?", pCodPerfil, pNroModulo, pCodRecurso)
        End Sub

        ''' <summary>The same for an external customisation of the module (by its identification).</summary>
        Public Sub BuscaVincCustomizacao(pCodPerfil As String, pNroModulo As Short, pIdentificacao As String)
            AbreVinculo("SELECT c.PrivilegiosPadrao AS PrivPadrao, v.Privilegio AS PrivRecurso, v.CodPerfil AS Codigo FROM SIS_CUSTOMIZACAO c" &
                " LEFT JOIN SIS_PERFIL_CUSTOM v ON v.NroModulo = c.NroModulo AND v.CodRecurso = c.Identificacao AND v.CodPerfil = ?" &
                " WHERE c.NroModulo = ? AND c.Identificacao = ?", pCodPerfil, pNroModulo, pIdentificacao)
        End Sub

        Private Sub AbreVinculo(sql As String, ParamArray valores() As Object)
            ' These are cleared before the query so that when it returns 1 or 2, nothing from the
            ' previous search remains. Denominacao and the other profile fields are not touched.
            Codigo = ""
            LimpaVinculo()
            ' The array is passed straight into Abre's ParamArray, so the "?" parameters keep the
            ' order given by the caller.
            mRetorno = Abre(rsVinc, AddressOf Carrega, Sessao, sql, valores)
        End Sub

        ''' <summary>Next row of the last BuscaVinc* search (the cursor knows its link type).</summary>
        Public Sub LeProximoVinculo(pTipo As Short)
            ' Once past the last row, Retorno is 1 and the properties keep the last loaded row.
            mRetorno = Avanca(rsVinc, AddressOf Carrega)
        End Sub

        ''' <summary>Mode 0 revokes the company (with its branches and lotações), 1 grants it.</summary>
        Public Sub ProcessaVincEmpresa(pCodPerfil As String, pCodEmpresa As String, pModo As Short)
            ' Revoking removes the company's lotações and branches first. Or evaluates both calls,
            ' and since each returns 0 or 2, any failure gives 2 and stops the method before the
            ' company link is touched.
            If pModo = 0 Then
                mRetorno = Vincula("SIS_PERFIL_LOTACAO", "CodPerfil,CodEmpresa", 2, 0, pCodPerfil, pCodEmpresa) Or
                    Vincula("SIS_PERFIL_FILIAL", "CodPerfil,CodEmpresa", 2, 0, pCodPerfil, pCodEmpresa)
                If mRetorno <> 0 Then Exit Sub
            End If
            ' Vincula always deletes the matching row and inserts only in mode 1. Granting twice
            ' therefore leaves one row, and a mode other than 0 or 1 removes just the company
            ' link.
            mRetorno = Vincula("SIS_PERFIL_EMPRESA", "CodPerfil,CodEmpresa", 2, pModo, pCodPerfil, pCodEmpresa)
        End Sub

        ''' <summary>Mode 0 revokes the branch (with its lotações), 1 grants it.</summary>
        Public Sub ProcessaVincFilial(pCodPerfil As String, pCodEmpresa As String, pNroFilial As Short, pModo As Short)
            If pModo = 0 Then
                ' The branch's lotações go first so that none remain under a revoked branch.
                mRetorno = Vincula("SIS_PERFIL_LOTACAO", "CodPerfil,CodEmpresa,NroFilial", 3, 0, pCodPerfil, pCodEmpresa, pNroFilial)
                If mRetorno <> 0 Then Exit Sub
            End If
            mRetorno = Vincula("SIS_PERFIL_FILIAL", "CodPerfil,CodEmpresa,NroFilial", 3, pModo, pCodPerfil, pCodEmpresa, pNroFilial)
        End Sub

        Public Sub ProcessaVincLotacao(pCodPerfil As String, pCodEmpresa As String, pNroFilial As Short, pCodLotacao As String, pModo As Short)
            ' All four columns form the key, so a grant is a delete followed by an insert of the
            ' same row.
            mRetorno = Vincula("SIS_PERFIL_LOTACAO", "CodPerfil,CodEmpresa,NroFilial,CodLotacao", 4, pModo, pCodPerfil, pCodEmpresa, pNroFilial, pCodLotacao)
        End Sub

        Public Sub ProcessaVincModulo(pCodPerfil As String, pNroModulo As Short, pModo As Short)
            mRetorno = Vincula("SIS_PERFIL_MODULO", "CodPerfil,NroModulo", 2, pModo, pCodPerfil, pNroModulo)
        End Sub

        Public Sub ProcessaVincTipoPessoa(pCodPerfil As String, pCodTipoPessoa As String, pModo As Short)
            mRetorno = Vincula("SIS_PERFIL_TIPOPESSOA", "CodPerfil,CodTipoPessoa", 2, pModo, pCodPerfil, pCodTipoPessoa)
        End Sub

        ''' <summary>Stores the profile's privilege on a resource ("" = the profile's own privileges).</summary>
        Public Sub ProcessaVincRecurso(pCodPerfil As String, pNroModulo As Short, pCodRecurso As String, pPrivilegios As String)
            ' The key is the first three columns and excludes Privilegio. For example, granting
            ' "1100" where "1000" was stored deletes the old row and inserts the new privilege,
            ' leaving one row.
            mRetorno = Vincula("SIS_PERFIL_RECURSO", "CodPerfil,NroModulo,CodRecurso,Privilegio", 3, 1, pCodPerfil, pNroModulo, pCodRecurso, pPrivilegios)
        End Sub

        Public Sub ProcessaVincCustom(pCodPerfil As String, pNroModulo As Short, pIdentificacao As String, pPrivilegios As String)
            ' The customisation's identification is stored in the CodRecurso column.
            mRetorno = Vincula("SIS_PERFIL_CUSTOM", "CodPerfil,NroModulo,CodRecurso,Privilegio", 3, 1, pCodPerfil, pNroModulo, pIdentificacao, pPrivilegios)
        End Sub

        ''' <summary>Gives profile Codigo the same privilege on every resource below pCodRecurso.</summary>
        Public Sub AlteraPrivilegio(pNroModulo As Short, pCodRecurso As String, pPrivilegios As String)
            Try
                ' Maps each parent key (RootKey) to its child ItemKeys. A single query below loads
                ' the module's whole tree, rather than one query per level.
                Dim filhos As New Dictionary(Of String, List(Of String))
                Dim rs As ADODB.Recordset = Consulta(Sessao, "SELECT ItemKey, RootKey FROM SIS_RECURSO_SISTEMA WHERE NroModulo = ?", pNroModulo)
                Do Until rs.EOF
                    Dim pai As String = Texto(rs.Fields("RootKey").Value)
                    If Not filhos.ContainsKey(pai) Then filhos(pai) = New List(Of String)
                    filhos(pai).Add(Texto(rs.Fields("ItemKey").Value))
                    rs.MoveNext()
                Loop
                ' Breadth-first walk from pCodRecurso. Seeding vistos with the start resource
                ' means the start itself is never written, and a RootKey cycle cannot loop
                ' forever. For example, with A → B, C and B → D, starting at A writes B, C and
                ' then D.
                Dim pendentes As New Queue(Of String)({pCodRecurso}), vistos As New HashSet(Of String)({pCodRecurso})
                ' Stays 0 when the resource has no children.
                mRetorno = 0
                Do While pendentes.Count > 0
                    Dim chave As String = pendentes.Dequeue()
                    If filhos.ContainsKey(chave) Then
                        For Each filho As String In filhos(chave)
                            If vistos.Add(filho) Then
                                ProcessaVincRecurso(Codigo, pNroModulo, filho, pPrivilegios)
                                ' Stops at the first failed write; rows already written stay as
                                ' they are.
                                If mRetorno <> 0 Then Exit Sub
                                pendentes.Enqueue(filho)
                            End If
                        Next
                    End If
                Loop
            Catch
                ' Reached when reading the tree fails. Write failures return through Exit Sub with
                ' their own Retorno.
                mRetorno = 2
            End Try
        End Sub

        ''' <summary>
        ''' Copies profile pOrigem with all its links under the code pNovo. Retorno TEM on success,
        ''' NAO_EXISTE without the source, SEM_EMP_FILIAL when the source has no branch granted.
        ''' </summary>
        Public Sub DuplicaPerfil(pOrigem As String, pNovo As String)
            Try
                ' Only the source's existence is checked here.
                If CInt(Consulta(Sessao, "SELECT COUNT(*) FROM SIS_PERFIL WHERE Codigo = ?", pOrigem).Fields(0).Value) = 0 Then
                    mRetorno = EnumTpRet.NAO_EXISTE
                ElseIf CInt(Consulta(Sessao, "SELECT COUNT(*) FROM SIS_PERFIL_FILIAL f JOIN SIS_PERFIL_EMPRESA e ON e.CodPerfil = f.CodPerfil AND e.CodEmpresa = f.CodEmpresa WHERE f.CodPerfil = ?", pOrigem).Fields(0).Value) = 0 Then
                    mRetorno = EnumTpRet.SEM_EMP_FILIAL
                Else
                    ' Copies the profile row and then each link table, each with its own INSERT. A
                    ' failure partway goes to the Catch and sets ERRO, leaving the rows copied so
                    ' far in place.
                    Copia("SIS_PERFIL", "Codigo", pOrigem, pNovo)
                    ' SIS_USUARIO_PERFIL is not in Vinculos, so the copy starts with no users.
                    For Each t As String In Vinculos
                        Copia("SIS_PERFIL_" & t, "CodPerfil", pOrigem, pNovo)
                    Next
                    mRetorno = EnumTpRet.TEM
                End If
            Catch
                mRetorno = EnumTpRet.ERRO
            End Try
        End Sub

        ''' <summary>Copies the rows of a table whose column chave holds pOrigem, with pNovo there.</summary>
        Private Shared Sub Copia(tabela As String, chave As String, pOrigem As String, pNovo As String)
            ' The "1 = 0" condition returns no rows but still supplies the table's field list,
            ' which gives the column names.
            Dim rs As ADODB.Recordset = Consulta(Sessao, "SELECT * FROM " & tabela & " WHERE 1 = 0")
            Dim colunas(rs.Fields.Count - 1) As String
            For i As Integer = 0 To colunas.Length - 1
                colunas(i) = rs.Fields(i).Name
            Next
            Dim lista As String = String.Join(",", colunas)
            ' The list is wrapped in commas so that only a whole column name matches, and the text
            ' compare ignores case. For example, with columns CodPerfil, NroModulo and CodRecurso
            ' and chave "CodPerfil", ",CodPerfil,NroModulo,CodRecurso," becomes
            ' "?,NroModulo,CodRecurso". The first "?" receives pNovo and the WHERE "?" receives
            ' pOrigem, matching the order of the parameters.
            Executa(Sessao, "INSERT INTO " & tabela & " (" & lista & ") SELECT " & Replace("," & lista & ",", "," & LCase(chave) & ",", ",?,", , , CompareMethod.Text).Trim(","c) &
                " FROM " & tabela & " WHERE " & chave & " = ?", pNovo, pOrigem)
        End Sub

    End Class

End Namespace
