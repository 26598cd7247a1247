Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VBLibrary

Partial Friend Class f77LicencaUso
	Inherits VBLibrary.VB6Form
	
	
	''' <summary>
	''' Tab indexes of SSTab1; liAbaAtiva is compared against them to decide what the Save button
	''' writes, and Form_Load opens the form on CT_LICENCA.
	''' </summary>
	Private Const CT_LICENCA As Short = 0
	Private Const CT_OPCIONAIS As Short = 1
	Private Const CT_ADICIONAIS As Short = 2
	''' <summary>
	''' True while sBuscaLicenca copies stored values into the text boxes, so their Change handlers
	''' do not mark the form as edited.
	''' </summary>
	Private lfLoading As Boolean
	''' <summary>
	''' Mirrors SSTab1.Tab, updated in SSTab1_Click; the SALVA branch of CRTBAR1_Clicado uses it to
	''' pick licence, optional-module or additional-licence saving.
	''' </summary>
	Private liAbaAtiva As Short
	
	''' <summary>
	''' Activation key read from the "Chave Ativ." line of an imported .LIC file; reset to 0 at the
	''' start of each import, and the licence save writes it to the company only when it is above 0.
	''' </summary>
	Private mChaveAtivacao As Integer
	''' <summary>
	''' Activation key of the additional-licence file being read; reset to 0 per file and copied
	''' into column 2 of grLicAdicionais.
	''' </summary>
	Private mChaveAtivacaoAdic As Integer
	''' <summary>
	''' Shared company cursor for the additional-licence import and both save paths; every lookup
	''' starts with CR_BuscaEmpresas and steps with CR_LeProximo while CR_Retorno is 0, matching on
	''' the exact razão social.
	''' </summary>
	Private oEmpresa As New CREmpMgr80.CRGerenciadorEmpresas
	
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		MyBase.ObjectIsInitializing = False
	End Sub
	
	''' <summary>
	''' Unchecks every row that has a company name in column 1; rows count as checked only when
	''' their column-0 picture is the picOk.Picture object itself.
	''' </summary>
	Private Sub cmdDesmTodos_Click() Handles cmdDesmTodos.Click
		Dim i As Short
		
		With grLicAdicionais
			For i = 1 To .Rows - 1
				.Col = 1
				.Row = i
				If Trim(.Text) <> "" Then
					.Col = 0
					' Loading an empty picture clears the mark, so later Is picOk.Picture tests
					' treat the row as unchecked.
					.CellPicture = VB6Methods.LoadPicture6(Nothing, Nothing, Nothing, Nothing, Nothing)
				End If
			Next 
		End With
	End Sub
	
	''' <summary>
	''' Reads a single .LIC file line by line: header lines fill the licence text boxes and
	''' mChaveAtivacao, and every line after the first one containing "Opcionais" is read as a
	''' module key and stored at once through oLicMgr.CR_SetChave.
	''' </summary>
	Private Sub cmdImportaArquivo_Click() Handles cmdImportaArquivo.Click
		Dim vNomeArquivo As String
		Dim lHandle As Short
		Dim iNumverify As Integer
		Dim lNumverify As Integer
		Dim iRetorno As Short
		Dim vLinha As String
		Dim fPercentual As Single
		Dim iFlagLinha As Short
		Dim sConteudo As String
		Dim iChaveCheck As Short
		
		On Error GoTo TrataErro
		
		vNomeArquivo = ""
		With Me.cmdDialog
			' With CancelError set, cancelling the dialog raises an error instead of returning an
			' empty name; TrataErro sends error 32755 straight to the cleanup label.
			.CancelError = True
            .DialogTitle = "Selecione Arquivo Origem"
			.Filter = "*.LIC | *.LIC"
			.InitDir = HSIS.DiretorioTemp
			.Action = 1
			vNomeArquivo = .FileName
		End With
		
		iNumverify = 0
		' Fixed denominator shown in the progress title ("n/13"); it does not depend on the number
		' of lines in the file.
		lNumverify = 13
		iFlagLinha = 0
		iChaveCheck = 0
		' Cleared here so a failed or keyless import does not leave a key from an earlier import
		' for the Save button to write.
		mChaveAtivacao = 0
		
		If Trim(vNomeArquivo) <> "" Then
			
			lHandle = VB6FileMethods.FreeFile6(0)
			VB6FileMethods.FileOpen6(lHandle, vNomeArquivo, OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)
			Do While Not VB6FileMethods.EOF6(lHandle)
				iNumverify = iNumverify + 1
				oProgresso.CR_iTituloProcesso = "Importando Licenças -> " & CStr(iNumverify) & "/" & CStr(lNumverify)
				iRetorno = oProgresso.CR_SetProgresso("", fPercentual * iNumverify)
				
				vLinha = VB6FileMethods.FileLineInput6(lHandle)
				If VB6Methods.Len6(vLinha) > 0 Then
					' iFlagLinha 0 means header section; the line holding "Opcionais" is itself
					' still parsed as a header before the flag switches.
					If iFlagLinha = 0 Then
						If InStr(vLinha, "Razão") > 0 Then
							' Value starts two characters after the first ":"; for "Usuários: 10"
							' the colon is at 9, so Mid starts at 11 with length 12-9=3 and
							' returns "10", because Mid stops at the end of the string.
							txRazaoSocial.Text = Mid(vLinha, InStr(vLinha, ":") + 2, VB6Methods.Len6(vLinha) - InStr(vLinha, ":"))
						ElseIf InStr(vLinha, "Usuários") > 0 Then 
							txNroWS.Text = Mid(vLinha, InStr(vLinha, ":") + 2, VB6Methods.Len6(vLinha) - InStr(vLinha, ":"))
						ElseIf InStr(vLinha, "Colabs.") > 0 Then 
							txNroColabs.Text = Mid(vLinha, InStr(vLinha, ":") + 2, VB6Methods.Len6(vLinha) - InStr(vLinha, ":"))
						ElseIf InStr(vLinha, "Vigencia") > 0 Then 
							' The validity text is taken from four characters after "até",
							' skipping that word and the following space.
							txVigLU.Text = Mid(vLinha, InStr(vLinha, "até") + 4, VB6Methods.Len6(vLinha) - InStr(vLinha, ":"))
						ElseIf InStr(vLinha, "Licença     :") > 0 Then 
							' The spaces before ":" must match exactly, which keeps other lines
							' that merely contain "Licença" out of this branch.
							sConteudo = Mid(vLinha, InStr(vLinha, ":") + 2, VB6Methods.Len6(vLinha) - InStr(vLinha, ":"))
							' Expects the file's licence as three dash-separated groups, e.g.
							' "AAAAAAAA-BBBBB-CCCCC": characters 1-8, 10-14 and the last 5; the
							' separators at 9 and 15 are dropped.
							txNroLicenca.Text = VB.Left(sConteudo, 8)
							txSeg1.Text = Mid(sConteudo, 10, 5)
							txSeg2.Text = VB.Right(sConteudo, 5)
						ElseIf InStr(vLinha, "Chave Ativ.") > 0 Then 
							' Implicit string-to-Integer conversion (Option Strict Off); a
							' non-numeric key raises an error handled by TrataErro.
							mChaveAtivacao = Trim(Mid(vLinha, InStr(vLinha, ":") + 1, VB6Methods.Len6(vLinha) - InStr(vLinha, ":")))
						End If
						
						' Only this marker switches the parser into module-key mode; a file
						' without it never writes any module key.
						If InStr(vLinha, "Opcionais") > 0 Then
							iFlagLinha = 1
						End If
					Else
						' Each module line is matched by name against the ElseIf chain, where the
						' first match wins; the numbers are the module numbers also shown in
						' column 0 of grModulo.
						sConteudo = ""
						iChaveCheck = 0
						If InStr(vLinha, "Administração") > 0 Then
							iChaveCheck = 15
						ElseIf InStr(vLinha, "Benefícios") > 0 Then 
							iChaveCheck = 2
						ElseIf InStr(vLinha, "Currículos") > 0 Then 
							iChaveCheck = 10
						ElseIf InStr(vLinha, "Recrutamento") > 0 Then 
							iChaveCheck = 5
						ElseIf InStr(vLinha, "Saúde") > 0 Then 
							iChaveCheck = 7
						ElseIf InStr(vLinha, "Treinamento") > 0 Then 
							iChaveCheck = 8
						ElseIf InStr(vLinha, "Judiciais") > 0 Then 
							iChaveCheck = 17
						ElseIf InStr(vLinha, "Desempenho") > 0 Then    
							iChaveCheck = 18
						ElseIf InStr(vLinha, "Controle Eletrônico do Ponto") > 0 Then    
							iChaveCheck = 20
						ElseIf InStr(vLinha, "Indicadores") > 0 Then    
							iChaveCheck = 22
						ElseIf InStr(vLinha, "Portal") > 0 Then    
							iChaveCheck = 30
						ElseIf InStr(vLinha, "PontoWeb") > 0 Then   
							iChaveCheck = 31
						ElseIf InStr(vLinha, "eSocial") > 0 Then   
							iChaveCheck = 32
						End If
						'
						If iChaveCheck > 0 Then
							' The key is the number after "="; Val(" 1234") gives 1234 and a
							' non-numeric tail gives 0, so for any recognised module sConteudo is
							' a numeric string and the IsNumeric test below passes.
							sConteudo = CStr(Val(Mid(vLinha, InStr(vLinha, "=") + 1, VB6Methods.Len6(vLinha) - InStr(vLinha, ":"))))
						End If
						If Trim(sConteudo) <> "" Then
							If VB6Methods.IsNumeric6(sConteudo) Then
								' Each recognised module line is written and audited immediately,
								' so an import cut short by an error keeps the keys already
								' stored.
								oLicMgr.CR_SetChave(iChaveCheck, CInt(Val(sConteudo)))
								With oAudit
									.CR_aNroModulo = HSIS.NroModulo
									.CR_Registra("Módulos Opcionais/Edição Chave: " & iChaveCheck)
								End With
							End If
						End If
					End If
				End If
			Loop 
		End If
		
