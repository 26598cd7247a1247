' Lets the user change the SYSADMIN password in two stages. cmdConecta encrypts the current
' password and checks it, and only a match enables the new-password frame. The toolbar's SALVA
' path checks the new password's length and rules, then asks for it twice: the first save keeps it
' in sSenhaNova and clears the box, and the second must match it exactly. Only then is the
' encrypted value stored, audited and the form unloaded. Every failure or CANCELA clears
' fValidada, so the next save starts as a first entry.
Partial Friend Class f76SenhaSysAdmin
    Inherits VBLibrary.VB6Form

    Private sSenhaNova As String = ""
    ''' <summary>
    ''' True only between an accepted first entry and its confirmation.
    ''' </summary>
    Private fValidada As Boolean

    Private Sub cmdConecta_Click() Handles cmdConecta.Click
        On Error GoTo L1

        Dim vID As String = ""
        Dim vResp As Short

        If Trim(Me.txPwdAtual.Text) = "" Then
            vResp = oErr.CR_ExibeErros(520, "", vbCritical, "Crítica", 1)
            Exit Sub
        End If

        vID = oLogin.CR_EncriptaSenha(Me.txPwdAtual.Text)

        If vID = "" Then
            vResp = oErr.CR_ExibeErros(1021, "", vbCritical, "Critica", 1)
            Exit Sub
        End If

        ' Resetting fValidada here means a second pass through the check never inherits a
        ' half-finished confirmation.
        If oLogin.CR_ValidaSysAdmin(vID) Then
            Me.frSenhaNova.Enabled = True
            Me.fValidada = False
            Me.txPwdNova.SetFocus()
        End If

        Exit Sub

L1:
        vResp = oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)

    End Sub
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo L4

        Dim vID As String = ""
        Dim vResp As Short

        Dim sKey As String = button.Key

        Select Case sKey

            Case "SAI"

                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "SALVA"

                If Trim(txPwdNova.Text) = "" Then
                    vResp = oErr.CR_ExibeErros(520, "", vbCritical, "Crítica", 1)
                    fValidada = False
                    Exit Sub
                End If

                ' With a minimum of 6, lengths 6 to 10 pass, so a 5- or 11-character entry is
                ' rejected. Length is taken after trimming.
                If VBLibrary.VB6Methods.Len6(Trim(txPwdNova.Text)) < G_GEN.G_TamMinSenha Or VBLibrary.VB6Methods.Len6(Trim(txPwdNova.Text)) > 10 Then
                    If G_GEN.G_TamMinSenha = 10 Then
                        vResp = oErr.CR_ExibeErros(-1, "A senha deve ter 10 caracteres!", vbCritical, "Validação da Senha", 2)
                    Else
                        vResp = oErr.CR_ExibeErros(-1, "A senha deve ter de " & G_GEN.G_TamMinSenha & " a 10 caracteres!", vbCritical, "Validação da Senha", 2)
                    End If
                    txPwdNova.SetFocus()
                    Exit Sub
                End If

                If Not oLogin.CR_ValidaSenha(txPwdNova.Text) Then
                    txPwdNova.SetFocus()
                    Exit Sub
                End If

                vID = oLogin.CR_EncriptaSenha(txPwdNova.Text)

                If vID = "" Then
                    vResp = oErr.CR_ExibeErros(1021, "", vbCritical, "Critica", 1)
                    fValidada = False
                    Exit Sub
                End If

                ' Rules and encryption run on both entries, so the second entry must also pass
                ' them before it is compared.
                If fValidada = False Then
                    sSenhaNova = txPwdNova.Text
                    vResp = oErr.CR_ExibeErros(1041, "", vbOKOnly, "Critica", 1)
                    txPwdNova.Text = ""
                    txPwdNova.SetFocus()
                    fValidada = True
                    Exit Sub
                Else
                    ' Both sides are untrimmed, so leading or trailing spaces must match too.
                    If txPwdNova.Text <> sSenhaNova Then
                        vResp = oErr.CR_ExibeErros(1042, "", vbCritical, "Critica", 1)
                        fValidada = False
                        txPwdNova.Text = ""
                        Exit Sub
                    End If
                End If

                ' vID comes from the confirmation entry, which equals the stored first entry at
                ' this point.
                If Not oLogin.CR_TrocaSenhaSysAdm(vID) Then fValidada = False : Exit Sub

                ' Returns the toolbar to the state that Form_Load sets, which txPwdNova_Change had
                ' switched away from.
                Me.CRTBAR1.CR_SetBarra("00022")

                oAudit.CR_aNroModulo = HSIS.NroModulo
                oAudit.CR_Registra("Alteração Senha Administrador (SYSADMIN)")

                VBLibrary.VB6Methods.Unload6(Me)

                Exit Sub

            Case "CANCELA"

                sSenhaNova = ""
                txPwdNova.Text = ""
                fValidada = False
                txPwdNova.SetFocus()
                Me.CRTBAR1.CR_SetBarra("00022")

        End Select

L3:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

L4:
        vResp = oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
        fValidada = False
        ' Any runtime error also drops a pending confirmation, then goes through L3 to restore the
        ' mouse pointer.
        Resume L3

    End Sub
    Private Sub Form_Load() Handles MyBase.Load

        setaHelpContextID(Me)

        Top = 45
        Left = 45
        Me.CRTBAR1.CR_SetBarra("00022")
        sSenhaNova = ""
    End Sub
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload

        ' When button 6 is active and the user answers Yes, the close is cancelled and button 6 is
        ' clicked instead.
        If Me.CRTBAR1.CR_BotaoAtivo(6) Then

            If oErr.CR_Msg(1, 36, "Saída") = MsgBoxResult.Yes Then
                Cancel = -1
                Me.CRTBAR1.CR_ClicaBotao(6)
            End If

        End If

    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
    End Sub
    Private Sub txPwdNova_Change() Handles txPwdNova.Change
        ' Any edit switches the toolbar state. Only Form_Load, CANCELA and a successful save set
        ' it back to "00022".
        Me.CRTBAR1.CR_SetBarra("00011")
    End Sub

End Class
