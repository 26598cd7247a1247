' Stand-in for the VB6 migration runtime (VBLibrary): the VB6 intrinsic controls over their WinForms
' counterparts. As in VB6, Click and Change also fire when code sets Value, ListIndex or Text, but
' not for the values a form's designer code sets while the form is built.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace VBLibrary

    Public Class VB6Label
        Inherits Label

        Private ReadOnly mBuilder As VB6Form = VB6Form.Building
        Public Event Change As EventHandler
        Private mBackStyle As VB6BackStyleConstants = 1

        Public Property Appearance As VB6AppearanceConstants
        Public Property DataField As String

        Public Property BackStyle As VB6BackStyleConstants
            Get
                Return mBackStyle
            End Get
            Set(value As VB6BackStyleConstants)
                mBackStyle = value
                ' Only switching to transparent touches BackColor; setting BackStyle back to 1
                ' leaves the label transparent, unlike VB6, where an opaque label paints its
                ' BackColor again.
                If value = VB6BackStyleConstants.vbTransparent Then BackColor = Color.Transparent
            End Set
        End Property

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            If Not VB6Form.Quiet(mBuilder) Then RaiseEvent Change(Me, e)
        End Sub
    End Class

    Public Class VB6TextBox
        Inherits TextBox

        Private ReadOnly mBuilder As VB6Form = VB6Form.Building
        Public Event Change As EventHandler
        Public Shadows Event KeyPress(ByRef KeyAscii As Short)

        Public Property DataField As String
        Public Property HelpContextID As Integer

        Public Property PasswordChar_ As Char
            Get
                Return PasswordChar
            End Get
            Set(value As Char)
                PasswordChar = value
            End Set
        End Property

        Public Sub SetFocus()
            Focus()
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            If Not VB6Form.Quiet(mBuilder) Then RaiseEvent Change(Me, e)
        End Sub

        ''' <summary>KeyPress(KeyAscii): a handler that sets KeyAscii to 0 swallows the key.</summary>
        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            Dim k = CShort(AscW(e.KeyChar))
            RaiseEvent KeyPress(k)
            ' Only a KeyAscii of 0 is honoured: any other value the handler writes is dropped and
            ' the typed key goes through unchanged, unlike VB6, where a new KeyAscii replaces the
            ' character.
            If k = 0 Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub
    End Class

    Public Class VB6CommandButton
        Inherits Button

        Public Property HelpContextID As Integer
    End Class

    Public Class VB6CheckBox
        Inherits CheckBox

        Private ReadOnly mBuilder As VB6Form = VB6Form.Building

        ''' <summary>VB6 Click: whenever Value changes, by the user or by code.</summary>
        Public Shadows Event Click As EventHandler

        Public WriteOnly Property Caption As String
            Set(value As String)
                Text = value
            End Set
        End Property

        ''' <summary>0 unchecked, 1 checked, 2 grayed.</summary>
        Public Property Value As Short
            Get
                Return CheckState
            End Get
            Set(value As Short)
                CheckState = value
            End Set
        End Property

        Protected Overrides Sub OnCheckStateChanged(e As EventArgs)
            MyBase.OnCheckStateChanged(e)
            If Not VB6Form.Quiet(mBuilder) Then RaiseEvent Click(Me, e)
        End Sub
    End Class

    Public Class VB6OptionButton
        Inherits RadioButton

        Private ReadOnly mBuilder As VB6Form = VB6Form.Building

        ''' <summary>VB6 Click: whenever the option becomes selected, by the user or by code.</summary>
        Public Shadows Event Click As EventHandler
        Friend mIndex As Short

        Public WriteOnly Property Caption As String
            Set(value As String)
                Text = value
            End Set
        End Property

        Public Property Value As Boolean
            Get
                Return Checked
            End Get
            Set(value As Boolean)
                Checked = value
            End Set
        End Property

        ''' <summary>The index in its control array.</summary>
        Public ReadOnly Property Index As Short
            Get
                Return mIndex
            End Get
        End Property

        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            MyBase.OnCheckedChanged(e)
            If Checked AndAlso Not VB6Form.Quiet(mBuilder) Then RaiseEvent Click(Me, e)
        End Sub
    End Class

    Public Class VB6Frame
        Inherits GroupBox

        Public WriteOnly Property Caption As String
            Set(value As String)
                Text = value
            End Set
        End Property

        ''' <summary>
        ''' Only Top and Height are converted from twips; Left and Width stay WinForms pixels,
        ''' unlike VB6, where all four are in twips by default.
        ''' </summary>
        Public Shadows Property Top As Integer
            Get
                Return MyBase.Top * VB6Form.Twips
            End Get
            Set(value As Integer)
                MyBase.Top = value \ VB6Form.Twips
            End Set
        End Property

        Public Shadows Property Height As Integer
            Get
                Return MyBase.Height * VB6Form.Twips
            End Get
            Set(value As Integer)
                MyBase.Height = value \ VB6Form.Twips
            End Set
        End Property
    End Class

    Public Class VB6FrameNoBorder
        Inherits Panel
    End Class

    Public Class VB6PictureBox
        Inherits PictureBox

        Public Property Appearance As VB6AppearanceConstants
        Public Property AutoRedraw As Boolean

        ''' <summary>The picture shown, always the same object (callers compare it with Is).</summary>
        Public ReadOnly Property Picture As Image
            Get
                ' Picture can only be read here; VB6 also lets code assign it.
                Return BackgroundImage
            End Get
        End Property
    End Class

    Public Class VB6ProgressBar
        Inherits ProgressBar

        Public Property Align As VBRUN.AlignConstants
    End Class

    Public Class VB6MaskEdBox
        Inherits MaskedTextBox

        Private ReadOnly mBuilder As VB6Form = VB6Form.Building
        Public Event Change As EventHandler

        ''' <summary>
        ''' ClipMode is stored but never consulted, so copying behaves the same for both settings,
        ''' unlike the VB6 masked edit box.
        ''' </summary>
        Public Property ClipMode As MSMask.ClipModeConstants

        ''' <summary>The text as shown, with the mask's literals and prompts.</summary>
        Public ReadOnly Property FormattedText As String
            Get
                Return MaskedTextProvider.ToString(True, True)
            End Get
        End Property

        Public Sub SetFocus()
            Focus()
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            If Not VB6Form.Quiet(mBuilder) Then RaiseEvent Change(Me, e)
        End Sub
    End Class

    Public Class VB6ComboBox
        Inherits ComboBox

        Private ReadOnly mBuilder As VB6Form = VB6Form.Building

        ''' <summary>VB6 Click: whenever the selection changes, by the user or by setting ListIndex.</summary>
        Public Shadows Event Click As EventHandler
        Private ReadOnly mData As New List(Of Integer)
        Private mQuiet As Boolean

        Public Property NewIndex As Integer = -1

        Public Sub AddItem(item As String, Optional index As Integer = -1)
            If index < 0 Then index = Items.Count
            Items.Insert(index, item)
            mData.Insert(index, 0)
            NewIndex = index
        End Sub

        Public Sub Clear()
            mQuiet = True
            Items.Clear()
            mData.Clear()
            mQuiet = False
            NewIndex = -1
        End Sub

        Public Property ItemData(index As Integer) As Integer
            Get
                Return mData(index)
            End Get
            Set(value As Integer)
                mData(index) = value
            End Set
        End Property

        Public ReadOnly Property List(index As Integer) As String
            Get
                Return Items(index).ToString()
            End Get
        End Property

        Public ReadOnly Property ListCount As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Property ListIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(value As Integer)
                SelectedIndex = value
            End Set
        End Property

        Public WriteOnly Property Style As VBRUN.ComboBoxConstants
            Set(value As VBRUN.ComboBoxConstants)
                ' Only vbComboDropDownList changes anything; VB6's 0 (dropdown combo) and 1
                ' (simple combo) are ignored and the box keeps its current style.
                If value = VBRUN.ComboBoxConstants.vbComboDropDownList Then DropDownStyle = ComboBoxStyle.DropDownList
            End Set
        End Property

        Public Sub SetFocus()
            Focus()
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If Not mQuiet AndAlso Not VB6Form.Quiet(mBuilder) Then RaiseEvent Click(Me, e)
        End Sub
    End Class

    Public Class VB6ListBox
        Inherits ListBox

        Private ReadOnly mBuilder As VB6Form = VB6Form.Building

        ''' <summary>VB6 Click: whenever the selection changes, by the user or by setting ListIndex.</summary>
        Public Shadows Event Click As EventHandler
        Public Event DblClick As EventHandler
        Private ReadOnly mData As New List(Of Integer)
        Private mQuiet As Boolean

        Public Property NewIndex As Integer = -1

        Public Sub AddItem(item As String, Optional index As Integer = -1)
            If index < 0 Then index = Items.Count
            Items.Insert(index, item)
            mData.Insert(index, 0)
            NewIndex = index
        End Sub

        Public Sub Clear()
            mQuiet = True
            Items.Clear()
            mData.Clear()
            mQuiet = False
            NewIndex = -1
        End Sub

        ''' <summary>VB6 ItemData(index) = value, the number kept with an item.</summary>
        Public Sub set_ItemData(index As Integer, value As Integer)
            ' Only a setter exists, so ItemData can't be read back here as it can in VB6.
            mData(index) = value
        End Sub

        Public ReadOnly Property List(index As Integer) As String
            Get
                Return Items(index).ToString()
            End Get
        End Property

        Public ReadOnly Property ListCount As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Property ListIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(value As Integer)
                SelectedIndex = value
            End Set
        End Property

        Public Property Selected(index As Integer) As Boolean
            Get
                Return GetSelected(index)
            End Get
            Set(value As Boolean)
                SetSelected(index, value)
            End Set
        End Property

        Public ReadOnly Property SelCount As Integer
            Get
                Return SelectedIndices.Count
            End Get
        End Property

        Public Shadows Property Height As Integer
            Get
                Return MyBase.Height * VB6Form.Twips
            End Get
            Set(value As Integer)
                ' Height is the only size taken in twips; Top, Left and Width keep WinForms
                ' pixels, unlike a VB6 list box.
                MyBase.Height = value \ VB6Form.Twips
            End Set
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If Not mQuiet AndAlso Not VB6Form.Quiet(mBuilder) Then RaiseEvent Click(Me, e)
        End Sub

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            RaiseEvent DblClick(Me, e)
        End Sub
    End Class

    ''' <summary>A VB6 list box with check boxes: Selected and SelCount are the ticks.</summary>
    Public Class VB6CheckedListBox
        Inherits CheckedListBox

        Public Property NewIndex As Integer = -1

        Public Sub AddItem(item As String, Optional index As Integer = -1)
            If index < 0 Then index = Items.Count
            Items.Insert(index, item)
            NewIndex = index
        End Sub

        Public Sub Clear()
            Items.Clear()
            NewIndex = -1
        End Sub

        Public ReadOnly Property List(index As Integer) As String
            Get
                Return Items(index).ToString()
            End Get
        End Property

        Public ReadOnly Property ListCount As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Property Selected(index As Integer) As Boolean
            Get
                Return GetItemChecked(index)
            End Get
            Set(value As Boolean)
                SetItemChecked(index, value)
            End Set
        End Property

        Public ReadOnly Property SelCount As Integer
            Get
                Return CheckedIndices.Count
            End Get
        End Property
    End Class

    Public Class VB6Menu
        Inherits ToolStripMenuItem

        Public Property HelpContextID As Integer
    End Class

    Public Class VB6MainMenu
        Inherits MenuStrip
    End Class

    ''' <summary>The VB6 SSTab: Tab is the current tab; a tab with TabEnabled False can't be picked by the user.</summary>
    Public Class VB6SSTab
        Inherits TabControl
        Implements ISupportInitialize

        Private ReadOnly mBuilder As VB6Form = VB6Form.Building
        Public Shadows Event Click(ByRef PreviousTab As Short)
        Private ReadOnly mDisabled As New HashSet(Of Integer)
        Private mPrevious As Short
        Private mByCode As Boolean

        ''' <summary>
        ''' TabCaptionAlignment and TabMaxWidth are only stored and don't change how the tabs are
        ''' drawn, unlike the VB6 SSTab.
        ''' </summary>
        Public Property TabCaptionAlignment As StringAlignment
        Public Property TabMaxWidth As Integer

        Public Property Tab As Integer
            Get
                Return SelectedIndex
            End Get
            Set(value As Integer)
                mByCode = True
                SelectedIndex = value
                mByCode = False
            End Set
        End Property

        Public Property TabEnabled(index As Integer) As Boolean
            Get
                Return Not mDisabled.Contains(index)
            End Get
            Set(value As Boolean)
                If value Then mDisabled.Remove(index) Else mDisabled.Add(index)
            End Set
        End Property

        Protected Overrides Sub OnSelecting(e As TabControlCancelEventArgs)
            If Not mByCode AndAlso mDisabled.Contains(e.TabPageIndex) Then e.Cancel = True
            MyBase.OnSelecting(e)
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            Dim previous = mPrevious
            mPrevious = CShort(SelectedIndex)
            If Not VB6Form.Quiet(mBuilder) Then RaiseEvent Click(previous)
        End Sub

        Private Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Private Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class VB6Timer
        Inherits Component

        Public Event Timer As EventHandler
        Private WithEvents mTimer As New System.Windows.Forms.Timer()

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property Name6 As String
        Public Property ParentForm As Form

        Public Property Interval As Integer
            Get
                Return mTimer.Interval
            End Get
            Set(value As Integer)
                ' The WinForms timer throws ArgumentOutOfRangeException for an Interval below 1,
                ' whereas VB6 accepts 0 and stops the timer.
                mTimer.Interval = value
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return mTimer.Enabled
            End Get
            Set(value As Boolean)
                mTimer.Enabled = value
            End Set
        End Property

        Private Sub mTimer_Tick(sender As Object, e As EventArgs) Handles mTimer.Tick
            RaiseEvent Timer(Me, e)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then mTimer.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class VB6ImageList
        Inherits Component
        Implements ISupportInitialize

        Public Property ImageList As ImageList
        Public Property MaskColor As Color
        Public Property Name As String
        Public Property Name6 As String
        Public Property ParentForm As Form

        Private Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Private Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>The VB6 common dialog (file open only). With CancelError, Cancel raises run-time error 32755.</summary>
    Public Class VB6CommonDialog
        Inherits Component

        Public Property CancelError As Boolean
        Public Property ColorDialog As ColorDialog
        Public Property FontDialog As FontDialog
        Public Property OpenFileDialog As OpenFileDialog
        Public Property PrintDialog As PrintDialog
        Public Property SaveFileDialog As SaveFileDialog
        Public Property FontSize As Single
        Public Property MaxFileSize As Short
        Public Property Name As String
        Public Property Name6 As String
        Public Property ParentForm As Form
        Public Property DefaultExt As String
        Public Property DialogTitle As String
        Public Property FileName As String = ""
        Public Property Filter As String
        ''' <summary>
        ''' Flags and MaxFileSize are only stored: VB6 flags such as file-must-exist have no effect,
        ''' and CheckFileExists is always off.
        ''' </summary>
        Public Property Flags As Integer
        Public Property InitDir As String

        ''' <summary>1 shows the file-open dialog.</summary>
        Public WriteOnly Property Action As Integer
            Set(value As Integer)
                ' Only Action 1 does anything; VB6's 2 (save), 3 (color), 4 (font), 5 (print) and
                ' 6 (help) are ignored here.
                If value = 1 Then ShowOpen()
            End Set
        End Property

        Public Sub ShowOpen()
            ' VB6 filters may carry spaces around the parts and a trailing "|".
            Dim parts = (If(Filter, "")).TrimEnd("|"c).Split("|"c).Select(Function(p) p.Trim())
            Using d As New OpenFileDialog With {.Title = DialogTitle, .InitialDirectory = InitDir, .DefaultExt = DefaultExt, .FileName = FileName, .CheckFileExists = False}
                If parts.Count() > 1 Then d.Filter = String.Join("|", parts)
                If d.ShowDialog(ParentForm) = DialogResult.OK Then
                    FileName = d.FileName
                ElseIf CancelError Then
                    Err.Raise(32755, , "Cancel was selected.")
                End If
            End Using
        End Sub
    End Class

End Namespace