' Reached on normal end, on cancel and after unhandled errors, so the file is closed and the
' progress window ended on every path.
Label_0: 
		VB6FileMethods.FileClose6(lHandle)
		
		oProgresso.CR_Termina()
		
		Exit Sub
TrataErro: 
		If Err.Number = 32755 Then
			Resume Label_0
		End If
		
		iRetorno = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Sub: cmdImportaArquivo_Click")
		' When the shared error handler returns 5, execution resumes at the statement after the
		' failing one; any other result abandons the import through Label_0.
		If iRetorno = 5 Then
			Resume Next
		End If
		Resume Label_0
		Resume
	End Sub
	
	''' <summary>
	''' Scans a chosen folder for .LIC files whose names contain "_CA_", reads company name and key
	''' from each, checks the name against the company table, and lists the results in
	''' grLicAdicionais for the Save button to apply.
	''' </summary>
	Private Sub cmdImportaLicAdicionais_Click() Handles cmdImportaLicAdicionais.Click
		Dim vNomeArquivo As String
		Dim vArquivo As String
		Dim lHandle As Short
		Dim iNumverify As Integer
		Dim lNumverify As Integer
		Dim iRetorno As Short
		Dim vLinha As String
		Dim fPercentual As Single
		Dim sNome As String
		Dim lfAchou As Boolean
		
		On Error GoTo TrataErro
		With Me.cmdDialog
			.Flags = &H800 'Hide read-only button
			.Flags = .Flags Or &H4 '&H4 - Hide the Network button
			.Flags = .Flags Or &H8 ' &H8 - Hide the help button.
			.Flags = .Flags Or &H80000 ' &H80000 - Use the new-style dialog box.
			.Flags = .Flags Or &H100 ' &H100 - The user can choose only directories that exist.
			.FileName = "Licencas"
			.DialogTitle = "Selecione o diretório.."
			.Filter = "Folders|Folders|"
			.CancelError = True
			' From here on the procedure runs under On Error Resume Next, so TrataErro no longer
			' handles errors, including the dialog cancel and file errors later on.
			On Error Resume Next
			.Action = 1
			' The dialog is used only to pick a folder: everything up to the last path separator
			' of the chosen name is kept, and a cancelled or empty choice leaves nothing and exits
			' via Label_0.
			vNomeArquivo = VB.Left(.FileName, InStrRev(.FileName, IO.Path.DirectorySeparatorChar))
			
		End With
		
		vArquivo = ""
		If Trim(vNomeArquivo) = "" Then
			GoTo Label_0
		End If
		
		' A trailing backslash is ensured so the folder can be joined directly with the file mask
		' and file names.
		If VB.Right(vNomeArquivo, 1) <> "\" Then
			vNomeArquivo = vNomeArquivo & "\"
		End If
		
		iNumverify = 0
		lNumverify = 0
		' Conta arquivos para definir o progressobar
		vArquivo = VB6Methods.Dir6(vNomeArquivo & "*.LIC", FileAttribute.Normal)
		Do While vArquivo <> ""
			If InStr(vArquivo, "_CA_") > 0 Then
				lNumverify = lNumverify + 1
			End If
			vArquivo = VB6Methods.Dir6()
			VB6Methods.DoEvents6()
		Loop 
		
		' dimensiona e carrega
		vArquivo = VB6Methods.Dir6(vNomeArquivo & "*.LIC", FileAttribute.Normal)
		Do While vArquivo <> ""
			If InStr(vArquivo, "_CA_") > 0 Then
				'
				' Le o arquivo e extrai empresa e chave
				
				mChaveAtivacaoAdic = 0
				lfAchou = False
				If Trim(vNomeArquivo & vArquivo) = "" Then
				Else
					iNumverify = iNumverify + 1
					lHandle = VB6FileMethods.FreeFile6(0)
					VB6FileMethods.FileOpen6(lHandle, vNomeArquivo & vArquivo, OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)
					Do While Not VB6FileMethods.EOF6(lHandle)
						oProgresso.CR_iTituloProcesso = "Importando Licenças Adicionais -> " & CStr(iNumverify) & "/" & CStr(lNumverify)
						iRetorno = oProgresso.CR_SetProgresso("", fPercentual * iNumverify)
						
						vLinha = VB6FileMethods.FileLineInput6(lHandle)
						
						If VB6Methods.Len6(vLinha) > 0 Then
							' "Empresa" is tested before "Chave", so a line containing both is
							' taken as the company name.
							If InStr(vLinha, "Empresa") > 0 Then
								sNome = Mid(vLinha, InStr(vLinha, ":") + 2, VB6Methods.Len6(vLinha) - InStr(vLinha, ":"))
							ElseIf InStr(vLinha, "Chave") > 0 Then 
								If InStr(vLinha, ":") > 0 Then
									mChaveAtivacaoAdic = Trim(Mid(vLinha, InStr(vLinha, ":") + 1, VB6Methods.Len6(vLinha) - InStr(vLinha, ":")))
								End If
							End If
						End If
					Loop 
					VB6FileMethods.FileClose6(lHandle)
					
					If True Then
						' Linear scan of all companies until an exact razão social match or
						' CR_Retorno becomes non-zero; lfAchou drives the OK / N/C status.
						With oEmpresa
							.CR_TotalSet = True
							' -----------------------------------------
							'  Checar a existencia desta empresa no banco
							.CR_BuscaEmpresas()
							Do While .CR_Retorno = 0
								If .CR_RazaoSocial = sNome Then
									lfAchou = True
									Exit Do
								Else
									.CR_LeProximo()
								End If
							Loop 
						End With
					End If
					
					With grLicAdicionais
						' Rows is always the file count plus 15, so the Save walk in
						' CRTBAR1_Clicado, which stops at the first empty company cell, finds
						' empty rows after the data; row iNumverify is 1-based because row 0 holds
						' the headers.
						.Rows = lNumverify + 15
						.Row = iNumverify
						.Col = 0
						.Text = ""
						.CellPicture = picOk.Picture
						.ColAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
						.Col = 1
						.Text = sNome
						.ColAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
						.Col = 2
						.Text = CStr(mChaveAtivacaoAdic)
						.ColAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
						.Col = 3
						' Only rows marked "OK" are applied on save; "N/C" rows stay listed but
						' are skipped.
						.Text = If(lfAchou, "OK", "N/C")
						.ColAlignment(3) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
					End With
				End If
			End If
			vArquivo = VB6Methods.Dir6()
			VB6Methods.DoEvents6()
		Loop 
		
		' Mostra a pasta
		With grLicAdicionais
			.Col = 1
			.Row = 1
			' Row 1 has a name only if at least one "_CA_" file was loaded, and only then is the
			' toolbar switched to the "00011" state.
			If .Text <> "" Then
				CRTBAR1.CR_SetBarra("00011")
			End If
		End With
		
Label_0: 
		oProgresso.CR_Termina()
		
		Exit Sub
TrataErro: 
		' Error 32755 comes from cancelling the dialog and only ends the procedure without a
		' message.
		If Err.Number = 32755 Then
			Resume Label_0
		End If
		
		iRetorno = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Sub: cmdImportaLicAdicionais_Click")
		If iRetorno = 5 Then
			Resume Next
		End If
		Resume Label_0
		Resume
	End Sub
	
	Private Sub cmdSelTodos_Click() Handles cmdSelTodos.Click
		Dim i As Short
		
		With grLicAdicionais
			For i = 1 To .Rows - 1
				.Row = i
				.Col = 1
				If Trim(.Text) <> "" Then
					.Col = 0
					.CellPicture = picOk.Picture
				End If
			Next 
		End With
	End Sub
	
	''' <summary>
	''' Toolbar dispatcher: SAI closes the form, SALVA saves whatever the active tab edits, and
	''' CANCELA discards edits and reloads all three tabs from the licence manager.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal button As VB6Button) Handles CRTBAR1.Clicado
		Dim lfFlag As Boolean

		On Error GoTo TrataErro
		Dim iRetorno As Short
		Dim oLicenca As CRLicMgr80.CRLicencaUso = New CRLicMgr80.CRLicencaUso
		Dim iChave As Integer
		Dim iModo As Short
		Dim sChave As String
		
		Select Case button.Key
			
			Case "SAI" 
				VB6Methods.Unload6(Me)
				Exit Sub
				
			Case "SALVA" 
				' -----------------------------------------------------------------------
				'  Salva Licenca
				' -----------------------------------------------------------------------
				If liAbaAtiva = CT_LICENCA Then
					' The licence tab is checked field by field and stops at the first missing
					' value, putting focus on it.
					If Not VB6Methods.IsNumeric6(txCNPJ.Text) Then
						VB6Methods.MsgBox6("Falta o CNPJ licenciado!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Crítica")
						txCNPJ.SetFocus()
						Exit Sub
					End If
					If Trim(txRazaoSocial.Text) = "" Then
						VB6Methods.MsgBox6("Falta a Razão Social licenciada!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Crítica")
						Me.txRazaoSocial.SetFocus()
						Exit Sub
					End If
					
					If Trim(txNroLicenca.Text) = "" Then
						VB6Methods.MsgBox6("Licença incompleta!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Crítica")
						txNroLicenca.SetFocus()
						Exit Sub
					End If
					If Trim(txSeg1.Text) = "" Then
						VB6Methods.MsgBox6("Licença incompleta!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Crítica")
						txSeg1.SetFocus()
						Exit Sub
					End If
					If Trim(txSeg2.Text) = "" Then
						VB6Methods.MsgBox6("Licença incompleta!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Crítica")
						txSeg2.SetFocus()
						Exit Sub
					End If
					
					With oLicenca
						.CR_CNPJ = txCNPJ.Text
						.CR_RazaoSocial = txRazaoSocial.Text
						.CR_Licenca = UCase(txNroLicenca.Text & txSeg1.Text & txSeg2.Text)
						.CR_Decodifica(txNroLicenca.Text & txSeg1.Text & txSeg2.Text)
						
						' Checa vigencia
						If .CR_MesAnoVigencia <> CRLib80.CRBiblioteca.GetTextBoxValue(Me.txVigLU) Then
							VB6Methods.MsgBox6("Licença de Uso incorreta!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Crítica")
							Exit Sub
						End If
						If .CR_NroColaboradores <> CDbl(txNroColabs.Text) Then
							VB6Methods.MsgBox6("Licença de Uso incorreta!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Crítica")
							Exit Sub
						End If
						If .CR_NroUsuarios <> CDbl(txNroWS.Text) Then
							VB6Methods.MsgBox6("Licença de Uso incorreta!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Crítica")
							Exit Sub
						End If
						' Expected activation value: the first 8 characters read as hex, divided
						' by the licence mode and multiplied by 77, rounded by CInt; e.g. 154 with
						' mode 2 gives 154/2*77 = 5929.
						iChave = oLib.CR_fCHex2Decimal((txNroLicenca.Text))
						iModo = .CR_Modo
						iChave = CInt((iChave / iModo) * 77)
						' Builds a nine-character string from positions 10 to 18 of the
						' 18-character licence, in the order 11,10,14,17,12,15,18,13,16, i.e. the
						' last four characters of the first segment and all five of the second.
						sChave = Mid(.CR_Licenca, 11, 1) & Mid(.CR_Licenca, 10, 1) & Mid(.CR_Licenca, 14, 1)
						sChave = sChave & Mid(.CR_Licenca, 17, 1) & Mid(.CR_Licenca, 12, 1) & Mid(.CR_Licenca, 15, 1)
						sChave = sChave & Mid(.CR_Licenca, 18, 1) & Mid(.CR_Licenca, 13, 1) & Mid(.CR_Licenca, 16, 1)
						' The combined razão social, "*@" and reordered characters are tried
						' first; if they fail, a fallback check on the razão social alone is
						' allowed only up to a fixed cutoff date.
						If Not oLib.CR_f77ValidaChaveAtivacao((Me.txRazaoSocial.Text & "*@" & sChave), 77, iChave) Then
							
							Dim dtData As Date = VB6Methods.CDate6(VB6Methods.Format6("30/06/2014", "dd/mm/yyyy", 0, 0))
							If (VB6VariantMethods.DateDiff6("d", dtData, Today, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) > 0) Then
								iRetorno = oErr.CR_Msg(286, 16, "Seleção de Empresa (Ln)")
								Exit Sub
							End If
							
							' Fallback path: validates the activation value against the razão
							' social alone.
							If Not oLib.CR_f77ValidaChaveAtivacao(txRazaoSocial.Text, 77, iChave) Then
								iRetorno = oErr.CR_Msg(286, 16, "Seleção de Empresa (La)")
								Exit Sub
							End If
						End If
					End With
					
					' Only a key brought in by cmdImportaArquivo_Click in this session is written;
					' a licence typed by hand saves without touching the company.
					If mChaveAtivacao > 0 Then
						' -----------------------------------------------------------------------
						'  Edita Empresa (grava chave de ativacao)
						' -----------------------------------------------------------------------
						With oEmpresa
							.CR_BDClasse = HSIS.BDClasse
							.CR_BDConexao = HSIS.BDConexao
							.CR_TotalSet = True
							
							' -----------------------------------------------------------------------
							'  Checar a existencia desta empresa no banco
							' -----------------------------------------------------------------------
							.CR_BuscaEmpresas()
							' Searches the companies for the exact razão social on screen and
							' writes the imported key to the first match only.
							Do While .CR_Retorno = 0
								If .CR_RazaoSocial = Me.txRazaoSocial.Text Then
									.CR_AlteraChaveAtivacao(mChaveAtivacao)
									lfFlag = True
									Exit Do
								Else
									.CR_LeProximo()
								End If
							Loop 
						End With
						' A missing company only produces a warning; the licence itself is still
						' saved below.
						If lfFlag = False Then
							VB6Methods.MsgBox6("Falha na ativação! Empresa não cadastrada ou Razão Social incorreta no arquivo de licença!" & vbNewLine & vbNewLine & "Certifique-se da existência da Empresa no módulo:" & vbNewLine & "Cadastros Gerais/Empresa.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Aviso")
						End If
					End If

					' Licence data is stored and audited after all checks pass, then the toolbar
					' is asked to click Cancel.
					oLicMgr.CR_Edita(oLicenca)
					With oAudit
						.CR_aNroModulo = HSIS.NroModulo
						.CR_Registra("Licença de Uso: " & txNroLicenca.Text & txSeg1.Text & txSeg2.Text)
					End With
					CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crBotaoCancela)
					
				ElseIf liAbaAtiva = CT_OPCIONAIS Then 
					' -------------- frame de edicao de modulos opcionais
					If VB6Methods.IsNumeric6(txChave.Text) = False Then
						iRetorno = oErr.CR_ExibeErros(168, "", 16, "Crítica", 1)
						txChave.SetFocus()
						Exit Sub
					End If
					
					' Module number comes from the label filled by grModulo_Click; an empty label
					' makes CShort fail and the error is reported by TrataErro.
					oLicMgr.CR_SetChave(CShort(Me.lblNroModulo.Caption), CInt(txChave.Text))
					With oAudit
						.CR_aNroModulo = HSIS.NroModulo
						.CR_Registra("Módulos Opcionais/Edição Chave: " & Me.lblNroModulo.Caption & " - " & Me.lblModulo.Caption)
					End With
					CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crBotaoCancela)
					SSTab1.Tab = CT_OPCIONAIS
					
				ElseIf liAbaAtiva = CT_ADICIONAIS Then 
					' -------------- grid de licencas adicionais
					
					iRetorno = 1
					' Walks grid rows from 1 until the first empty company name; iRetorno is
					' reused as the row counter.
					With grLicAdicionais
						.Row = iRetorno
						.Col = 1
						Do While .Text <> ""
							.Col = 0
							' Checked means the cell holds the picOk.Picture object itself, as set
							' by the import, cmdSelTodos_Click or a grid click.
							If .CellPicture Is picOk.Picture Then
								.Col = 3
								If UCase(.Text) = "OK" Then
									oEmpresa.CR_TotalSet = True
									' -----------------------------------------
									'  Percorre os registros acumulando
									oEmpresa.CR_BuscaEmpresas()
									.Col = 1
									Do While oEmpresa.CR_Retorno = 0
										If oEmpresa.CR_RazaoSocial = .Text Then
											.Col = 2
											' -----------------------------------------------------------------------
											'  Grava Chave
											' -----------------------------------------------------------------------
											oEmpresa.CR_AlteraChaveAtivacao(CInt(.Text))
											oAudit.CR_aNroModulo = HSIS.NroModulo
											oAudit.CR_Registra("Licença de Uso Adicional/Chave: " & oEmpresa.CR_CodEmpresa & " - " & .Text)
											Exit Do
										Else
											oEmpresa.CR_LeProximo()
										End If
									Loop 
								End If
							End If
							iRetorno = iRetorno + 1
							.Row = iRetorno
							.Col = 1
						Loop 
					End With
					' Resets the module editor and reloads licence and module keys; the
					' additional-licence grid is left as it is, unlike in CANCELA.
					Me.lblNroModulo.Caption = ""
					Me.lblModulo.Caption = ""
					Me.txChave.Text = ""
					Me.frEdicao.Enabled = False
					Me.frEdicao.Caption = "<>"
					
					Call sBuscaLicenca()
					Call sBuscaModulos()
					Me.CRTBAR1.CR_SetBarra("00022")
				End If
				
			Case "CANCELA" 
				' Returns to the licence tab and rebuilds every tab from the stored data, dropping
				' unsaved edits and the imported additional-licence list.
				SSTab1.Tab = 0
				Me.lblNroModulo.Caption = ""
				Me.lblModulo.Caption = ""
				Me.txChave.Text = ""
				Me.frEdicao.Enabled = False
				Me.frEdicao.Caption = "<>"
				Call sBuscaLicenca()
				Call sBuscaModulos()
				Call sMontaGridAdicionais()
				CRTBAR1.CR_SetBarra("00022")
		End Select

