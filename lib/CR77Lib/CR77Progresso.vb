''' <summary>The progress window behind the global oProgresso and CR77LibView.CR_fSetProgresso.</summary>
Public Class CR77Progresso

    Public CR_iTituloProcesso As String = ""
    Private mJanela As FrmProgresso

    ''' <summary>Shows (opening it when needed) pTexto and pPercentual (0..100).</summary>
    Public Function CR_SetProgresso(pTexto As String, pPercentual As Single) As Short
        Try
            ' A new window is built when none exists yet or the last one was disposed (for example
            ' after CR_Termina closed it). Otherwise every later call updates the same window.
            If mJanela Is Nothing OrElse mJanela.IsDisposed Then
                mJanela = New FrmProgresso
                mJanela.Show()
            End If
            mJanela.Text = CR_iTituloProcesso
            mJanela.lblTexto.Text = pTexto
            ' The value is clamped to the bar's 0..100 range before CInt rounds it: 130.6 gives
            ' 100, -5 gives 0, and 42.5 rounds to even, giving 42.
            mJanela.pbProgresso.Value = CInt(Math.Max(0, Math.Min(100, pPercentual)))
            ' Refresh repaints at once, so the text and bar show while the calling thread is still
            ' busy.
            mJanela.Refresh()
            Return 0
        Catch
            Return 1
        End Try
    End Function

    Public Sub CR_Termina()
        Try
            If mJanela IsNot Nothing Then mJanela.Close()
        Catch
        End Try
        ' The field is cleared even if Close threw, so the next CR_SetProgresso opens a fresh
        ' window.
        mJanela = Nothing
    End Sub

End Class

''' <summary>A plain progress window: a line of text over a bar.</summary>
Friend Class FrmProgresso
    Inherits Form

    Friend lblTexto As New Label With {.Location = New Point(12, 12), .Size = New Size(360, 34)}
    Friend pbProgresso As New ProgressBar With {.Location = New Point(12, 52), .Size = New Size(360, 20), .Maximum = 100}

    Public Sub New()
        FormBorderStyle = FormBorderStyle.FixedDialog
        ControlBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(384, 84)
        Controls.AddRange({lblTexto, pbProgresso})
    End Sub

End Class
