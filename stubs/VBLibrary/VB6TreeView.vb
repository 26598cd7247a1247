' Stand-in for the VB6 migration runtime (VBLibrary): the VB6 TreeView, its Nodes collection (keys,
' 1-based positions in the order added) and its Node.
Imports System.Windows.Forms

Namespace VBLibrary

    Public Class VB6TreeView
        Inherits TreeView

        Public Event NodeClick(ByVal Node As VB6Node)
        Public Event Collapse(ByVal Node As VB6Node)
        Private mNodes As VB6Nodes
        Private mImages As VB6ImageList

        Public Property Style As MSComctlLib.TreeStyleConstants
        Public Property Indentation As Integer

        Public Shadows ReadOnly Property Nodes As VB6Nodes
            Get
                If mNodes Is Nothing Then mNodes = New VB6Nodes(Me)
                Return mNodes
            End Get
        End Property

        Public Property SelectedItem As VB6Node
            Get
                Return SelectedNode
            End Get
            Set(value As VB6Node)
                SelectedNode = value
            End Set
        End Property

        Public Shadows Property ImageList As VB6ImageList
            Get
                Return mImages
            End Get
            Set(value As VB6ImageList)
                mImages = value
                MyBase.ImageList = value.ImageList
            End Set
        End Property

        ''' <summary>tvwAutomatic lets the user edit labels; tvwManual does not.</summary>
        Public Shadows Property LabelEdit As MSComctlLib.LabelEditConstants
            Get
                Return If(MyBase.LabelEdit, MSComctlLib.LabelEditConstants.tvwAutomatic, MSComctlLib.LabelEditConstants.tvwManual)
            End Get
            Set(value As MSComctlLib.LabelEditConstants)
                MyBase.LabelEdit = value = MSComctlLib.LabelEditConstants.tvwAutomatic
            End Set
        End Property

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

        Friend ReadOnly Property Nodes0 As TreeNodeCollection
            Get
                Return MyBase.Nodes
            End Get
        End Property

        Public Sub SetFocus()
            Focus()
        End Sub

        ''' <summary>NodeClick: a click on a node's picture or text (not on its +/- box) selects it first.</summary>
        Protected Overrides Sub OnNodeMouseClick(e As TreeNodeMouseClickEventArgs)
            MyBase.OnNodeMouseClick(e)
            If e.Button <> MouseButtons.Left OrElse e.X < e.Node.Bounds.Left - If(MyBase.ImageList Is Nothing, 0, MyBase.ImageList.ImageSize.Width + 3) Then Return
            SelectedNode = e.Node
            RaiseEvent NodeClick(e.Node)
        End Sub

        Protected Overrides Sub OnAfterCollapse(e As TreeViewEventArgs)
            MyBase.OnAfterCollapse(e)
            RaiseEvent Collapse(e.Node)
        End Sub
    End Class

    Public Class VB6Nodes
        Private ReadOnly mTree As VB6TreeView
        Friend ReadOnly All As New List(Of VB6Node)
        Private ReadOnly mKeys As New Dictionary(Of String, VB6Node)

        Friend Sub New(tree As VB6TreeView)
            mTree = tree
        End Sub

        ''' <summary>VB6 Nodes.Add: tvwChild adds under relative, tvwNext after it (at the root when there is
        ''' no relative). A relative or key that is missing or already used raises a run-time error.</summary>
        Public Function Add(Optional relative As Object = Nothing, Optional relationship As MSComctlLib.TreeRelationshipConstants = MSComctlLib.TreeRelationshipConstants.tvwNext,
                            Optional key As String = "", Optional text As String = "", Optional image As Integer = 0, Optional selectedImage As Integer = 0) As VB6Node
            Dim rel As VB6Node = If(TypeOf relative Is String, Item(relative), relative)
            If key <> "" AndAlso mKeys.ContainsKey(key) Then Err.Raise(35602, , "Key is not unique in collection")
            Dim n As New VB6Node(Me, key, text)
            If rel Is Nothing Then
                mTree.Nodes0.Add(n)
            ElseIf relationship = MSComctlLib.TreeRelationshipConstants.tvwChild Then
                rel.Nodes.Add(n)
                If rel.mExpand Then rel.Expand()
            Else
                ' Every relationship other than tvwChild is handled as tvwNext here, just after
                ' the relative. In the VB6 control, tvwFirst, tvwLast and tvwPrevious put the node
                ' first or last among the relative's siblings, or just before it.
                Dim siblings = If(rel.Parent Is Nothing, mTree.Nodes0, rel.Parent.Nodes)
                siblings.Insert(rel.Index0 + 1, n)
            End If
            All.Add(n)
            If key <> "" Then mKeys(key) = n
            ' The selectedImage argument is ignored in this stub, and the Image setter gives the
            ' selected picture the same number. In VB6, Add's SelectedImage sets the picture shown
            ' when the node is selected.
            If image > 0 Then n.Image = image
            Return n
        End Function

        Default Public ReadOnly Property Item(index As Object) As VB6Node
            Get
                If TypeOf index Is String Then
                    If Not mKeys.ContainsKey(index) Then Err.Raise(35601, , "Element not found")
                    Return mKeys(index)
                End If
                ' A number outside 1 to Count makes the List throw ArgumentOutOfRangeException
                ' here. The VB6 control raises its own run-time error (Index out of bounds)
                ' instead.
                Return All(index - 1)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return All.Count
            End Get
        End Property

        Public Sub Clear()
            mTree.Nodes0.Clear()
            All.Clear()
            mKeys.Clear()
        End Sub
    End Class

    Public Class VB6Node
        Inherits TreeNode

        Private ReadOnly mOwner As VB6Nodes
        Friend mExpand As Boolean

        Friend Sub New(owner As VB6Nodes, key As String, text As String)
            MyBase.New(text)
            mOwner = owner
            Me.Key = key
        End Sub

        Public ReadOnly Property Key As String

        Public Shadows ReadOnly Property Parent As VB6Node
            Get
                Return MyBase.Parent
            End Get
        End Property

        ''' <summary>The first child, or Nothing.</summary>
        Public ReadOnly Property Child As VB6Node
            Get
                Return If(Nodes.Count = 0, Nothing, Nodes(0))
            End Get
        End Property

        ''' <summary>The 1-based position in the tree's Nodes collection.</summary>
        Public Shadows ReadOnly Property Index As Integer
            Get
                Return mOwner.All.IndexOf(Me) + 1
            End Get
        End Property

        Friend ReadOnly Property Index0 As Integer
            Get
                Return MyBase.Index
            End Get
        End Property

        ''' <summary>Picture number n, counted from 1, of the tree's image list.</summary>
        Public WriteOnly Property Image As Integer
            Set(value As Integer)
                ImageIndex = value - 1
                SelectedImageIndex = value - 1
            End Set
        End Property

        ''' <summary>Expanded, and kept expanded when children come after.</summary>
        Public Property Expanded As Boolean
            Get
                Return IsExpanded
            End Get
            Set(value As Boolean)
                mExpand = value
                If value Then Expand() Else Collapse()
            End Set
        End Property
    End Class

End Namespace