Label_0: 
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
TrataErro: 
		iRetorno = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		Resume Label_0
		Resume
		
	End Sub
	
	''' <summary>
	''' Database class and connection are given to oLicMgr and oEmpresa before any search, since the
	''' loaders and imports below depend on them.
	''' </summary>
	Private Sub Form_Load() Handles MyBase.Load
		Call setaHelpContextID(Me)
		
		Me.Icon = FMDI.Icon
		Me.Top = 30
		Me.Left = 30
		
		Me.CRTBAR1.CR_SetBarra("00022")
		
		Me.lblModulo.Caption = ""
		
        With oLicMgr
            .CR_BDClasse = HSIS.BDClasse
            .CR_BDConexao = HSIS.BDConexao
        End With

        With oEmpresa
            .CR_BDClasse = HSIS.BDClasse
            .CR_BDConexao = HSIS.BDConexao
        End With
		
		liAbaAtiva = CT_LICENCA
		Me.lblLUMsg.Caption = ""
		
		' Monta GRID de modulos opcionais
		With grModulo
			.Cols = 3
			.ColWidth(0) = 450
			.ColWidth(1) = 5340
			.ColWidth(2) = 1215
			
			.FixedAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.FixedAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.FixedAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.Row = 0
			.Col = 0
			.Text = "#"
			.Col = 1
			.Text = "Modulo"
			.Col = 2
			.Text = "Chave"
		End With
		
		' The additional grid is built before the loaders, and sBuscaLicenca runs before
		' sBuscaModulos so the hourglass it sets is reset at the end.
		Call sMontaGridAdicionais()
		Call sBuscaLicenca()
		Call sBuscaModulos()
		SSTab1.Tab = CT_LICENCA
	End Sub
	
	''' <summary>
	''' Clears grLicAdicionais and restores its four headed columns with 15 rows; row 0 holds the
	''' headers and data starts at row 1.
	''' </summary>
	Private Sub sMontaGridAdicionais()
		
		grLicAdicionais.Clear()
		
		With grLicAdicionais
			.Cols = 4
			.Rows = 15
			.ColWidth(0) = 450
			.ColWidth(1) = 4250
			.ColWidth(2) = 1200
			.ColWidth(3) = 1315
			
			.FixedAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.FixedAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.FixedAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.FixedAlignment(3) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.Row = 0
			.Col = 0
			.Text = "#"
			.Col = 1
			.Text = "Empresa"
			.Col = 2
			.Text = "Licença"
			.Col = 3
			.Text = "Status"
		End With
	End Sub
	
	''' <summary>
	''' While the Save button is active the user must confirm leaving; Cancel = 1 keeps the form
	''' open.
	''' </summary>
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		If Me.CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crBotaoSalva) Then
			If VB6Methods.MsgBox6("As informações não foram salvas. " & vbNewLine & "Deseja sair mesmo assim?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aviso") = MsgBoxResult.No Then
				Cancel = 1
				Exit Sub
			End If
		End If

		oEmpresa = Nothing
	End Sub
	
	''' <summary>
	''' Toggles the check mark on the clicked row, but only when the row has a company name in
	''' column 1.
	''' </summary>
	Private Sub grLicAdicionais_Click() Handles grLicAdicionais.Click
		With grLicAdicionais
			.Col = 1
			If .Text <> "" Then
				.Col = 0
				If .CellPicture Is picOk.Picture Then
					.CellPicture = VB6Methods.LoadPicture6(Nothing, Nothing, Nothing, Nothing, Nothing)
				Else
					.CellPicture = picOk.Picture
				End If
			End If
		End With
	End Sub
	
	''' <summary>
	''' Copies the clicked module's number, name and key into the edit frame and enables it; a click
	''' on a blank row cancels the edit instead.
	''' </summary>
	Private Sub grModulo_Click() Handles grModulo.Click
		' carrega dados para edicao
		With grModulo
			.Col = 0
			' Checar fim de array
			If .Text = "" Then
				CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crBotaoCancela)
				Exit Sub
			End If
			Me.lblNroModulo.Caption = .Text
			.Col = 1
			Me.lblModulo.Caption = .Text
			.Col = 2
			Me.txChave.Text = .Text
			.Col = 0
			' Extends the selection across all columns so the whole row is highlighted.
			.ColSel = .Cols - 1
			Me.CRTBAR1.CR_SetBarra("00021")
			Me.frEdicao.Enabled = True
			Me.frEdicao.Caption = "Edita Chave"
		End With
	End Sub
	
	''' <summary>
	''' Loads the stored keys into CR_vModulo and lists every optional module of 1 to 32 in
	''' grModulo, one per row from row 1.
	''' </summary>
	Private Sub sBuscaModulos()
		Dim oModulo As CRLicMgr80.CRChaveModulo
		Dim iModulo As Short
		Dim iCont As Short
		Dim iRetorno As Short
		Dim oModulos As Collection = New Collection
		
		On Error GoTo TrataErro
		With grModulo
			' Initial row count from the control height at 230 units per row, e.g. a height of
			' 4600 gives 20 rows.
			.Rows = CInt(.Height / 230)
		End With
		
		' Buscar Chaves destes Modulos
		With oLicMgr
			' Keys from the licence manager overwrite the Chave of the matching CR_vModulo entries
			' before the grid is filled.
			oModulos = .CR_Modulos()
			For	Each oModulo In oModulos
				With oModulo
					CR_vModulo(.CR_Modulo).Chave = .CR_ChaveAcesso
				End With
			Next 
		End With
		
		iCont = 1
		For iModulo = 1 To 32
			With grModulo
				If CR_vModulo(iModulo).Opcional = True Then
					.Row = iCont
					.Col = 0
					.Text = CStr(iModulo)
					.Col = 1
					.Text = CR_vModulo(iModulo).Nome
					.Col = 2
					.Text = CStr(CR_vModulo(iModulo).Chave)
					iCont = iCont + 1
					' Grows the grid so a blank row always follows the last module; with 5 rows,
					' writing row 4 makes iCont 5 and Rows becomes 6.
					If iCont > .Rows - 1 Then
						.Rows = iCont + 1
					End If
				End If
			End With
		Next iModulo
		
