' Lets the user edit, module by module and resource by resource, the four privilege flags held by
' the current profile in G_GEN. Form_Load fills the module combo. Picking a module makes
' sCarregaRecursos rebuild the OL1 tree of resources and external customizations, and each node's
' label shows its flags as letters. Clicking a node loads its link through oPerfil into the four
' chkPriv boxes via sSetPrivilegios. Toggling a box rebuilds lsPrivilegios, and the SALVA key
' writes it back using the lsCodRecurso and lfCustom set by the last node click. Any code that
' changes the boxes must run with lfLoading True, so that only user clicks count as edits.
Option Explicit On
Imports VBLibrary
Imports CRSegMgr80

Friend Class f76PerfilRecursos
	''' <summary>
	''' oRS walks a module's resources in sCarregaRecursos; oPerfil reads and writes the profile's
	''' links to modules, resources and customizations.
	''' </summary>
	Dim oRS As New CRSegMgr80.RecursoSistema
	Dim oPerfil As New CRSegMgr80.Perfil
	''' <summary>
	''' True while the code itself sets the check boxes, so chkPriv_Click leaves the toolbar alone.
	''' </summary>
	Dim lfLoading As Boolean
	Dim liNroModulo As Short
	''' <summary>
	''' True when the last clicked node was an external customization; SALVA then calls
	''' ProcessaVincCustom instead of ProcessaVincRecurso.
	''' </summary>
	Dim lfCustom As Boolean
	''' <summary>
	''' Code of the item picked in OL1_NodeClick, with the "C#" prefix removed for customizations.
	''' </summary>
	Dim lsCodRecurso As String = ""
	''' <summary>
	''' Default mask of the selected item; sSetPrivilegios pads it to four digits in place and
	''' enables only the boxes whose digit is nonzero.
	''' </summary>
	Dim lsPrivPadrao As String = ""
	Dim lsPrivRecurso As String = ""
	''' <summary>
	''' Four-digit mask rebuilt from the boxes on each chkPriv_Click and sent unchanged by SALVA.
	''' </summary>
	Dim lsPrivilegios As String = ""
	Dim lfModoEdicao As Short
	''' <summary>
	''' One-based index of the selected node, restored after the tree is rebuilt; 0 means nothing to
	''' restore.
	''' </summary>
	Dim lItemSel As Integer
	''' <summary>
	''' Builds the four-character label shown after a tree node and, as a side effect, copies the
	''' mask digits into the chkPriv boxes. Short masks are right-padded with zeros, and an empty
	''' resource mask falls back to the profile mask. Position i shows A, I, E or X only when the
	''' resource digit is nonzero and the default digit is "1"; otherwise it shows "-". Example:
	''' resource "11" with default "1010" becomes "1100", giving "A---".
	''' </summary>
	Private Function fExibePrivilegios(ByVal pPrivilegio As String, ByVal pPrivPerfil As String, ByVal pPrivPadrao As String) As String
		On Error Resume Next

		Dim i As Short
		Dim iEntrada As Short
		Dim sPrivilegio As String = ""
		Dim sPrivPerfil As String = ""
		Dim sTexto As String = ""
		Dim sPrivPadrao As String = pPrivPadrao
		
		fExibePrivilegios = ""
		
		iEntrada = Len(Trim(sPrivPadrao))
		If iEntrada < 4 Then
			sPrivPadrao = sPrivPadrao & VB6Methods.String6(4 - iEntrada, "0")
		End If
		
		sPrivPerfil = pPrivPerfil
		iEntrada = Len(Trim(sPrivPerfil))
		If iEntrada < 4 Then
			sPrivPerfil = sPrivPerfil & VB6Methods.String6(4 - iEntrada, "0")
		End If
		
		sPrivilegio = Trim(pPrivilegio)
		If sPrivilegio = "" Then
			sPrivilegio = sPrivPerfil
		End If
		
		iEntrada = Len(Trim(sPrivilegio))
		If iEntrada < 4 Then
			sPrivilegio = sPrivilegio & VB6Methods.String6(4 - iEntrada, "0")
		End If
		
		For i = 1 To 4
			
			' Each single character is converted to a number, so every position is expected to
			' hold 0 or 1.
			iEntrada = Mid(sPrivilegio, i, 1)
			
			chkPriv(i - 1).Value = iEntrada
			
			If i = 1 Then
				If iEntrada = 0 Then
					sTexto = sTexto & "-"
				Else
					If Mid(sPrivPadrao, i, 1) = "1" Then
						sTexto = sTexto & "A"
					Else
						sTexto = sTexto & "-"
					End If
				End If
			ElseIf i = 2 Then 
				If iEntrada = 0 Then
					sTexto = sTexto & "-"
				Else
					If Mid(sPrivPadrao, i, 1) = "1" Then
						sTexto = sTexto & "I"
					Else
						sTexto = sTexto & "-"
					End If
				End If
			ElseIf i = 3 Then 
				If iEntrada = 0 Then
					sTexto = sTexto & "-"
				Else
					If Mid(sPrivPadrao, i, 1) = "1" Then
						sTexto = sTexto & "E"
					Else
						sTexto = sTexto & "-"
					End If
				End If
			Else
				If iEntrada = 0 Then
					sTexto = sTexto & "-"
				Else
					If Mid(sPrivPadrao, i, 1) = "1" Then
						sTexto = sTexto & "X"
					Else
						sTexto = sTexto & "-"
					End If
				End If
			End If
		Next i
		
		fExibePrivilegios = sTexto
		
	End Function

