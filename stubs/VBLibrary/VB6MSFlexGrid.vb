' Stand-in for the VB6 migration runtime (VBLibrary): the MSFlexGrid. Code reaches cells through the
' current cell (Row, Col, then Text or CellPicture); row 0 is the fixed header row. Widths, row
' heights and the grid's own Top/Width/Height are in twips, as in VB6.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms

Namespace VBLibrary

    ''' <summary>
    ''' Keeps each cell's text and picture in per-row arrays, paints them itself and moves the
    ''' current cell on a click. Of the designer settings, painting reads only BackColorBkg,
    ''' BackColorFixed, ForeColorFixed and FixedCols, so GridLines, HighLight, SelectionMode,
    ''' FormatString and the rest change nothing here, unlike MSFlexGrid. Only row 0 is ever fixed,
    ''' and only a vertical scroll bar ever appears, whatever ScrollBars holds.
    ''' </summary>
    Public Class VB6MSFlexGrid
        Inherits Control
        Implements ISupportInitialize

        Public Event DblClick As EventHandler
        Private Const DefaultRowHeight As Integer = 240, DefaultColWidth As Integer = 960
        Private ReadOnly mText As New List(Of String())
        Private ReadOnly mPicture As New List(Of Image())
        Private ReadOnly mRowHeight As New List(Of Integer)
        Private mColWidth(), mColAlign(), mFixedAlign() As Integer
        Private mCols, mRow, mCol, mTopRow As Integer
        Private WithEvents mScroll As New VScrollBar With {.Dock = DockStyle.Right, .Visible = False}

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            BackColor = SystemColors.Window
            Controls.Add(mScroll)
            Cols = 2
            Rows = 2
            mTopRow = 1
        End Sub

        ' Designer-only settings, kept as set.
        Public Property AllowBigSelection As Boolean
        Public Property AllowUserResizing As MSFlexGridLib.AllowUserResizeSettings
        Public Property Appearance As MSFlexGridLib.AppearanceSettings
        Public Property BackColorBkg As Color
        Public Property BackColorFixed As Color
        Public Property BackColorSel As Color
        Public Property BorderStyle As MSFlexGridLib.BorderStyleSettings
        ''' <summary>
        ''' Starts at 0 here, where MSFlexGrid starts with one fixed column.
        ''' </summary>
        Public Property FixedCols As Integer
        Public Property FocusRect As MSFlexGridLib.FocusRectSettings
        Public Property ForeColorFixed As Color
        Public Property ForeColorSel As Color
        Public Property FormatString As String
        Public Property GridColor As Color
        Public Property GridColorFixed As Color
        Public Property GridLines As MSFlexGridLib.GridLineSettings
        Public Property GridLinesFixed As MSFlexGridLib.GridLineSettings
        Public Property GridLineWidth As Short
        Public Property HighLight As MSFlexGridLib.HighLightSettings
        Public Property Redraw As Boolean
        Public Property ScrollBars As MSFlexGridLib.ScrollBarsSettings
        Public Property SelectionMode As MSFlexGridLib.SelectionModeSettings
        Public Property ColSel As Integer

        ''' <summary>Growing adds blank rows; shrinking drops the last rows with their contents.</summary>
        Public Property Rows As Integer
            Get
                Return mText.Count
            End Get
            Set(value As Integer)
                While mText.Count > value
                    mText.RemoveAt(mText.Count - 1) : mPicture.RemoveAt(mPicture.Count - 1) : mRowHeight.RemoveAt(mRowHeight.Count - 1)
                End While
                While mText.Count < value
                    mText.Add(New String(mCols - 1) {}) : mPicture.Add(New Image(mCols - 1) {}) : mRowHeight.Add(DefaultRowHeight)
                End While
                Changed()
            End Set
        End Property

        Public Property Cols As Integer
            Get
                Return mCols
            End Get
            Set(value As Integer)
                For i = 0 To mText.Count - 1
                    Array.Resize(mText(i), value) : Array.Resize(mPicture(i), value)
                Next
                Dim old = mCols
                ReDim Preserve mColWidth(value - 1), mColAlign(value - 1), mFixedAlign(value - 1)
                For c = old To value - 1
                    mColWidth(c) = DefaultColWidth : mColAlign(c) = 9 : mFixedAlign(c) = 9
                Next
                mCols = value
                Changed()
            End Set
        End Property

        Public Property Row As Integer
            Get
                Return mRow
            End Get
            Set(value As Integer)
                ' Any value is stored unchecked, whereas MSFlexGrid raises an error for a row
                ' outside 0 to Rows - 1; here a bad row only fails later, when Text or CellPicture
                ' indexes the lists.
                mRow = value
            End Set
        End Property

        Public Property Col As Integer
            Get
                Return mCol
            End Get
            Set(value As Integer)
                ' Also unchecked, unlike MSFlexGrid.
                mCol = value
            End Set
        End Property

        ''' <summary>The current cell's text.</summary>
        Public Overrides Property Text As String
            Get
                Return If(mText(mRow)(mCol), "")
            End Get
            Set(value As String)
                mText(mRow)(mCol) = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The current cell's picture: the very object assigned.</summary>
        Public Property CellPicture As Image
            Get
                Return mPicture(mRow)(mCol)
            End Get
            Set(value As Image)
                mPicture(mRow)(mCol) = value
                Invalidate()
            End Set
        End Property

        Public Property ColWidth(index As Integer) As Integer
            Get
                Return mColWidth(index)
            End Get
            Set(value As Integer)
                mColWidth(index) = Math.Max(value, 0)
                Changed()
            End Set
        End Property

        ''' <summary>MSFlexGrid alignment numbers: 0-2 left, 3-5 centre, 6-8 right, 9 general.</summary>
        Public Property ColAlignment(index As Integer) As Integer
            Get
                Return mColAlign(index)
            End Get
            Set(value As Integer)
                mColAlign(index) = value
                Invalidate()
            End Set
        End Property

        Public Property FixedAlignment(index As Integer) As Integer
            Get
                Return mFixedAlign(index)
            End Get
            Set(value As Integer)
                mFixedAlign(index) = value
                Invalidate()
            End Set
        End Property

        ''' <summary>0 hides the row.</summary>
        Public Property RowHeight(index As Integer) As Integer
            Get
                Return mRowHeight(index)
            End Get
            Set(value As Integer)
                mRowHeight(index) = value
                Changed()
            End Set
        End Property

        ''' <summary>Empties every cell; rows and columns stay.</summary>
        Public Sub Clear()
            For i = 0 To mText.Count - 1
                Array.Clear(mText(i), 0, mCols) : Array.Clear(mPicture(i), 0, mCols)
            Next
            Invalidate()
        End Sub

        Public Shadows Property Top As Integer
            Get
                Return MyBase.Top * VB6Form.Twips
            End Get
            Set(value As Integer)
                MyBase.Top = value \ VB6Form.Twips
            End Set
        End Property

        Public Shadows Property Width As Integer
            Get
                Return MyBase.Width * VB6Form.Twips
            End Get
            Set(value As Integer)
                MyBase.Width = value \ VB6Form.Twips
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

        Private Shared Function Px(twips As Integer) As Integer
            Return twips \ VB6Form.Twips
        End Function

        ''' <summary>Shows the scroll bar when the rows below the header don't fit.</summary>
        Private Sub Changed()
            If mText.Count = 0 Then Return
            Dim free = ClientSize.Height - Px(mRowHeight(0)), fit = 0, h = 0
            For r = mText.Count - 1 To 1 Step -1
                h += Px(mRowHeight(r))
                If h > free Then Exit For
                fit += 1
            Next
            Dim scrollRows = Math.Max(0, mText.Count - 1 - fit)
            mScroll.Visible = scrollRows > 0
            mScroll.Maximum = scrollRows + 9
            mScroll.LargeChange = 10
            mTopRow = Math.Min(Math.Max(mTopRow, 1), scrollRows + 1)
            mScroll.Value = mTopRow - 1
            Invalidate()
        End Sub

        Private Sub mScroll_ValueChanged(sender As Object, e As EventArgs) Handles mScroll.ValueChanged
            mTopRow = mScroll.Value + 1
            Invalidate()
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            Changed()
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            If mScroll.Visible Then mScroll.Value = Math.Max(0, Math.Min(mScroll.Maximum - 9, mScroll.Value - Math.Sign(e.Delta) * 3))
        End Sub

        ''' <summary>The rows on screen, with their top in pixels: the header row, then from the top row down.</summary>
        Private Iterator Function VisibleRows() As IEnumerable(Of KeyValuePair(Of Integer, Integer))
            Dim y = 0
            For Each r In {0}.Concat(Enumerable.Range(mTopRow, Math.Max(0, mText.Count - mTopRow)))
                If r >= mText.Count OrElse y >= ClientSize.Height Then Exit Function
                Yield New KeyValuePair(Of Integer, Integer)(r, y)
                y += Px(mRowHeight(r))
            Next
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics
            g.Clear(If(BackColorBkg.IsEmpty, SystemColors.AppWorkspace, BackColorBkg))
            Dim width = 0
            For c = 0 To mCols - 1
                width += Px(mColWidth(c))
            Next
            For Each rv In VisibleRows()
                Dim r = rv.Key, h = Px(mRowHeight(r)), x = 0
                If h = 0 Then Continue For
                For c = 0 To mCols - 1
                    Dim w = Px(mColWidth(c)), cell As New Rectangle(x, rv.Value, w, h)
                    Dim isFixed = r = 0 OrElse c < FixedCols
                    Using back As New SolidBrush(If(isFixed, If(BackColorFixed.IsEmpty, SystemColors.Control, BackColorFixed), BackColor))
                        g.FillRectangle(back, cell)
                    End Using
                    g.DrawRectangle(If(isFixed, SystemPens.ControlDark, SystemPens.ControlLight), cell.X, cell.Y, cell.Width - 1, cell.Height - 1)
                    Dim pic = mPicture(r)(c)
                    If pic IsNot Nothing Then g.DrawImage(pic, x + (w - pic.Width) \ 2, rv.Value + (h - pic.Height) \ 2, pic.Width, pic.Height)
                    Dim align = If(isFixed, mFixedAlign(c), mColAlign(c))
                    ' Alignment 9 draws left here, where MSFlexGrid's general alignment puts text
                    ' left and numbers right; the vertical part of 0-8 is ignored too, every cell
                    ' being centred vertically.
                    Dim flags = TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis Or
                        If(align >= 3 AndAlso align <= 5, TextFormatFlags.HorizontalCenter, If(align >= 6 AndAlso align <= 8, TextFormatFlags.Right, TextFormatFlags.Left))
                    TextRenderer.DrawText(g, mText(r)(c), Font, Rectangle.Inflate(cell, -2, 0), If(isFixed AndAlso Not ForeColorFixed.IsEmpty, ForeColorFixed, ForeColor), flags)
                    x += w
                Next
            Next
            MyBase.OnPaint(e)
        End Sub

        ''' <summary>A click moves Row and Col to the cell under the mouse before Click is raised.</summary>
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            ' With no key handling, arrow keys don't move the current cell as in MSFlexGrid, and a
            ' click leaves ColSel unchanged.
            Focus()
            For Each rv In VisibleRows()
                If e.Y >= rv.Value AndAlso e.Y < rv.Value + Px(mRowHeight(rv.Key)) AndAlso rv.Key > 0 Then
                    Dim x = 0
                    For c = 0 To mCols - 1
                        x += Px(mColWidth(c))
                        If e.X < x Then mRow = rv.Key : mCol = c : Exit For
                    Next
                End If
            Next
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            RaiseEvent DblClick(Me, e)
        End Sub

        Private Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Private Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>The property setters as the converted code calls them by name (grid.set_ColWidth(col, width)).</summary>
    Public Module VB6MSFlexGridSetters
        <Extension> Public Sub set_ColWidth(grid As VB6MSFlexGrid, index As Integer, value As Integer)
            grid.ColWidth(index) = value
        End Sub

        <Extension> Public Sub set_ColAlignment(grid As VB6MSFlexGrid, index As Integer, value As Integer)
            grid.ColAlignment(index) = value
        End Sub

        <Extension> Public Sub set_FixedAlignment(grid As VB6MSFlexGrid, index As Integer, value As Integer)
            grid.FixedAlignment(index) = value
        End Sub
    End Module

End Namespace
