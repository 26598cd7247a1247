' Stand-in for the VB6 migration runtime (VBLibrary): a toolbar button as the program's toolbar
' handlers receive it (MDIGen's Toolbar and the maker's CRTBAR toolbar both hand these out).
Namespace VBLibrary

    Public Class VB6Button
        Private mEnabled As Boolean = True

        Public Sub New(key As String)
            Me.Key = key
        End Sub

        Public ReadOnly Property Key As String

        Public Overridable Property Enabled As Boolean
            Get
                Return mEnabled
            End Get
            Set(value As Boolean)
                mEnabled = value
            End Set
        End Property
    End Class

End Namespace
