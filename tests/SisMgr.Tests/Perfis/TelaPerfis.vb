Imports System.Reflection
Imports System.Windows.Forms
Imports SisMgr
Imports VBLibrary
Imports Xunit

''' <summary>
''' The profile screen as Cadastros › Perfis opens it (the default instance, Show(0)), and a
''' user's clicks on its grids, trees, boxes and toolbars: a control that can't be reached (hidden
''' or disabled) fails the test instead of being clicked.
''' </summary>
Friend Module TelaPerfis

    ''' <summary>Message boxes answered Yes to the texts given, No to the others; their texts are kept.</summary>
    Public Function Respostas(ParamArray sim() As String) As List(Of String)
        Dim lista As New List(Of String)
        VB6Methods.MsgBoxAnswer = Function(texto, botoes, titulo)
                                      lista.Add(texto)
                                      Return If(sim.Contains(texto), MsgBoxResult.Yes, MsgBoxResult.No)
                                  End Function
        Return lista
    End Function

    ''' <summary>Raises the control's event as the user's action does (its protected OnXxx).</summary>
    Private Sub Evento(c As Control, metodo As String, e As EventArgs)
        c.GetType().GetMethod(metodo, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
    End Sub

    Private Sub Alcanca(c As Control)
        Assert.True(c.Visible AndAlso c.Enabled, c.Name & " can't be reached")
    End Sub

    ''' <summary>A click (or double click) on the grid row whose first column reads pTexto.</summary>
    Public Sub Clica(g As VB6MSFlexGrid, pTexto As String, Optional duplo As Boolean = False)
        Alcanca(g)
        For i As Integer = 1 To g.Rows - 1
            g.Row = i
            g.Col = 0
            If g.Text = pTexto Then
                Evento(g, "OnClick", EventArgs.Empty)
                If duplo Then Evento(g, "OnDoubleClick", EventArgs.Empty)
                Return
            End If
        Next
        Throw New Sdk.XunitException(pTexto & " is not in " & g.Name)
    End Sub

    ''' <summary>
    ''' The grid's filled rows, cells joined by "|"; a cell showing the picture ok (the granted mark)
    ''' reads "x".
    ''' </summary>
    Public Function Grade(g As VB6MSFlexGrid, Optional ok As VB6PictureBox = Nothing) As List(Of String)
        Dim l As New List(Of String)
        For i As Integer = 1 To g.Rows - 1
            g.Row = i
            g.Col = 0
            If g.Text = "" Then Continue For
            Dim celulas As New List(Of String)
            For c As Integer = 0 To g.Cols - 1
                g.Col = c
                celulas.Add(If(ok IsNot Nothing AndAlso g.CellPicture IsNot Nothing AndAlso g.CellPicture Is ok.Picture, "x", g.Text))
            Next
            l.Add(String.Join("|", celulas))
        Next
        Return l
    End Function

    ''' <summary>Every node of the tree, parents first.</summary>
    Public Function Nos(t As TreeView) As List(Of TreeNode)
        Dim l As New List(Of TreeNode)
        Dim anda As Action(Of TreeNodeCollection) = Nothing
        anda = Sub(ns)
                   For Each n As TreeNode In ns
                       l.Add(n)
                       anda(n.Nodes)
                   Next
               End Sub
        anda(t.Nodes)
        Return l
    End Function

    ''' <summary>A click on the tree node whose text starts with pTexto.</summary>
    Public Sub ClicaNo(t As VB6TreeView, pTexto As String)
        Alcanca(t)
        Dim n As TreeNode = Nos(t).First(Function(x) x.Text.StartsWith(pTexto))
        Evento(t, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(n, MouseButtons.Left, 1, n.Bounds.Left + 1, n.Bounds.Top + 1))
    End Sub

    ''' <summary>The user ticks (1) or unticks (0) a box, or picks an option.</summary>
    Public Sub Marca(c As CheckBox, valor As Short)
        Alcanca(c)
        c.CheckState = valor
    End Sub

    Public Sub Marca(c As RadioButton)
        Alcanca(c)
        c.Checked = True
    End Sub

    ''' <summary>A click on a button.</summary>
    Public Sub Clica(b As Button)
        Alcanca(b)
        b.PerformClick()
    End Sub

    ''' <summary>A click on the toolbar button with this caption (Inclui, Edita, … Imprime, Sai).</summary>
    Public Sub Barra(tb As CRToolBar80.CRTBAR, titulo As String)
        Dim b As ToolStripItem = DirectCast(tb.Controls(0), ToolStrip).Items.Cast(Of ToolStripItem).First(Function(x) x.Text = titulo)
        Assert.True(b.Visible AndAlso b.Enabled, titulo & " is not active")
        b.PerformClick()
    End Sub

    ''' <summary>Typing into a text box.</summary>
    Public Sub Digita(t As TextBox, texto As String)
        Alcanca(t)
        t.Text = texto
    End Sub

    ''' <summary>
    ''' Runs acao on the profile screen, opened as the menu opens it; with pCodigo, the profile is
    ''' first taken into edit by a double click on its row. The screen is closed afterwards.
    ''' </summary>
    Public Sub NaTela(pCodigo As String, acao As Action(Of f76Perfis))
        Ui.Run(Sub()
                   Dim t As f76Perfis = Global.SisMgr.My.MyProject.Forms.f76Perfis
                   Try
                       t.Show(0, Nothing)
                       If pCodigo IsNot Nothing Then Clica(t.gdPerfil, pCodigo, True)
                       acao(t)
                   Finally
                       t.Close()
                   End Try
               End Sub)
    End Sub