Private Sub cbModulo_Click() Handles cbModulo.Click
	
	' ItemData holds the module number stored by Form_Load, and the tree is rebuilt for that
	' module.
	liNroModulo = cbModulo.ItemData(cbModulo.ListIndex)
	Call sCarregaRecursos()
	
End Sub


Private Sub cbModulo_GotFocus() Handles cbModulo.GotFocus
	
	' Clears the panel inside lfLoading so the cleared boxes do not count as an edit.
	lfLoading = True
	Call sSetPrivilegios("", "", False, 3)
	lfLoading = False
	
End Sub


Private Sub chkAtlTela_Click() Handles chkAtlTela.Click
	' With automatic refresh on, SALVA already reloads the tree, so the manual refresh button is
	' disabled.
	If chkAtlTela.Value = 1 Then
		cmdAtlTela.Enabled = False
	Else
		cmdAtlTela.Enabled = True
	End If
End Sub


Private Sub chkPriv_Click(ByRef Index As Short)
	Dim i As Object
	
	' Joins the four box values in order; for example, boxes 1,0,1,0 give "1010". Only a user
	' click, with lfLoading False, changes the toolbar.
	lsPrivilegios = ""
	
	For i = 0 To 3 Step 1
		lsPrivilegios = lsPrivilegios & CStr(chkPriv.Item(i).Value)
	Next i
	
	If Not lfLoading Then
		CRTBAR1.CR_SetBarra("00011")
	End If
	
End Sub


Private Sub cmdAtlTela_Click() Handles cmdAtlTela.Click
	
	' Simulates the toolbar Cancel, whose handler clears the panel and rebuilds the tree.
	CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crtbCancela)
	
End Sub


