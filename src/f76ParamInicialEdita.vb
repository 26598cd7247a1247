''' <summary>
''' Dialog that shows one parameter's number and name read-only and lets the user pick its scope
''' with the three-button array opAbrang; it reads and writes module-level P_ins* values. On load,
''' P_insNroSeql decides the captions and visibility of the options, and P_insContParam and
''' TbContParam(7) decide which option starts selected or enabled. A toolbar click records whether
''' the user cancelled and unloads the form. On unload, the selected option is mapped back into
''' P_insContParam, and P_insCodRetorno is set to -1 on confirm or 0 on cancel.
''' </summary>
Friend Class f76ParamInicialEdita
    Inherits VBLibrary.VB6Form
	
	''' <summary>
	''' Cancel flag read by Form_Unload; True means no values are written back.
	''' </summary>
	Private lfCancela As Boolean
	
	''' <summary>
	''' "SAI" confirms and "CANCELA" cancels; any other key leaves the flag as it was, but the form
	''' is still unloaded.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        'UPGRADE_WARNING: On Error Resume Next causes inline code to be wrapped in a Try...Catch block. Some error handling and cleanup code may not be called.
        On Error Resume Next
        Select Case button.Key
            Case "SAI"
                lfCancela = False
            Case "CANCELA"
                lfCancela = True
        End Select
        VBLibrary.VB6Methods.Unload6(Me)
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		CR77Lib.setaHelpContextID((Me))
		
		' Centers the form on the screen; for example, a screen height of 9000 and a form height
		' of 3000 give a Top of 3000.
		Me.Top = (VisualBasic6_Support.Screen6.Height - Me.Height) / 2
		Me.Left = (VisualBasic6_Support.Screen6.Width - Me.Width) / 2
		
		CRTBAR1.CR_SetBarra("00001")
        opAbrang(0).Enabled = True
        opAbrang(1).Enabled = True
        opAbrang(2).Enabled = True
		opAbrang(0).Caption = "Global"
		opAbrang(1).Caption = "Empresa"
		opAbrang(2).Caption = "Filial"
		'
		txNroParam.Enabled = False
		txNroParam.Text = CStr(P_insNroSeql)
		txDenom.Enabled = False
		txDenom.Text = P_insNomeParam
		
        ' Cases 1 to 7, 12 and 13 offer only Global and Empresa, and any stored scope other than
        ' "Global" preselects Empresa.
        Select Case P_insNroSeql
            Case 1 To 7, 12, 13
                opAbrang(2).Visible = False
                If P_insContParam = "Global" Then
                    opAbrang(0).Value = True
                Else
                    opAbrang(1).Value = True
                End If

            ' When TbContParam(7) is "Empresa", the Global option is cleared and disabled so it
            ' cannot be chosen; otherwise it is enabled again.
            Case 8
                opAbrang(2).Visible = False
                If P_insContParam = "Global" Then
                    If TbContParam(7) = "Empresa" Then
                        opAbrang(0).Value = False
                        opAbrang(0).Enabled = False
                    Else
                        opAbrang(0).Enabled = True
                        opAbrang(0).Value = True
                    End If
                Else
                    If TbContParam(7) = "Empresa" Then
                        opAbrang(0).Value = False
                        opAbrang(0).Enabled = False
                        opAbrang(1).Value = True
                    Else
                        opAbrang(0).Enabled = True
                        opAbrang(0).Value = True
                        opAbrang(1).Value = True
                    End If
                End If
            Case 9
                opAbrang(2).Visible = False
                If P_insContParam = "Global" Then
                    If TbContParam(7) = "Empresa" Then
                        opAbrang(0).Value = False
                        opAbrang(0).Enabled = False
                    Else
                        opAbrang(0).Enabled = True
                        opAbrang(0).Value = True
                    End If
                Else
                    If TbContParam(7) = "Empresa" Then
                        opAbrang(0).Value = False
                        opAbrang(0).Enabled = False
                        opAbrang(1).Value = True
                    Else
                        opAbrang(0).Enabled = True
                        opAbrang(0).Value = True
                        opAbrang(1).Value = True
                    End If

                End If
            Case 10
                opAbrang(2).Visible = False
                If P_insContParam = "Global" Then
                    If TbContParam(7) = "Empresa" Then
                        opAbrang(0).Value = False
                        opAbrang(0).Enabled = False
                    Else
                        opAbrang(0).Enabled = True
                        opAbrang(0).Value = True
                    End If
                Else
                    If TbContParam(7) = "Empresa" Then
                        opAbrang(0).Value = False
                        opAbrang(0).Enabled = False
                        opAbrang(1).Value = True
                    Else
                        opAbrang(0).Enabled = True
                        opAbrang(0).Value = True
                        opAbrang(1).Value = True
                    End If
                End If
            ' Here the three options become Empresa, Filial and Lotação, and any stored value
            ' other than "Empresa" or "Filial" selects Lotação.
            Case 11
                opAbrang(0).Caption = "Empresa"
                opAbrang(1).Caption = "Filial"
                opAbrang(2).Visible = True
                opAbrang(2).Caption = "Lotação"
                If P_insContParam = "Empresa" Then
                    opAbrang(0).Value = True
                    opAbrang(0).Enabled = True
                ElseIf P_insContParam = "Filial" Then
                    opAbrang(1).Value = True
                    opAbrang(1).Enabled = True
                Else
                    opAbrang(2).Value = True
                    opAbrang(2).Enabled = True
                End If
            ' Cases 14 to 16 only relabel the options and hide the third; none of them preselects
            ' an option from P_insContParam.
            Case 14
                opAbrang(0).Caption = "Empresa"
                opAbrang(1).Caption = "Filial"
                opAbrang(2).Visible = False
                opAbrang(2).Caption = ""
            Case 15
                opAbrang(0).Caption = "Empresa"
                opAbrang(1).Caption = "Global"
                opAbrang(2).Visible = False
                opAbrang(2).Caption = ""
            Case 16
                opAbrang(1).Caption = "Não"
                opAbrang(0).Caption = "Sim"
                opAbrang(2).Visible = False
                opAbrang(2).Caption = ""
            ' Unlisted numbers keep the default Global/Empresa/Filial captions with all three
            ' options enabled.
            Case Else
		End Select
		
		' Cleared here, so a close that bypasses the toolbar reaches Form_Unload as a confirm.
		lfCancela = False
	End Sub
	
	''' <summary>
	''' Translates the chosen option back into a scope string, so its captions must match those set
	''' in Form_Load for the same P_insNroSeql.
	''' </summary>
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		' Cancel returns 0 and leaves every P_ins* value untouched.
		If lfCancela = True Then
			P_insCodRetorno = 0
			Exit Sub
		End If
		'
		P_insNroSeql = CShort(txNroParam.Text)
		P_insNomeParam = txDenom.Text
		'
        Select Case P_insNroSeql
            Case 1 To 10, 12, 13
                If opAbrang(0).Value = True Then
                    P_insContParam = "Global"
                Else
                    P_insContParam = "Empresa"
                End If
            ' Same three-way mapping as in Form_Load: option 0 is Empresa, option 1 is Filial,
            ' otherwise Lotação.
            Case 11
                If opAbrang(0).Value = True Then
                    P_insContParam = "Empresa"
                ElseIf opAbrang(1).Value = True Then
                    P_insContParam = "Filial"
                Else
                    P_insContParam = "Lotação"
                End If
            Case 14
                If opAbrang(0).Value = True Then
                    P_insContParam = "Empresa"
                Else
                    P_insContParam = "Filial"
                End If
            Case 15
                If opAbrang(0).Value = True Then
                    P_insContParam = "Empresa"
                Else
                    P_insContParam = "Global"
                End If
            Case 16
                If opAbrang(0).Value = True Then
                    P_insContParam = "Sim"
                Else
                    P_insContParam = "Não"
                End If
            ' Unlisted numbers leave P_insContParam as it was.
            Case Else
		End Select
		
		' -1 tells the caller that the values were confirmed and written back.
		P_insCodRetorno = - 1
	End Sub
End Class
