' Stand-in for the VB6 migration runtime (VBLibrary): VB6 forms (Load, Show, QueryUnload/Unload,
' MDI children, the Forms collection) and control arrays. Sizes that the program's code sets or
' reads (Top, Left, Width, Height, ScaleHeight) are in VB6 twips, 15 to the pixel.
Imports System.Reflection
Imports System.Windows.Forms

Namespace VBLibrary

    Public Class VB6Form
        Inherits Form

        ''' <summary>The form whose controls are being built; each control keeps it, to raise no events for
        ''' the form's design-time values, as VB6 did.</summary>
        Friend Shared Building As VB6Form
        Friend Shared ReadOnly Loaded As New List(Of VB6Form)
        Friend Const Twips As Integer = 15
        Private mInit, mLoaded, mUnloading As Boolean
        Private mToolTip As ToolTip
        Private mPointer As VBRUN.MousePointerConstants

        Public Event QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short)
        Public Event Unload(ByRef Cancel As Short)
        ''' <summary>VB6 Load: raised once, by Load6 or by the first Show, before the form is shown.</summary>
        Public Shadows Event Load As EventHandler
        Public Shadows Event Resize As EventHandler

        Protected Overridable Sub InitializeComponents()
        End Sub

        ''' <summary>True while the controls are built; going False wires the control arrays' Click handlers.</summary>
        Protected Property ObjectIsInitializing As Boolean
            Get
                Return mInit
            End Get
            Set(value As Boolean)
                If value = mInit Then Return
                mInit = value
                Building = If(value, Me, Nothing)
                If value Then Return
                For Each f In [GetType]().GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Dim arr = TryCast(f.GetValue(Me), IVB6ControlArray)
                    If arr IsNot Nothing Then arr.Wire(Me)
                Next
            End Set
        End Property

        Friend Shared Function Quiet(builder As VB6Form) As Boolean
            Return builder IsNot Nothing AndAlso builder.mInit
        End Function

        Protected ReadOnly Property ToolTip1 As ToolTip
            Get
                If mToolTip Is Nothing Then mToolTip = New ToolTip()
                Return mToolTip
            End Get
        End Property

        Public Property BorderStyle As VBRUN.FormBorderStyleConstants
            Get
                Return FormBorderStyle
            End Get
            Set(value As VBRUN.FormBorderStyleConstants)
                FormBorderStyle = value
            End Set
        End Property

        Public ReadOnly Property Caption As String
            Get
                Return Text
            End Get
        End Property

        Public Property HelpContextID As Integer
        Public Property MDIChild As Boolean

        Public Property MaxButton As Boolean
            Get
                Return MaximizeBox
            End Get
            Set(value As Boolean)
                MaximizeBox = value
            End Set
        End Property

        Public Property MinButton As Boolean
            Get
                Return MinimizeBox
            End Get
            Set(value As Boolean)
                MinimizeBox = value
            End Set
        End Property

        Public Property MousePointer As VBRUN.MousePointerConstants
            Get
                Return mPointer
            End Get
            Set(value As VBRUN.MousePointerConstants)
                mPointer = value
                Cursor = If(value = VBRUN.MousePointerConstants.vbHourglass, Cursors.WaitCursor, Cursors.Default)
            End Set
        End Property

        Public ReadOnly Property ScaleHeight As Integer
            Get
                Return ClientSize.Height * Twips
            End Get
        End Property

        Public Shadows Property Top As Integer
            Get
                Return MyBase.Top * Twips
            End Get
            Set(value As Integer)
                MyBase.Top = value \ Twips
            End Set
        End Property

        Public Shadows Property Left As Integer
            Get
                Return MyBase.Left * Twips
            End Get
            Set(value As Integer)
                MyBase.Left = value \ Twips
            End Set
        End Property

        Public Shadows Property Width As Integer
            Get
                Return MyBase.Width * Twips
            End Get
            Set(value As Integer)
                MyBase.Width = value \ Twips
            End Set
        End Property

        Public Shadows Property Height As Integer
            Get
                Return MyBase.Height * Twips
            End Get
            Set(value As Integer)
                MyBase.Height = value \ Twips
            End Set
        End Property

        ''' <summary>VB6 Show: 0 shows modeless (inside the MDI form when MDIChild), 1 shows modal and blocks until unloaded.</summary>
        Public Overloads Sub Show(modal As Integer, Optional ownerForm As Object = Nothing)
            If modal = 0 AndAlso MDIChild AndAlso MdiParent Is Nothing AndAlso VB6MdiForm.Current IsNot Nothing AndAlso VB6MdiForm.Current.Visible Then MdiParent = VB6MdiForm.Current
            LoadForm()
            If IsDisposed Then Return
            If modal = 0 Then
                MyBase.Show()
                Activate()
            ElseIf Not Visible Then
                ShowDialog()
                Dispose()
            End If
        End Sub

        ''' <summary>VB6 Load: raises Load once, without showing the form.</summary>
        Friend Sub LoadForm()
            If mLoaded Then Return
            mLoaded = True
            Loaded.Add(Me)
            RaiseEvent Load(Me, EventArgs.Empty)
        End Sub

        ''' <summary>VB6 Unload: QueryUnload, the MDI children's unload, then Unload (a non-zero Cancel
        ''' keeps the form); then the form is destroyed.</summary>
        Friend Sub UnloadForm(Optional mode As Short = 1)
            If IsDisposed OrElse mUnloading Then Return
            If mLoaded AndAlso Not AskUnload(mode) Then Return
            mUnloading = True
            If Modal Then
                DialogResult = DialogResult.Cancel
            Else
                If IsHandleCreated Then Close()
                Dispose()
            End If
        End Sub

        Private Function AskUnload(mode As Short) As Boolean
            Dim cancel As Short
            RaiseEvent QueryUnload(cancel, mode)
            If cancel <> 0 Then Return False
            For Each child In MdiChildren.OfType(Of VB6Form)().ToArray()
                child.UnloadForm(4)
                If Not child.IsDisposed Then Return False
            Next
            RaiseEvent Unload(cancel)
            Return cancel = 0
        End Function

        Protected Overrides Sub OnLoad(e As EventArgs)
            LoadForm()
            MyBase.OnLoad(e)
        End Sub

        Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
            ' The close box runs the unload events; an MDI form's own unload takes care of its children.
            If Not mUnloading AndAlso mLoaded AndAlso Not e.Cancel AndAlso e.CloseReason <> CloseReason.MdiFormClosing Then e.Cancel = Not AskUnload(0)
            MyBase.OnFormClosing(e)
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            If Not mInit Then RaiseEvent Resize(Me, e)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            Loaded.Remove(Me)
            If disposing AndAlso mToolTip IsNot Nothing Then mToolTip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class VB6MdiForm
        Inherits VB6Form

        ''' <summary>The MDI form that VB6 MDI children open in.</summary>
        Friend Shared Current As VB6MdiForm

        Public Sub New()
            IsMdiContainer = True
            Current = Me
        End Sub

        Public Property LinkMode As Integer
        Public Property LinkTopic As String

        ''' <summary>VB6 MDIForm.ActiveForm: the active MDI child.</summary>
        Public Shadows ReadOnly Property ActiveForm As Form
            Get
                Return ActiveMdiChild
            End Get
        End Property

        Protected Overrides Sub Dispose(disposing As Boolean)
            If Current Is Me Then Current = Nothing
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Module VB6Globals
        ''' <summary>The stand-in keeps no state that needs setting up before the first form.</summary>
        Public Sub EnsureVB6LibraryInitialization()
        End Sub

        ''' <summary>VB6 Forms: the loaded forms.</summary>
        Public ReadOnly Property Forms6 As IEnumerable(Of VB6Form)
            Get
                Return VB6Form.Loaded.ToArray()
            End Get
        End Property
    End Module

    Friend Interface IVB6ControlArray
        Sub Wire(form As Object)
    End Interface

    ''' <summary>A VB6 control array: each element's index is the _NNN suffix of its name, and the form's
    ''' <c>name_Click(ByRef Index As Short)</c> handler is called on the elements' Click.</summary>
    Public Class VB6ControlArray(Of T)
        Implements IEnumerable, IVB6ControlArray

        Private ReadOnly mItems As New SortedDictionary(Of Integer, T)
        Private ReadOnly mName As String

        Public Sub New(controls As T())
            For Each c As Object In controls
                Dim n As String = c.Name
                Dim i = n.LastIndexOf("_"c)
                mName = n.Substring(0, i)
                mItems(CInt(n.Substring(i + 1))) = c
                If TypeOf c Is VB6OptionButton Then DirectCast(c, VB6OptionButton).mIndex = CShort(n.Substring(i + 1))
            Next
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As T
            Get
                Return mItems(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return mItems.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return mItems.Values.GetEnumerator()
        End Function

        Private Sub Wire(form As Object) Implements IVB6ControlArray.Wire
            Dim m = form.GetType().GetMethod(mName & "_Click", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.IgnoreCase)
            If m Is Nothing Then Return
            For Each kv In mItems
                Dim index = CShort(kv.Key)
                Dim h As EventHandler = Sub(s, e)
                                            Try
                                                m.Invoke(form, New Object() {index})
                                            Catch ex As TargetInvocationException
                                                Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
                                            End Try
                                        End Sub
                Dim c As Object = kv.Value
                If TypeOf c Is VB6CheckBox Then
                    AddHandler DirectCast(c, VB6CheckBox).Click, h
                ElseIf TypeOf c Is VB6OptionButton Then
                    AddHandler DirectCast(c, VB6OptionButton).Click, h
                ElseIf TypeOf c Is Control Then
                    AddHandler DirectCast(c, Control).Click, h
                ElseIf TypeOf c Is ToolStripItem Then
                    AddHandler DirectCast(c, ToolStripItem).Click, h
                End If
            Next
        End Sub
    End Class

End Namespace
