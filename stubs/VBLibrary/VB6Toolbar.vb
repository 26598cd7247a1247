' Stand-in for the VB6 migration runtime (VBLibrary): the VB6 toolbar and status bar, each a small
' wrapper over the ToolStrip or StatusStrip that the form's designer code builds and hands to it.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace VBLibrary

    ''' <summary>
    ''' Wraps a designer-built ToolStrip and StatusStrip, raising ButtonClick for each item's Click
    ''' and finding buttons by Tag key or 1-based position. ButtonWidth, ButtonHeight and ImageList
    ''' are stored but never applied to the strip, unlike the VB6 toolbar, which sizes its buttons
    ''' and takes their images from them.
    ''' </summary>
    Public Class VB6Toolbar
        Inherits Control
        Implements ISupportInitialize

        Public Event ButtonClick(ByVal Button As VB6Button)
        Private mStrip As ToolStrip
        Private ReadOnly mButtons As New Dictionary(Of ToolStripItem, VB6Button)

        Public Property ButtonWidth As Single
        Public Property ButtonHeight As Single
        Public Property ImageList As VB6ImageList

        Public WriteOnly Property ToolStrip As ToolStrip
            Set(value As ToolStrip)
                mStrip = value
                For Each i As ToolStripItem In value.Items
                    AddHandler i.Click, AddressOf ItemClick
                Next
                AddHandler value.ItemAdded, Sub(s, e) AddHandler e.Item.Click, AddressOf ItemClick
            End Set
        End Property

        ''' <summary>The buttons, by key or by 1-based position (separators count).</summary>
        Public ReadOnly Property Buttons As VB6Buttons
            Get
                Return New VB6Buttons(Me)
            End Get
        End Property

        Private Sub ItemClick(sender As Object, e As EventArgs)
            RaiseEvent ButtonClick(Wrap(sender))
        End Sub

        ''' <summary>The button for a strip item, made on first use (the designer sets the Tag after adding the item).</summary>
        Private Function Wrap(item As ToolStripItem) As VB6Button
            If Not mButtons.ContainsKey(item) Then mButtons(item) = New ToolbarButton(KeyOf(item), item)
            Return mButtons(item)
        End Function

        ''' <summary>The key in a button's Tag, written as "Key" &amp; vbCr &amp; key &amp; vbLf.</summary>
        Private Shared Function KeyOf(item As ToolStripItem) As String
            For Each pair In CStr(item.Tag & "").Split(ChrW(10))
                Dim p = pair.Split(ChrW(13))
                If p.Length = 2 AndAlso p(0) = "Key" Then Return p(1)
            Next
            Return ""
        End Function

        Private Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Private Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Class VB6Buttons
            Private ReadOnly mBar As VB6Toolbar

            Friend Sub New(bar As VB6Toolbar)
                mBar = bar
            End Sub

            Default Public ReadOnly Property Item(key As String) As VB6Button
                Get
                    For Each i As ToolStripItem In mBar.mStrip.Items
                        If mBar.Wrap(i).Key = key Then Return mBar.Wrap(i)
                    Next
                    Err.Raise(35601, , "Element not found")
                    Return Nothing
                End Get
            End Property

            Default Public ReadOnly Property Item(index As Integer) As VB6Button
                Get
                    Return mBar.Wrap(mBar.mStrip.Items(index - 1))
                End Get
            End Property

            Public ReadOnly Property Count As Integer
                Get
                    Return mBar.mStrip.Items.Count
                End Get
            End Property
        End Class

        ''' <summary>A button whose Enabled is the strip item's.</summary>
        Private Class ToolbarButton
            Inherits VB6Button
            Private ReadOnly mItem As ToolStripItem

            Public Sub New(key As String, item As ToolStripItem)
                MyBase.New(key)
                mItem = item
            End Sub

            Public Overrides Property Enabled As Boolean
                Get
                    Return mItem.Enabled
                End Get
                Set(value As Boolean)
                    mItem.Enabled = value
                End Set
            End Property
        End Class
    End Class

    Public Class VB6StatusBar
        Inherits Control
        Implements ISupportInitialize

        Private mStrip As StatusStrip

        Public WriteOnly Property StatusStrip As StatusStrip
            Set(value As StatusStrip)
                mStrip = value
            End Set
        End Property

        ''' <summary>The panels, from 1: Panels(i).Text is the i-th label's text.</summary>
        Public ReadOnly Property Panels As VB6Panels
            Get
                Return New VB6Panels(mStrip)
            End Get
        End Property

        Private Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Private Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Class VB6Panels
            Private ReadOnly mStrip As StatusStrip

            Friend Sub New(strip As StatusStrip)
                mStrip = strip
            End Sub

            ''' <summary>
            ''' Only a 1-based index is accepted, where the VB6 Panels collection also takes a key,
            ''' and the strip's own label is returned rather than a panel object.
            ''' </summary>
            Default Public ReadOnly Property Item(index As Integer) As ToolStripItem
                Get
                    Return mStrip.Items(index - 1)
                End Get
            End Property
        End Class
    End Class

End Namespace
