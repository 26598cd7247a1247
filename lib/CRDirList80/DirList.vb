Imports System.ComponentModel
Imports System.IO

Namespace CRDirList80

    ''' <summary>Folder picker: Show opens a modal window at CR_Diretorio and leaves the chosen folder there; Cancela keeps it.</summary>
    Public Class DirList
        Inherits UserControl
        Implements ISupportInitialize

        Private mInvisivel As Boolean

        Public Property CR_Diretorio As String = ""

        Public Property InvisibleAtRuntime As Boolean
            Get
                Return mInvisivel
            End Get
            Set(value As Boolean)
                mInvisivel = value
                ' Hiding applies only at run time; the designer keeps the control visible.
                If Not DesignMode Then Visible = Not value
            End Set
        End Property

        ''' <summary>
        ''' Shadows Control.Show. The window starts at CR_Diretorio when that folder exists,
        ''' otherwise at the current directory. CR_Diretorio changes only on OK, and it takes
        ''' whatever the text box holds then.
        ''' </summary>
        Public Shadows Sub Show()
            Using f As New fDirList
                f.Navega(If(Directory.Exists(CR_Diretorio), CR_Diretorio, CurDir()))
                ' FindForm supplies the owner, so CenterParent centres the dialog over the form
                ' holding this control.
                If f.ShowDialog(FindForm()) = DialogResult.OK Then CR_Diretorio = f.txDiretorio.Text
            End Using
        End Sub

        ''' <summary>
        ''' BeginInit and EndInit do nothing; they only satisfy ISupportInitialize.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>The picker's modal window: the folder, its sub-folders (".." goes up; a double-click enters), OK or Cancela.</summary>
    Friend Class fDirList
        Inherits Form

        Friend txDiretorio As New TextBox With {.Dock = DockStyle.Top}
        Friend WithEvents lstPastas As New ListBox With {.Dock = DockStyle.Fill, .IntegralHeight = False}
        Friend cmdOk As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
        Friend cmdCancela As New Button With {.Text = "Cancela", .DialogResult = DialogResult.Cancel}

        Public Sub New()
            ' Flowing right to left puts the first control added, Cancela, at the far right, with
            ' OK to its left.
            Dim rodape As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .AutoSize = True, .FlowDirection = FlowDirection.RightToLeft}
            rodape.Controls.AddRange(New Control() {cmdCancela, cmdOk})
            ' The Fill list is added before the docked text box and footer, so it takes only the
            ' space those two leave.
            Controls.Add(lstPastas)
            Controls.Add(txDiretorio)
            Controls.Add(rodape)
            Text = "Diretório"
            ' Enter acts as OK and Esc as Cancela.
            AcceptButton = cmdOk
            CancelButton = cmdCancela
            StartPosition = FormStartPosition.CenterParent
            ShowInTaskbar = False
            MinimizeBox = False
            MaximizeBox = False
            Size = New Size(400, 360)
        End Sub

        Friend Sub Navega(pasta As String)
            txDiretorio.Text = pasta
            lstPastas.Items.Clear()
            ' A root folder has no parent, so it gets no ".." entry.
            If Directory.GetParent(pasta) IsNot Nothing Then lstPastas.Items.Add("..")
            Try
                For Each d As String In Directory.GetDirectories(pasta)
                    lstPastas.Items.Add(Path.GetFileName(d))
                Next
            Catch ex As UnauthorizedAccessException
                ' A folder the user may not read lists no sub-folders.
            End Try
        End Sub

        Private Sub lstPastas_DoubleClick(sender As Object, e As EventArgs) Handles lstPastas.DoubleClick
            If lstPastas.SelectedIndex < 0 Then Exit Sub
            ' GetFullPath collapses ".." entries, so "C:\a\b" combined with ".." navigates to
            ' "C:\a".
            Navega(Path.GetFullPath(Path.Combine(txDiretorio.Text, CStr(lstPastas.SelectedItem))))
        End Sub
    End Class

End Namespace