Private Sub CRTBAR1_Clicado(ByVal button As VB6Button) Handles CRTBAR1.Clicado
	
	Dim iErro As Short
	
	On Error GoTo Err_CRTBAR1_Clicado
	
	iErro = 0
	Select Case button.Key
		
		Case "SAI"
			VB6Methods.Unload6(Me)
			
		Case "SALVA"
			
			With oPerfil
				.Codigo = G_GEN.G_sCodPerfil 
				If Not lfCustom Then
					' lfCustom chooses between saving a customization link and saving a resource
					' link for the current profile.
					.ProcessaVincRecurso(G_GEN.G_sCodPerfil, liNroModulo, lsCodRecurso, lsPrivilegios)
				Else
					.ProcessaVincCustom(G_GEN.G_sCodPerfil, liNroModulo, lsCodRecurso, lsPrivilegios)
				End If
				
				' Any nonzero Retorno jumps out, skipping the changed flag, the refresh and the
				' audit entry.
				If .Retorno <> 0 Then
					GoTo Trata_Retorno
				End If 
				
				' The subordinate box is enabled only for nodes that have children; when it is
				' checked, AlteraPrivilegio also applies the same mask.
				If chkSubrodinados.Value = 1 Then
					.Codigo = G_GEN.G_sCodPerfil 
					.AlteraPrivilegio(liNroModulo, lsCodRecurso, lsPrivilegios)
					If .Retorno <> 0 Then
						GoTo Trata_Retorno
					End If 
				End If
			End With 
			G_GEN.G_fPrivAlterado = True
			' Reloading through Cancel refreshes the letters in the node labels; otherwise only
			' the panel is cleared, and the old labels stay until the next reload.
			If chkAtlTela.Value = 1 Then
				CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crtbCancela)
			Else
				CRTBAR1.CR_SetBarra("00022")
				frPriv.Enabled = False
				Call sSetPrivilegios("", "", False, 3)
			End If
			
			If iErro = 0 Then 
				' Logs the change in the audit trail against the current system module.
				CR77Lib.oAudit.CR_aNroModulo = CR77LibLogin.HSIS.NroModulo
				CR77Lib.oAudit.CR_Registra("Perfil/Edição Específica de Recursos: " & G_GEN.G_sCodPerfil)
				iErro = 1
			End If
			
		Case "CANCELA"
			CRTBAR1.CR_SetBarra("00022")
			frPriv.Enabled = False
			Call sSetPrivilegios("", "", False, 3)
			
			Call sCarregaRecursos()
			
	End Select
' The normal path and the error handler both end here, restoring the cursor.
Trata_Retorno: 
	
	MousePointer = VBRUN.MousePointerConstants.vbDefault
	
	Exit Sub
	
Err_CRTBAR1_Clicado: 
	iErro = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
	Resume Trata_Retorno
	
End Sub


Private Sub Form_Load() Handles MyBase.Load
	
	Dim i As Short
	Dim lfAdm As Boolean
	
	CR77Lib.setaHelpContextID(Me)
	On Error Resume Next
	CR77LibView.CR_s76CenterForm(Me)
	
	CRTBAR1.CR_SetBarra("00022")
	stBar.Panels.Item(1).Text = G_GEN.G_sCodPerfil
	stBar.Panels.Item(2).Text = G_GEN.G_sNomePerfil
	
	' Kept True during loading so that clearing labels and boxes is not treated as an edit.
	lfLoading = True
	
	For i = 0 To 3 Step 1
		lblPrivPerfil(i).Caption = ""
	Next 
	
	'** Carrega combo de Módulos
	With oPerfil
		' Reads the profile's module links one at a time; LeProximoVinculo advances, the loop ends
		' when Retorno becomes nonzero, and DoEvents keeps the window responsive.
		.BuscaVincModulo(G_GEN.G_sCodPerfil)
		Do While .Retorno = 0 
			' Module 14 is never listed. Modules 9 and 21 are listed only when G_UsuarioControle
			' and G_iTipoPerfil are nonzero; every other module only in the remaining cases.
			' Optional modules also need CR_f76ExisteModulo to return non-empty text.
			If .PerfilNroModulo <> 14 Then
				If G_GEN.G_UsuarioControle <> 0 Then
					If G_GEN.G_iTipoPerfil = 0 Then
						
						If .PerfilNroModulo <> 9 And .PerfilNroModulo <> 21 Then
							
							lfAdm = True
							If CR77Lib.CR_vModulo(.PerfilNroModulo).Opcional Then
								If CR77Lib.CR_f76ExisteModulo(.PerfilNroModulo) = "" Then
									lfAdm = False
								End If
							End If
							If lfAdm Then
								cbModulo.AddItem(CR77Lib.CR_vModulo(.PerfilNroModulo).Nome, -1)
								' Stores the module number beside its name so cbModulo_Click can
								' read it back.
								cbModulo.ItemData(cbModulo.NewIndex) = .PerfilNroModulo
							End If
						End If
					Else
						
						If .PerfilNroModulo = 9 Or .PerfilNroModulo = 21 Then
							
							lfAdm = True
							If CR77Lib.CR_vModulo(.PerfilNroModulo).Opcional Then
								If CR77Lib.CR_f76ExisteModulo(.PerfilNroModulo) = "" Then
									lfAdm = False
								End If
							End If
							If lfAdm Then
								cbModulo.AddItem(CR77Lib.CR_vModulo(.PerfilNroModulo).Nome, -1)
								cbModulo.ItemData(cbModulo.NewIndex) = .PerfilNroModulo
							End If
						End If
					End If
				Else
					
					If Not (.PerfilNroModulo = 9) And Not (.PerfilNroModulo = 21) Then
						
						lfAdm = True
						If CR77Lib.CR_vModulo(.PerfilNroModulo).Opcional Then
							If CR77Lib.CR_f76ExisteModulo(.PerfilNroModulo) = "" Then
								lfAdm = False
							End If
						End If
						If lfAdm Then
							cbModulo.AddItem(CR77Lib.CR_vModulo(.PerfilNroModulo).Nome, -1)
							cbModulo.ItemData(cbModulo.NewIndex) = .PerfilNroModulo
						End If
					End If
				End If
			End If 
			
			Call .LeProximoVinculo(1)
			VB6Methods.DoEvents6()
			
		Loop 
	End With 
	
	' When no module qualifies, the form shows error 728 and closes itself.
	If cbModulo.ListCount = 0 Then
		i = CR77Lib.oErr.CR_ExibeErros(728, "", 16, "Módulos", 1)
		VB6Methods.Unload6(Me)
	Else
		cbModulo.ListIndex = 0
		
		lfLoading = True
		Call sSetPrivilegios("", G_GEN.G_sPrivPerfil, False, 0)
		lfLoading = False
	End If
	
