Namespace CRLgnMgr80

    ''' <summary>The profile CR_LoginGerenciadorInterno hands back: the level name of the user who unlocked.</summary>
    Public Class CRPerfil
        ''' <summary>
        ''' Starts as "" and is filled by CR_LoginGerenciadorInterno with "Admin. Interno",
        ''' "Supervisor" or "Operador", depending on the session it authenticated.
        ''' </summary>
        Public CR_UserNomeNivel As String = ""
    End Class

    ''' <summary>A small modal dialog of labelled text boxes over OK and Cancel.</summary>
    Friend Class FrmCRDialogo
        Inherits Form

        ''' <summary>
        ''' The DialogResult lets a click end ShowDialog with OK without any handler, and
        ''' AcceptButton makes Enter do the same.
        ''' </summary>
        Friend cmdOK As New Button With {.Text = "&OK", .DialogResult = DialogResult.OK, .Size = New Size(80, 25)}
        Friend cmdCancela As New Button With {.Text = "&Cancelar", .DialogResult = DialogResult.Cancel, .Size = New Size(80, 25)}
        ''' <summary>
        ''' Counts the fields Campo has added so far; each new row goes 30 pixels below the previous
        ''' one.
        ''' </summary>
        Private mLinhas As Integer

        ''' <summary>
        ''' Protected, so only subclasses build the dialog; their field initializers call Campo
        ''' after this constructor runs, when both buttons are already on the form.
        ''' </summary>
        Protected Sub New(pTitulo As String)
            Text = pTitulo
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            ShowInTaskbar = False
            StartPosition = FormStartPosition.CenterScreen
            AcceptButton = cmdOK
            CancelButton = cmdCancela
            Controls.AddRange({cmdOK, cmdCancela})
        End Sub

        Protected Function Campo(pRotulo As String, pSenha As Boolean) As TextBox
            ' Row 0 sits at y 15 and row 1 at y 45; the label is 3 pixels lower to line up with
            ' the box's text.
            Dim y As Integer = 15 + mLinhas * 30
            Controls.Add(New Label With {.Text = pRotulo, .Location = New Point(12, y + 3), .AutoSize = True})
            ' Password boxes take at most 10 characters, the same upper bound CR_ValidaSenha
            ' enforces; other boxes take 64.
            Dim tx As New TextBox With {.Location = New Point(130, y), .Width = 160, .MaxLength = If(pSenha, 10, 64)}
            If pSenha Then tx.PasswordChar = "*"c
            Controls.Add(tx)
            mLinhas += 1
            ' After each field the buttons and the client height move down; with two fields the
            ' buttons sit at y 85 in a 120-pixel-high area.
            cmdOK.Location = New Point(120, 25 + mLinhas * 30)
            cmdCancela.Location = New Point(210, 25 + mLinhas * 30)
            ClientSize = New Size(305, 60 + mLinhas * 30)
            Return tx
        End Function

    End Class

    ''' <summary>Login and unlock: user and password.</summary>
    Friend Class FrmLogin
        Inherits FrmCRDialogo

        ''' <summary>
        ''' Declaration order sets row order: user on row 0, password on row 1.
        ''' </summary>
        Friend txUsuario As TextBox = Campo("Usuário:", False)
        Friend txSenha As TextBox = Campo("Senha:", True)

        Friend Sub New(pTitulo As String)
            MyBase.New(pTitulo)
        End Sub

    End Class

    ''' <summary>A user changing their own password.</summary>
    Friend Class FrmTrocaSenha
        Inherits FrmCRDialogo

        ''' <summary>
        ''' Three rows put the buttons at y 115 and make the client area 150 pixels high.
        ''' </summary>
        Friend txSenhaAtual As TextBox = Campo("Senha atual:", True)
        Friend txSenhaNova As TextBox = Campo("Nova senha:", True)
        Friend txConfirma As TextBox = Campo("Confirmação:", True)

        Friend Sub New()
            MyBase.New("Altera a Senha")
        End Sub

    End Class

End Namespace
