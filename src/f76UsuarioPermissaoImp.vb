' Prints a users-and-permissions report through the report manager held in Report1. On load, a
' module option decides whether the third print choice is shown, and the current-user choice is
' disabled when no user ID is set. The toolbar's print button runs sImprime, which builds a
' selection formula and picks a report file from the option buttons and checkbox, points each
' subreport at the report connection string, then runs the report.
Option Strict Off
Option Explicit On

Imports VBLibrary

Friend Class f76UsuarioPermissaoImp
	Inherits VB6Form

	Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios

	Private Sub sImprime()
		
		On Error GoTo PROC_ERR
		
		Dim cCont As Short
		Dim sDesc As String = ""
		
		MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Vinculações e Permissões")
		
		Report1.SubreportToChange = ""
		Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
		
		If optOpc(1).Value Then
			' Single quotes in the user ID are doubled so the ID stays inside the quoted literal
			' of the formula.
			Report1.SelectionFormula = "{SIS_USUARIO.Codigo} = '" & Replace(G_GEN.G_sUsrID, "'", "''") & "'"
		ElseIf optOpc(0).Value Then 
			' Checked lists all users; unchecked keeps only rows with SITUACAO = 0.
			If chkAtivos.Value = VBRUN.CheckBoxConstants.vbChecked Then
				Report1.SelectionFormula = ""
			Else
				Report1.SelectionFormula = "{SIS_USUARIO.SITUACAO} = 0"
			End If
		Else
			Report1.SelectionFormula = ""
		End If
		
		' The logged-in listing uses its own report file and runs with an empty selection formula.
		If optOpc(2).Value Then
			Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rguslg", False, 0)
		Else
			Report1.SetFormula("NomEmpr= '" & CR77LibLogin.HSIS.CodEmpresa & "'", 1)
			Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rgperm", False, 0)
		End If
		
		
		' Each subreport is selected in turn through SubreportToChange, and the connection is then
		' set on it.
		For cCont = 0 To Report1.GetNSubreports() - 1
			
			sDesc = Report1.GetNthSubreportName(cCont)
			Report1.SubreportToChange = sDesc
			Report1.Connect = CR77LibLogin.HSIS.BDCnxStrRelat
			
		Next 
		
		' A False result is reported with the manager's own error code and message, not raised as
		' an error.
		If Not Report1.Action(1) Then
			Call CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
		End If
		
PROC_EXIT: 
		
		MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub
PROC_ERR: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
		Resume PROC_EXIT
		
	End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		
		On Error GoTo PROC_ERR
		
		Select Case button.Key
			Case "SAI"
				VB6Methods.Unload6(Me)
				Exit Sub
			Case "IMPRIME"
				sImprime()
		End Select
		
PROC_EXIT: 
		
		MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub
PROC_ERR: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		Resume PROC_EXIT
		
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		
		Dim sProg As String
		Dim iProg As Short
		
		CR77Lib.setaHelpContextID(Me)
		
		sProg = ""
		iProg = 0
		
		' - Centraliza o formulario na tela
		CR77LibView.CR_s76CenterForm(Me)
		
		CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("0000001")
		' An empty or non-numeric value leaves iProg at 0. For example, "abc" hides the third
		' option and shrinks the frame.
		Call CR77Lib.oFAD.CR_fGetOpcaoModulo(9, 5, sProg)
		
		If Trim(sProg) <> "" Then
			If VB6Methods.IsNumeric6(Trim(sProg)) Then
				iProg = CShort(Val(sProg))
			End If
		End If
		
		If iProg = 0 Then
			optOpc(2).Visible = False
			frOpcao.Height = 1200
		End If
		
		If Trim(G_GEN.G_sUsrID) = "" Then
			optOpc(1).Enabled = False
		End If
		
		Report1 = New CRRelMgr80.CRGerenciadorRelatorios
		Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Vinculações e Permissões")
		
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		
		On Error Resume Next
		
		Report1 = Nothing
		
	End Sub
	
	Private Sub optOpc_Click(ByRef Index As Short)
		
		' sImprime ignores chkAtivos for these choices, so it is cleared and disabled.
		If (Index = 1) Or (Index = 2) Then
			chkAtivos.Value = VBRUN.CheckBoxConstants.vbUnchecked
			chkAtivos.Enabled = False
		Else
			chkAtivos.Enabled = True
		End If
		
	End Sub
End Class