End Sub


''' <summary>
''' Rebuilds the OL1 tree for liNroModulo: a ROOT node first, then the oRS resources under their
''' RootKey, then, for most modules, a group of external customizations. Any error is shown once and
''' exits through Trata_Retorno, which resets lfLoading and the cursor.
''' </summary>
Private Sub sCarregaRecursos()
	
	Static Node_ As VB6Node
	
	Dim sPrivPerfil As String = ""
	Dim sCustoms As String = ""
	Dim iPosicao As Short
	Dim iContPrivCustom As Short
	Dim sIdentifiCustom As String = ""
	Dim sTpParam As String = ""
	Dim iProjAtiv As Short
	Dim iResult As Short
	
	
	On Error GoTo Err_Executar
	
	MousePointer = VBRUN.MousePointerConstants.vbHourglass
	' If module option (6,13) is "1" or "2", the PROJATIV tag is added to sCustoms.
	iResult = CR77Lib.oFAD.CR_fGetOpcaoModulo(6, 13, sTpParam)
	If Trim(sTpParam) <> "" Then
		If Trim(sTpParam) = "1" Or Trim(sTpParam) = "2" Then
			iProjAtiv = 1
		Else
			iProjAtiv = 0
		End If
	End If
	
	' sCustoms joins the tags for this installation's CustomID, and a resource's CustomID is then
	' matched as a substring of it. Example: CST0042 with the option set to "1" yields
	' "PROJATIVVIVOABARESC".
	Select Case CR77LibLogin.HSIS.CustomID
		Case "CST0001", "CST0002", "CST0006", "CST0014", "CST0024", "CST0040", "CST0044", "DMS0000"
			sCustoms = "ADMCOLETIVA"
		Case "CST0052"
			sCustoms = "26DC"
		Case "CST0027"
			sCustoms = "26F5"
		Case Else
			sCustoms = ""
	End Select
	
	If iProjAtiv = 1 Then
		sCustoms = sCustoms & "PROJATIV"
	End If
	
	Select Case CR77LibLogin.HSIS.CustomID
		Case "CST0042"
			sCustoms = sCustoms & "VIVOABARESC"
		Case "CST0049"
			sCustoms = sCustoms & "ACSAGENDAM"
	End Select
	
	'** Desabilita informações de privilégios
	frPriv.Enabled = False
	Call sSetPrivilegios("", "", False, 3)
	
	Refresh()
	
	With Me.OL1
		
		.Nodes.Clear() 
		.Indentation = 1
		.Style = MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
		.LabelEdit = MSComctlLib.LabelEditConstants.tvwManual
		.ImageList = MDIGen.ImageList1
		
		' Resource nodes are added as children of an existing key, so the root must be in the tree
		' before any of them.
		Node_ = Me.OL1.Nodes.Add(Nothing, MSComctlLib.TreeRelationshipConstants.tvwNext, "ROOT", "Recursos", 0, 0)
		Node_.Image = 4
		Node_.Expanded = True
		
	End With 
	
	With oRS
		.CodPerfil = G_GEN.G_sCodPerfil
		.NroModulo = liNroModulo
		.BuscaRecurso(CRSegMgr80.crEnumModoBusca.crSMbByRecurso)
		
		' If the first lookup fails, the tree holds only the root node.
		If .Retorno <> 0 Then
			MousePointer = VBRUN.MousePointerConstants.vbDefault
			Exit Sub
		End If
		
		lfLoading = True
		
		Do While .Retorno = 0 
			If Trim(.CustomID) <> "" Then
				iPosicao = InStr(sCustoms, .CustomID, CompareMethod.Binary)
			Else
				iPosicao = 0
			End If
			
			' Opcional 0 is always listed; Opcional 1 is listed only when its CustomID is empty or
			' found in sCustoms; any other value is skipped.
			If .Opcional = 0 Or (.Opcional = 1 And (.CustomID = "" Or iPosicao <> 0)) Then
				sPrivPerfil = fExibePrivilegios(.PrivilegioIndividual, G_GEN.G_sPrivPerfil, .PrivilegiosPadrao)
				
				Node_ = Me.OL1.Nodes.Add(.RootKey, MSComctlLib.TreeRelationshipConstants.tvwChild, .ItemKey, .Descricao & "     (" & sPrivPerfil & ")", 0, 0)
				Node_.Tag = .ItemKey
				
				' Image 12 marks the module node, 17 a link owned by this profile, and 14 a link
				' carrying another profile code.
				If .ItemKey = "MODULO" Then
					Node_.Image = 12
				Else
					If .CodPerfil = G_GEN.G_sCodPerfil Then
						Node_.Image = 17
					Else
						Node_.Image = 14
					End If
				End If
				
				Node_.Expanded = True
			End If
			
			.BuscaProximo(crEnumModoBusca.crSMbByRecurso)
			VB6Methods.DoEvents6()
			
		Loop 
		
	End With 
	
	If Not (liNroModulo = 9 Or liNroModulo = 11 Or liNroModulo = 16 Or liNroModulo = 21) Then
		' Example: module 5 gives the group key "C#05CUSTOM" and child keys "C#05CUSTOM0",
		' "C#05CUSTOM1" and so on.
		sIdentifiCustom = "C#" & VB6Methods.Format6(liNroModulo, "0#", 0, 0)
		Node_ = Me.OL1.Nodes.Add("ROOT", MSComctlLib.TreeRelationshipConstants.tvwChild, sIdentifiCustom & "CUSTOM", "Customizações Externas", 0, 0)
		Node_.Image = 5
		Node_.Tag = "CUSTOM"
		Node_.Expanded = True
		
		iContPrivCustom = 0
		With CR77Lib.oCustomMgr
			.CR_NroModulo = liNroModulo
			.CR_BuscaCustomizacao(True)
			Do While .CR_Retorno = 0
				
				With Me.oPerfil
					.BuscaVincCustomizacao(G_GEN.G_sCodPerfil, liNroModulo, CR77Lib.oCustomMgr.CR_Identificacao)
					If .Retorno = 0 Then
						' The link's own mask serves as both resource mask and default; when no
						' link exists, the label reads "----".
						sPrivPerfil = fExibePrivilegios(.PerfilPrivRecurso, G_GEN.G_sPrivPerfil, .PerfilPrivRecurso)
					Else
						sPrivPerfil = "----"
					End If
				End With 
				
				Node_ = Me.OL1.Nodes.Add(sIdentifiCustom & "CUSTOM", MSComctlLib.TreeRelationshipConstants.tvwChild, sIdentifiCustom & "CUSTOM" & iContPrivCustom, .CR_Titulo & "     (" & sPrivPerfil & ")", 0, 0)
				' The tag is "C#" plus the identification, and OL1_NodeClick strips the prefix to
				' get the code.
				Node_.Tag = "C#" & .CR_Identificacao
				Node_.Image = 5
				iContPrivCustom = iContPrivCustom + 1
				.CR_LeProximo()
				VB6Methods.DoEvents6()
			Loop 
			
		End With 
		
		' Reselects the previously clicked node by position, if the rebuilt tree still has that
		' many nodes.
		If Me.OL1.Nodes.Count >= lItemSel And lItemSel > 0 Then
			Me.OL1.SelectedItem = Me.OL1.Nodes.Item(lItemSel)
		End If
	End If
	
Trata_Retorno: 
	lfLoading = False
	MousePointer = VBRUN.MousePointerConstants.vbDefault
	
	Exit Sub
	
Err_Executar: 
	iResult = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Montagem da Tela", 0)
	Resume Trata_Retorno
	
End Sub

Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
	
	'TRATAMENTO COMUM DE FECHAMENTO DE ROTINA PELO USUÁRIO
	If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crtbOk) Then
		' When the OK button is still active and the user answers yes, the close is cancelled and
		' the changes are saved instead.
		If CR77Lib.oErr.CR_Msg(1, 36, "Saída") = vbYes Then
			Cancel = -1
			CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crtbOk)
		End If
	End If
	
End Sub


Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
	
	On Error Resume Next
	MousePointer = VBRUN.MousePointerConstants.vbHourglass
	
	oPerfil = Nothing
	oRS = Nothing
	
End Sub


''' <summary>
''' Root and customization-group nodes only clear the panel. Any other node first saves or discards
''' pending edits, then loads its link through oPerfil. A Retorno of 2 leaves the panel disabled and
''' lItemSel at 0.
''' </summary>
Private Sub OL1_NodeClick(ByVal Node As VB6Node) Handles OL1.NodeClick
	
	On Error Resume Next
	lItemSel = 0
	chkSubrodinados.Value = 0
	chkSubrodinados.Enabled = False
	
	If Node.Parent Is Nothing Then
		lfLoading = True
		Call sSetPrivilegios("", "", False, 3)
		
	Else
		'TRATAMENTO COMUM DE SAÍDA DE ROT
		If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crtbOk) Then
			If CR77Lib.oErr.CR_Msg(1, 36, "Saída") = vbYes Then
				CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crtbOk) 'Salva alteraçao caso esteje ativo
			Else
				lfLoading = True
				Call sSetPrivilegios("", "", False, 3)
				lfLoading = False
			End If
		End If
		
		
		If Node.Tag = "CUSTOM" Then
			lfLoading = True
			Call sSetPrivilegios("", "", False, 3)
		Else
			
			Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
			Me.lblRecurso.Caption = Node.Text
			' Tags without the "C#" prefix are resource codes taken from ItemKey.
			If Strings.Left(Node.Tag, 2) <> "C#" Then
				lsCodRecurso = Node.Tag
				lfCustom = False
				
				If Not Node.Child Is Nothing Then
					chkSubrodinados.Enabled = True
					chkSubrodinados.Value = 1
				End If
				
				With oPerfil
					.BuscaVincRecurso(G_GEN.G_sCodPerfil, liNroModulo, lsCodRecurso)
					
					lfLoading = True
					If .Retorno = 2 Then
						frPriv.Enabled = False
						Call sSetPrivilegios("", "", False, 3)
						GoTo Saida
					Else
						frPriv.Enabled = True
						
						lsPrivRecurso = .PerfilPrivRecurso
						lsPrivPadrao = .PerfilPrivPadrao
						' Mode 1: an empty resource mask falls back to the profile mask.
						Call sSetPrivilegios(lsPrivRecurso, G_GEN.G_sPrivPerfil, True, 1)
					End If
					
				End With 
				
			Else
				lsCodRecurso = Mid(Node.Tag, 3)
				lfCustom = True
				With oPerfil
					.BuscaVincCustomizacao(G_GEN.G_sCodPerfil, liNroModulo, lsCodRecurso)
					lfLoading = True
					If .Retorno = 2 Then
						frPriv.Enabled = False
						Call sSetPrivilegios("", "", False, 3)
						GoTo Saida
					Else
						frPriv.Enabled = True
						lsPrivRecurso = .PerfilPrivRecurso
						lsPrivPadrao = .PerfilPrivPadrao
						' Mode 2: an empty customization mask stays all zeros.
						Call sSetPrivilegios(lsPrivRecurso, G_GEN.G_sPrivPerfil, True, 2)
						
					End If
				End With 
				
			End If
			' Remembered so that sCarregaRecursos can reselect this node after a reload.
			lItemSel = OL1.SelectedItem.Index
		End If
	End If