Label_0: 
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
TrataErro: 
		iRetorno = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Busca Modulos", 0)
		Resume Label_0
		Resume
	End Sub
	
	''' <summary>
	''' Fills the licence tab from the stored licence and flags it as invalid when its decoded
	''' contents are incomplete for its mode.
	''' </summary>
	Private Sub sBuscaLicenca()
		Dim oLicenca As CRLicMgr80.CRLicencaUso
		
		On Error GoTo TrataErro
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		' Set before any text box is filled so their Change handlers ignore these assignments;
		' Label_0 clears it on both normal and error exits.
		lfLoading = True
		
		With oLicMgr
			oLicenca = .CR_BuscaLicenca
			txCNPJ.Text = oLicenca.CR_CNPJ
			txRazaoSocial.Text = oLicenca.CR_RazaoSocial
			txNroLicenca.Text = VB.Left(oLicenca.CR_Licenca, 8)
			txSeg1.Text = Mid(oLicenca.CR_Licenca, 9, 5)
			txSeg2.Text = Mid(oLicenca.CR_Licenca, 14, 5)
			With oLicenca
				.CR_Decodifica(oLicenca.CR_Licenca)
				txNroWS.Text = CStr(.CR_NroUsuarios)
				txNroColabs.Text = CStr(.CR_NroColaboradores)
				txVigLU.Text = .CR_MesAnoVigencia
				' Invalid when the validity is empty, or mode 2 has no users, mode 3 no
				' collaborators, or mode 8 lacks either; e.g. mode 8 with 5 users and 0
				' collaborators shows the message.
				If .CR_MesAnoVigencia = "" Or (.CR_Modo = 2 And .CR_NroUsuarios = 0) Or (.CR_Modo = 3 And .CR_NroColaboradores = 0) Or (.CR_Modo = 8 And (.CR_NroUsuarios = 0 Or .CR_NroColaboradores = 0)) Then
					lblLUMsg.Caption = "Licença de Uso inválida!"
				End If
			End With
		End With
				
