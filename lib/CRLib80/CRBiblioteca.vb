Namespace CRLib80

    Public Class CRBiblioteca

        ''' <summary>The text of a masked box with its literals, or "" when nothing was typed.</summary>
        Public Shared Function GetTextBoxValue(pCaixa As MaskedTextBox) As String
            Dim m As ComponentModel.MaskedTextProvider = pCaixa.MaskedTextProvider
            If m Is Nothing Then Return Trim(pCaixa.Text)
            If m.AssignedEditPositionCount = 0 Then Return ""
            Return m.ToString(False, True).Trim()
        End Function

    End Class

End Namespace