Saida: 
	lfLoading = False
	Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
	
End Sub


''' <summary>
''' Zeroes the four boxes, then either leaves them disabled or fills them from pPrivilegio. When
''' filling, a box is enabled only where lsPrivPadrao has a nonzero digit and takes its value only
''' if enabled; lblPrivPerfil shows X where the profile mask has 1. Example: default "1100", profile
''' "1010" and an empty mask with pTpRecurso 1 give mask "1010": box 0 checked, box 1 unchecked,
''' boxes 2 and 3 disabled, labels X, blank, X, blank.
''' </summary>
Private Sub sSetPrivilegios(ByVal pPrivilegio As String, ByVal pPrivPerfil As String, ByVal pModo As Boolean, ByVal pTpRecurso As Short)
	
	Dim i As Short
	Dim sPrivilegio As String = ""
	Dim sPrivPerfil As String = ""
	Dim iEntrada As Short
	
	On Error Resume Next
	
	For i = 0 To 3
		chkPriv.Item(i).Enabled = pModo
		chkPriv.Item(i).Value = 0
	Next i
	
	If Not pModo Then
		' Every caller passes an empty pPrivilegio in this mode, so this clears the resource
		' caption.
		lblRecurso.Caption = pPrivilegio
		CRTBAR1.CR_SetBarra("00022")
	Else
		
		sPrivPerfil = pPrivPerfil
		iEntrada = Len(Trim(sPrivPerfil))
		If iEntrada < 4 Then
			sPrivPerfil = sPrivPerfil & VB6Methods.String6(4 - iEntrada, "0")
		End If
		
		sPrivilegio = Trim(pPrivilegio)
		If pTpRecurso <> 2 Then
			If sPrivilegio = "" Then
				sPrivilegio = sPrivPerfil
			End If
		End If
		
		iEntrada = Len(Trim(sPrivilegio))
		If iEntrada < 4 Then
			sPrivilegio = sPrivilegio & VB6Methods.String6(4 - iEntrada, "0")
		End If
		
		iEntrada = Len(Trim(lsPrivPadrao))
		If iEntrada < 4 Then
			lsPrivPadrao = lsPrivPadrao & VB6Methods.String6(4 - iEntrada, "0")
		End If
		
		For i = 1 To 4
			iEntrada = Mid(lsPrivPadrao, i, 1)
			If iEntrada = 0 Then
				chkPriv.Item(i - 1).Enabled = False
			Else
				chkPriv.Item(i - 1).Enabled = True
			End If
		Next i
		
		For i = 1 To 4
			
			iEntrada = Mid(sPrivilegio, i, 1)
			If chkPriv.Item(i - 1).Enabled Then
				chkPriv.Item(i - 1).Value = iEntrada
			End If
			
			iEntrada = Mid(sPrivPerfil, i, 1)
			If iEntrada = 1 Then
				lblPrivPerfil.Item(i - 1).Caption = "X"
			Else
				lblPrivPerfil.Item(i - 1).Caption = ""
			End If
			
		Next i
	End If
	
End Sub
End Class
