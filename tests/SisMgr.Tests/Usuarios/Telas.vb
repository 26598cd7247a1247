Imports System.Windows.Forms

''' <summary>
''' Screens as MDIGen opens them: the default instance shown modeless inside the MDI form, with
''' what start-up leaves behind (the connection, its record, the work folder where reports go).
''' </summary>
Public Module Telas

    Private mMdi As VBLibrary.VB6MdiForm
    Public ReadOnly Trabalho As String = IO.Path.Combine(IO.Path.GetTempPath(), "SisMgrTestes") & IO.Path.DirectorySeparatorChar

    ''' <summary>The program's default form instances (My.Forms), the ones MDIGen opens.</summary>
    Friend ReadOnly Property Janelas As SisMgr.My.MyProject.MyForms
        Get
            Return SisMgr.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Shows the form as MDIGen does (run it on the UI thread) and gives it back.</summary>
    Public Function Abre(Of T As VBLibrary.VB6Form)(f As T) As T
        Db.Conecta()
        If mMdi Is Nothing OrElse mMdi.IsDisposed Then
            mMdi = New VBLibrary.VB6MdiForm With {.Size = New Drawing.Size(1200, 900)}
            mMdi.Show()
            CR77LibView.FMDI = mMdi
        End If
        IO.Directory.CreateDirectory(Trabalho)
        CR77LibLogin.HSIS.DiretorioTemp = Trabalho
        If CR77Lib.CR_oRegConexao Is Nothing Then CR77Lib.CR_oRegConexao = New CRCfgMgr80.CRRegConexao With {.FonteDados = "sismgr", .UserID = "postgres"}
        f.Show(0, Nothing)
        ' The MDI form goes with its last child: other tests answer "the visible form".
        Dim mdi As VBLibrary.VB6MdiForm = mMdi
        AddHandler f.FormClosed, Sub() mdi.BeginInvoke(Sub() If mdi.MdiChildren.Length = 0 Then mdi.Close())
        Return f
    End Function

    ''' <summary>The request the report stand-in wrote for report pNome (then removed).</summary>
    Public Function Pedido(pNome As String) As String()
        Dim arq As String = Trabalho & pNome & ".txt"
        If Not IO.File.Exists(arq) Then Return {}
        Dim linhas As String() = IO.File.ReadAllLines(arq)
        IO.File.Delete(arq)
        Return linhas
    End Function

    ''' <summary>The items of a VB6 list or combo box, trimmed.</summary>
    Public Function Itens(lb As Object) As String()
        Return Enumerable.Range(0, lb.ListCount).Select(Function(i) CStr(lb.List(i)).Trim()).ToArray()
    End Function

    ''' <summary>Chooses the pick list's row of code pCodigo, lists the codes it showed and confirms.</summary>
    Friend Function Escolhe(p As CRPLst80.fPickList, pCodigo As String) As String()
        Dim linhas = p.lvItens.Items.Cast(Of ListViewItem)().ToList()
        linhas.First(Function(x) x.Text = pCodigo).Selected = True
        p.cmdOk.PerformClick()
        Return linhas.Select(Function(x) x.Text).ToArray()
    End Function

End Module