Label_0: 
		lfLoading = False
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
TrataErro: 
		oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Busca Licença", 0)
		Resume Label_0
		Resume
	End Sub
	
	''' <summary>
	''' Records the active tab for the Save dispatch and keeps grLicAdicionais layout suspended
	''' while its tab is not shown.
	''' </summary>
	Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
		liAbaAtiva = SSTab1.Tab
		With grLicAdicionais
			If SSTab1.Tab = CT_ADICIONAIS Then
				.ResumeLayout()
			Else
				.SuspendLayout()
			End If
		End With
	End Sub
	
	''' <summary>
	''' Each text box Change handler sets the toolbar to the "00011" state unless lfLoading is set.
	''' </summary>
	Private Sub txChave_Change() Handles txChave.Change
		If lfLoading Then
		Else
			CRTBAR1.CR_SetBarra("00011")
		End If
	End Sub
	
	Private Sub txCNPJ_Change() Handles txCNPJ.Change
		If lfLoading Then
		Else
			CRTBAR1.CR_SetBarra("00011")
		End If
	End Sub
	
	Private Sub txNroColabs_Change() Handles txNroColabs.Change
		If lfLoading Then
		Else
			CRTBAR1.CR_SetBarra("00011")
		End If
	End Sub
	
	Private Sub txNroLicenca_Change() Handles txNroLicenca.Change
		If lfLoading Then
		Else
			CRTBAR1.CR_SetBarra("00011")
		End If
	End Sub
	
	Private Sub txNroWS_Change() Handles txNroWS.Change
		If lfLoading Then
		Else
			CRTBAR1.CR_SetBarra("00011")
		End If
	End Sub
	
	''' <summary>
	''' cmdImportaArquivo_Click fills this box and others without setting lfLoading, so an import
	''' also switches the toolbar to the edited state.
	''' </summary>
	Private Sub txRazaoSocial_Change() Handles txRazaoSocial.Change
		If lfLoading Then
		Else
			CRTBAR1.CR_SetBarra("00011")
		End If
	End Sub
	
	Private Sub txSeg1_Change() Handles txSeg1.Change
		If lfLoading Then
		Else
			CRTBAR1.CR_SetBarra("00011")
		End If
	End Sub
	
	Private Sub txSeg2_Change() Handles txSeg2.Change
		If lfLoading Then
		Else
			CRTBAR1.CR_SetBarra("00011")
		End If
	End Sub
	
	''' <summary>
	''' Same edit tracking for the validity field, which is also compared with the decoded licence
	''' on save.
	''' </summary>
	Private Sub txVigLU_Change() Handles txVigLU.Change
		If lfLoading Then
		Else
			CRTBAR1.CR_SetBarra("00011")
		End If
	End Sub
		
End Class