End Module

''' <summary>
''' Rows of the profile tests: profiles "PF…", companies P81 (branches 1 and 2, 3 disabled, lotações
''' through descriptor P80) and P82, person types "PF…", payroll types "88…", module 3's resources and
''' a customisation; the options, customer code and folders they change are put back.
''' </summary>
Public MustInherit Class BasePerfis
    Implements IDisposable

    Private ReadOnly mOpcao As String = ""
    Private ReadOnly mCustomID As String = CR77LibLogin.HSIS.CustomID
    Private ReadOnly mControle As Short = G_GEN.G_UsuarioControle
    Private ReadOnly mTemp As String = CR77LibLogin.HSIS.DiretorioTemp
    Private ReadOnly mTrilha As Boolean = CR77LibLogin.HSIS.GeraTrilha
    Private ReadOnly mSysAdmin As Boolean = CR77LibLogin.HSIS.SysAdmin
    Private ReadOnly mRegConexao As CRCfgMgr80.CRRegConexao = CR77Lib.CR_oRegConexao
    Protected ReadOnly Pasta As String = IO.Path.Combine(IO.Path.GetTempPath(), "pf" & Guid.NewGuid().ToString("N")) & IO.Path.DirectorySeparatorChar

    Public Sub New()
        Ui.Run(Sub() Db.Conecta())
        Limpa()
        CR77Lib.oFAD.CR_fGetOpcaoModulo(9, 10, mOpcao)
        Db.Sql("UPDATE SIS_MODULO_OPCAO SET Valor = '1' WHERE NroModulo = 9 AND NroOpcao = 10")
        Db.Sql("INSERT INTO SIS_MODULO_OPCAO (NroModulo, NroOpcao, Valor) VALUES (6, 10, '1')")
        Db.Sql("INSERT INTO EMPRESA (empCodEmpresa, empRazaoSocial) VALUES ('P81', 'Alfa PF'), ('P82', 'Beta PF')")
        Db.Sql("INSERT INTO EMPRESA_DESCRITOR (dcrCodEmpresa, dcrCodEmpLotac) VALUES ('P81', 'P80')")
        Db.Sql("INSERT INTO FILIAL (filCodEmpresa, filNroFilial, filNomeFilial, filHabilitado) VALUES ('P81', 1, 'Matriz', 0), ('P81', 2, 'Campinas', NULL), ('P81', 3, 'Fechada', 1)")
        Db.Sql("INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao) VALUES ('P80', 'PFL1', 'Diretoria'), ('P80', 'PFL2', 'Produção')")
        Db.Sql("INSERT INTO TIPO_PESSOA (tppCodTipoPessoa, tppDenominacao) VALUES ('PFE', 'Empregado'), ('PFT', 'Terceiro')")
        Db.Sql("INSERT INTO TIPOFOLHA (tflCodFolha, tflDenominRotina) VALUES ('8813', 'Décimo Terceiro'), ('8801', 'Mensal')")
        Db.Sql("INSERT INTO SIS_RECURSO_SISTEMA (NroModulo, ItemKey, RootKey, Descricao, Indentacao, PrivilegiosPadrao, Opcional) VALUES " &
               "(3, 'R0300', 'ROOT', 'Cargos', 0, '1000', 0), (3, 'R0301', 'R0300', 'Tabela de Cargos', 1, '1110', 0), (3, 'R0302', 'R0301', 'Faixas', 2, '1110', 0)")
        Db.Sql("INSERT INTO SIS_CUSTOMIZACAO (NroModulo, Identificacao, Titulo, PrivilegiosPadrao) VALUES (3, 'PFREL', 'Relatório PF', '1001')")
        IO.Directory.CreateDirectory(Pasta)
        CR77LibLogin.HSIS.DiretorioTemp = Pasta
        CR77LibLogin.HSIS.GeraTrilha = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Limpa()
        Db.Sql("UPDATE SIS_MODULO_OPCAO SET Valor = ? WHERE NroModulo = 9 AND NroOpcao = 10", mOpcao)
        CR77LibLogin.HSIS.CustomID = mCustomID
        CR77LibLogin.HSIS.DiretorioTemp = mTemp
        CR77LibLogin.HSIS.GeraTrilha = mTrilha
        CR77LibLogin.HSIS.SysAdmin = mSysAdmin
        CR77Lib.CR_oRegConexao = mRegConexao
        G_GEN.G_UsuarioControle = mControle
        If IO.Directory.Exists(Pasta) Then IO.Directory.Delete(Pasta, True)
    End Sub

    Private Shared Sub Limpa()
        VB6Methods.MsgBoxAnswer = Nothing
        For Each t As String In {"EMPRESA", "FILIAL", "LOTACAO", "MODULO", "RECURSO", "TIPOPESSOA", "CUSTOM", "RESTRICAO", "FOLHA"}
            Db.Sql("DELETE FROM SIS_PERFIL_" & t & " WHERE CodPerfil LIKE 'PF%'")
        Next
        Db.Sql("DELETE FROM SIS_PERFIL WHERE Codigo LIKE 'PF%'")
        Db.Sql("DELETE FROM SIS_PERFIL_VINCULOS_TMP WHERE PFLNROESTACAO = ?", CR77LibLogin.HSIS.NroEstacao)
        Db.Sql("DELETE FROM SIS_PERFIL_INDICE")
        Db.Sql("DELETE FROM SIS_AUDITORIA WHERE Operacao LIKE '%PF%'")
        Db.Sql("DELETE FROM SIS_MODULO_OPCAO WHERE NroModulo = 6 AND NroOpcao = 10")
        Db.Sql("DELETE FROM SIS_RECURSO_SISTEMA WHERE NroModulo = 3")
        Db.Sql("DELETE FROM SIS_CUSTOMIZACAO WHERE NroModulo = 3")
        Db.Sql("DELETE FROM TIPO_PESSOA WHERE tppCodTipoPessoa LIKE 'PF%'")
        Db.Sql("DELETE FROM TIPOFOLHA WHERE tflCodFolha LIKE '88%'")
        Db.Sql("DELETE FROM LOTACAO WHERE lotCodEmpresa = 'P80'")
        Db.Sql("DELETE FROM FILIAL WHERE filCodEmpresa IN ('P81', 'P82')")
        Db.Sql("DELETE FROM EMPRESA_DESCRITOR WHERE dcrCodEmpresa = 'P81'")
        Db.Sql("DELETE FROM EMPRESA WHERE empCodEmpresa IN ('P81', 'P82')")
    End Sub

    ''' <summary>A profile as the screen saves one (Supervisor 0 supervisor, 1/2 without/with ExecSP, 3/4 basic).</summary>
    Protected Shared Sub NovoPerfil(codigo As String, nome As String, supervisor As Short, privilegios As String, Optional desabilitado As Short = 0, Optional descricao As String = "")
        Db.Sql("INSERT INTO SIS_PERFIL (Codigo, Denominacao, Supervisor, Privilegios, TipoPerfil, Desabilitado, Descricao) VALUES (?, ?, ?, ?, 0, ?, ?)",
               codigo, nome, supervisor, privilegios, desabilitado, descricao)
    End Sub

    ''' <summary>A link row of the profile: SIS_PERFIL_&lt;tabela&gt; (CodPerfil, the columns given).</summary>
    Protected Shared Sub Vinculo(tabela As String, colunas As String, ParamArray valores() As Object)
        Db.Sql("INSERT INTO SIS_PERFIL_" & tabela & " (CodPerfil, " & colunas & ") VALUES (?" & String.Concat(Enumerable.Repeat(", ?", valores.Length - 1)) & ")", valores)
    End Sub

    ''' <summary>The rows of a query as text, columns joined by "|".</summary>
    Protected Shared Function Texto(sql As String, ParamArray valores() As Object) As List(Of String)
        Return Db.Linhas(sql, valores).Select(Function(l) String.Join("|", l.Select(Function(v) CStr(If(IsDBNull(v), "", v))))).ToList()
    End Function

End Class
