''' <summary>
''' Password prompt: MDIGen.AcessoLiberado is cleared on load and set True only when the typed text
''' equals mSenhaSecundariaTIHumNuvem, after which the form closes; cancelling leaves it False.
''' </summary>
Public Class f77VerifAcessoTI
    Private Sub CmdCancelaAcesso_Click() Handles cmdCancelaAcesso.Click
        Me.Close()
    End Sub

    Private Sub CmdAcessa_Click() Handles cmdAcessa.Click

        If txSenhaAcessoTI.Text <> mSenhaSecundariaTIHumNuvem Then
            MessageBox.Show("Senha incorreta!", "Acesso negado", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        MDIGen.AcessoLiberado = True

        Me.Close()

    End Sub

    Private Sub F77VerifAcessoTI_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        MDIGen.AcessoLiberado = False
    End Sub

    Private Sub TxSenhaAcessoTI_Change() Handles txSenhaAcessoTI.Change

    End Sub

    Private Sub txSenhaAcessoTI_KeyPress(ByRef keyAscii As Short) Handles txSenhaAcessoTI.KeyPress

        ' Key code 13 is Enter, so pressing it submits the same as the access button.
        If keyAscii = 13 Then
            CmdAcessa_Click()
        End If

    End Sub

    Private Sub f77VerifAcessoTI_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Clears the typed password on every close, whether accepted or cancelled.
        txSenhaAcessoTI.Text = ""
    End Sub
End Class
