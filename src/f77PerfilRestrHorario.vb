Option Strict Off
Option Explicit On
Imports VBLibrary

''' <summary>
''' The hour restrictions of profile G_sCodPerfil (SIS_PERFIL_RESTRICAO through o77PerfilRestricao):
''' per weekday (1 = Sunday … 7 = Saturday, as VB's Weekday) a span "HH:mm" to "HH:mm" in which the
''' profile's users are locked out (oModObj.CR_f77VerificaRestrHorario reads the same rows).
''' </summary>
Partial Friend Class f77PerfilRestrHorario
	Inherits VB6Form

	Private lfLoading As Boolean
	Private oRestricao As New o77PerfilRestricao
	' Weekday, start and end of each row of List1, by list index.
	Private lvDia() As Short
	Private lvInicio() As String
	Private lvFim() As String

	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		MyBase.ObjectIsInitializing = False
	End Sub

	Private Sub CRTBAR1_Clicado(ByVal button As VB6Button) Handles CRTBAR1.Clicado
		Dim sInicio As String
		Dim sFim As String
		Dim iI As Short
		Dim iJ As Short

		On Error GoTo L6

		Select Case button.Key
			Case "SAI"
				VB6Methods.Unload6(Me)
				Exit Sub

			Case "INCLUI"
				sLimpaTela()
				frEdicao.Caption = "Inclusão"
				frEdicao.Enabled = True
				CRTBAR1.CR_SetBarra("20211")
				cbDia.SetFocus()

			Case "SALVA"
				If cbDia.ListIndex < 0 Or Trim(txInicio.Text) = "" Or Trim(txFim.Text) = "" Then
					Call oErr.CR_Msg(24, 16, "Crítica")
					Exit Sub
				End If
				' The lock compares the times as given, within one day: a span ends after it starts.
				sInicio = fHora(txInicio.Text)
				sFim = fHora(txFim.Text)
				If sInicio = "" Or sFim = "" Or sInicio >= sFim Then
					Call oErr.CR_ExibeErros(-1, "Informe os horários como HH:mm, o início antes do fim!", vbCritical, "Crítica", 2)
					Exit Sub
				End If

				MousePointer = VBRUN.MousePointerConstants.vbHourglass
				With oRestricao
					.CodPerfil = G_sCodPerfil
					.DiaSemana = cbDia.ListIndex + 1
					.InicioRestricao = sInicio
					.FimRestricao = sFim
					.BuscaChave()
					.Salva(1)
					If .Retorno = 0 Then
						sAudita("Inclui: " & G_sCodPerfil & "-" & cbDia.Text & "-" & sInicio & "-" & sFim)
						CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
					End If
				End With

			Case "EXCLUI"
				iI = List1.ListIndex
				If iI < 0 Then Exit Sub
				If oErr.CR_Msg(12, 292, "Exclusão") <> 6 Then Exit Sub

				MousePointer = VBRUN.MousePointerConstants.vbHourglass
				With oRestricao
					' Exclui removes every span of the weekday, so the day's other spans are
					' written back.
					.CodPerfil = G_sCodPerfil
					.DiaSemana = lvDia(iI)
					.Exclui()
					For iJ = 0 To UBound(lvDia)
						If .Retorno = 0 And iJ <> iI And lvDia(iJ) = lvDia(iI) Then
							.InicioRestricao = lvInicio(iJ)
							.FimRestricao = lvFim(iJ)
							.BuscaChave()
							.Salva(1)
						End If
					Next
					If .Retorno = 0 Then sAudita("Exclui: " & G_sCodPerfil & "-" & List1.Text)
				End With
				CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)

			Case "CANCELA"
				sMontaLista()
		End Select

L5:
		MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub
L6:
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
		Resume L5
	End Sub

	Private Sub Form_Load() Handles MyBase.Load
		Dim iDia As Short

		setaHelpContextID(Me)
		On Error Resume Next
		With oRestricao
			.BDConexao = HSIS.BDConexao
			.BDClasse = HSIS.BDClasse
		End With

		CR_s76CenterForm(Me)
		CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)

		stBar.Panels.Item(1).Text = G_sCodPerfil
		stBar.Panels.Item(2).Text = G_sNomePerfil

		' Entry i of the combo is weekday i + 1.
		For iDia = 1 To 7
			cbDia.AddItem(Choose(iDia, "Domingo", "Segunda-feira", "Terça-feira", "Quarta-feira", "Quinta-feira", "Sexta-feira", "Sábado"))
		Next
		sMontaLista()
	End Sub

	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
		oRestricao = Nothing
	End Sub

	Private Sub List1_Click() Handles List1.Click
		Dim iI As Short

		If lfLoading Or List1.ListIndex < 0 Then Exit Sub
		iI = List1.ListIndex
		lfLoading = True
		frEdicao.Caption = "Restrição"
		frEdicao.Enabled = False
		cbDia.ListIndex = lvDia(iI) - 1
		txInicio.Text = lvInicio(iI)
		txFim.Text = lvFim(iI)
		lfLoading = False
		CRTBAR1.CR_SetBarra("20121")
	End Sub

	''' <summary>Reloads the profile's spans, by weekday and start, and clears the fields.</summary>
	Private Sub sMontaLista()
		Dim iLinha As Short

		On Error GoTo L2

		lfLoading = True
		List1.Clear()
		ReDim lvDia(-1)
		ReDim lvInicio(-1)
		ReDim lvFim(-1)

		With oRestricao
			.CodPerfil = G_sCodPerfil
			.TotalSet = True
			.MontaSet()
			Do While .Retorno = 0
				iLinha = List1.ListCount
				ReDim Preserve lvDia(iLinha)
				ReDim Preserve lvInicio(iLinha)
				ReDim Preserve lvFim(iLinha)
				lvDia(iLinha) = .DiaSemana
				lvInicio(iLinha) = .InicioRestricao
				lvFim(iLinha) = .FimRestricao
				List1.AddItem(cbDia.List(.DiaSemana - 1) & ": " & .InicioRestricao & " às " & .FimRestricao)
				.LeProximo()
			Loop
		End With

L1:
		sLimpaTela()
		CRTBAR1.CR_SetBarra("10222")
		Exit Sub
L2:
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Monta Lista", 0)
		Resume L1
	End Sub

	Private Sub sLimpaTela()
		lfLoading = True
		frEdicao.Caption = "<>"
		frEdicao.Enabled = False
		cbDia.ListIndex = -1
		txInicio.Text = ""
		txFim.Text = ""
		List1.ListIndex = -1
		lfLoading = False
	End Sub

	''' <summary>The time typed as "HH:mm" (e.g. "8:05" gives "08:05"); "" when it is not a time of day.</summary>
	Private Function fHora(ByVal pTexto As String) As String
		fHora = ""
		pTexto = Trim(pTexto)
		If (pTexto Like "#:##" Or pTexto Like "##:##") AndAlso IsDate(pTexto) Then
			fHora = Format(CDate(pTexto), "HH:mm")
		End If
	End Function

	Private Sub sAudita(ByVal pOperacao As String)
		oAudit.CR_aNroModulo = HSIS.NroModulo
		oAudit.CR_aCodEmpresa = "000"
		oAudit.CR_Registra("Perfil/RestrHorario/" & pOperacao)
	End Sub
End Class
