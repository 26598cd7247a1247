' Runs a modal dialog for maintaining a list of database connection records, held as CRRegConexao
' objects in a Collection. CRRegConexaoMgr loads the records into the Collection and writes them
' back. Toolbar clicks drive a small edit cycle: select a record, add or edit it in the edit
' frame, then save or cancel. The list box shows one line per record, in the same order as the
' Collection. Deleting a record only marks it inactive. On close, the form requires exactly one
' default record and, after the user confirms, rewrites the whole list.
Option Strict Off
Option Explicit On

Imports CRCFGMGR80

Friend Class f77Conexao
	Inherits VBLibrary.VB6Form
	
	' Controle de Acesso a Objetos
	Dim oRegMgr As New CRRegConexaoMgr
	''' <summary>
	''' Records in the order the manager returned them; list box position N (0-based) is item N+1
	''' here.
	''' </summary>
	Dim oRegs As New Collection
	''' <summary>
	''' Record being edited or deleted; set by a list click, replaced on insert, and cleared after
	''' every save or delete.
	''' </summary>
	Dim oReg As CRRegConexao
	''' <summary>
	''' Filled at indexes 0 to 4 in the same order as cbTipoBD, so a record's TipoBD gives both its
	''' combo position and its display name.
	''' </summary>
	Dim vBDNomes(5) As String ' armazena as descrições dos tipos de bd
	
	' Controle da Edição
	Dim liModoEdicao As Short
	''' <summary>
	''' While True, field change and click handlers leave the toolbar alone, so filling fields from
	''' code does not look like a user edit.
	''' </summary>
	Dim lfLoading As Boolean
	''' <summary>
	''' Set by any save or delete; only then does closing offer to rewrite the file.
	''' </summary>
	Dim lfAlterou As Boolean
	''' <summary>
	''' True means the DSN combo must be reloaded from the registry the next time it gets focus.
	''' </summary>
	Dim lfDSNAlterado As Boolean
	Dim liArqNovo As Short
	''' <summary>
	''' 1-based Collection position of the last clicked list entry; SALVA uses it to let an edited
	''' record keep its own name.
	''' </summary>
	Dim liPtr As Short
	
    '08/Fev/05 - Diretório da Aplicação / Sistema Gerencial
    Dim mSisPath As String = "" ' armazena o diretório de
    ' instalação do Sistema Gerencial

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
        AddHandler CRTBAR1.Clicado, AddressOf CRTBAR1_Clicado
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        optMetodo = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optMetodo_000, optMetodo_001})
        Me.ObjectIsInitializing = False
    End Sub

    Public WriteOnly Property DirSistema() As String
        Set(ByVal value As String)
            ' A blank value falls back to the application folder plus a backslash; sMontaLista
            ' appends "Bin" directly, so a non-blank value needs its own trailing separator.
            If Trim(value) = "" Then
                mSisPath = VisualBasic6_Support.App6.Path & "\"
            Else
                mSisPath = value
            End If
        End Set
    End Property

    Public Sub Exibe()

        CRTBAR1.CR_ModeloNovo = True
        CRTBAR1.CR_PermiteSelecao = False
        CRTBAR1.CR_SetBarra("222220")
        lfLoading = True
        CRTBAR1.CR_SetBarra("122220")
        sMontaLista()
        sExibeLista()
        ' Modal show: lfLoading is only reset after the dialog has closed.
        Me.Show(1, Nothing)
        lfLoading = False

    End Sub
	
	
	Private Sub sExibeLista()
		
        On Error GoTo L1

        Dim pReg As CRRegConexao
        Dim vPAltDef As String = ""
        Dim vPDefault As String = ""
        Dim vPInd As Short
        Dim vPTitulo As String = ""

        List1.Clear()
        frEdicao.Enabled = False

        ' Every record gets a line, including inactive ones, so list positions stay aligned with
        ' the Collection.
        For vPInd = 1 To CShort(oRegs.Count)

            pReg = New CRRegConexao()
            pReg = oRegs.Item(vPInd)

            If pReg.DSNDefault = 0 Then
                vPDefault = "  "
            Else
                vPDefault = "*"
            End If

            If pReg.Metodo = 0 Then
                vPAltDef = "(ODBC)"
            Else
                vPAltDef = "(OLEDB)"
            End If

            If pReg.Ativo Then
                ' Example: an active default OLEDB record of type 2 named MinhaBase shows as
                ' "*(OLEDB)[MS SQL Server]-MinhaBase".
                vPTitulo = vPDefault & vPAltDef & "[" & vBDNomes(pReg.TipoBD) & "]-" & pReg.FonteDados
            Else
                ' Removed records keep their slot as a placeholder line and cannot be edited
                ' (EDITA checks Ativo).
                vPTitulo = "<Removido>"
            End If

            List1.AddItem(vPTitulo)
            List1.set_ItemData(List1.NewIndex, List1.ListIndex)

Prox_Ind: Next

Sai_ExibeLista:

        pReg = Nothing
        Exit Sub

L1:
        CR_s77ExibeMsg(Err, "ExibeLista")
        Resume Sai_ExibeLista
        Resume

    End Sub
	
	Private Sub cbTipoBD_Click() Handles cbTipoBD.Click

        chkDSNCnxSegura.Enabled = False
        chkDSNCnxSegura.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
        txUsrID.Enabled = True
        txUsrPWD.Enabled = True
        lblUsrID.Enabled = True
        lblUsrPwd.Enabled = True

        ' Only SQL Server (2) and SAP HANA (4) offer the trusted-connection option; Oracle and
        ' postgreSQL leave it disabled and unchecked.
        If cbTipoBD.ListIndex = 2 Or cbTipoBD.ListIndex = 4 Then
            chkDSNCnxSegura.Enabled = True
        ElseIf cbTipoBD.ListIndex = 0 Then ' MS-ACCESS
            lblUsrID.Enabled = False
            lblUsrPwd.Enabled = False
            txUsrID.Enabled = False
            txUsrPWD.Enabled = False
            txUsrID.Text = ""
            txUsrPWD.Text = ""
        End If

        sAjustaFrame()

        If Not lfLoading Then CRTBAR1.CR_SetBarra("22111")

    End Sub
	
	Private Sub sSetDSN(ByVal pDSN As String)
		
		Dim vPInd As Short
		
		' Starts at 1 to skip the "Selecione um DSN" placeholder at index 0; the match ignores
		' case, and no match leaves the selection as it was.
		For vPInd = 1 To cbDSN.ListCount - 1
			If UCase(cbDSN.List(vPInd)) = UCase(pDSN) Then
				cbDSN.ListIndex = vPInd
                Exit Sub
            End If
        Next vPInd
	End Sub
	
	Private Sub sAjustaFrame()
		
		Dim vPId As Short
		
		vPId = cbTipoBD.ListIndex
		frACCEdita.Visible = False
		frSQLEdita.Visible = False
		frORAEdita.Visible = False
		
		' ODBC method: no OLEDB detail frame is shown; the data source name follows the chosen
		' DSN.
		If optMetodo(0).Value Then
			cbDSN.Enabled = True
			cmdODBCMgr.Enabled = True
			txNomeFonte.Text = cbDSN.Text
			Exit Sub
		End If
		
		cbDSN.Enabled = False
		cmdODBCMgr.Enabled = False
		
		If vPId = 0 Then
			frACCEdita.Visible = True
			frSQLEdita.Visible = False
			frORAEdita.Visible = False
			Exit Sub
		ElseIf vPId = 1 Then
			frACCEdita.Visible = False
			frSQLEdita.Visible = False
			frORAEdita.Visible = True
			Exit Sub
		Else
			
			frSQLEdita.Caption = "SQL Server(R)"
			If vPId = 4 Then
				frSQLEdita.Caption = "SAP HANA"
			ElseIf vPId = 3 Then
				frSQLEdita.Caption = "PostgreSQL"
			End If
			
			frACCEdita.Visible = False
			frSQLEdita.Visible = True
			frORAEdita.Visible = False
			
		End If
		
	End Sub
	
	Private Sub chkDefault_Click() Handles chkDefault.Click

        If Not lfLoading Then CRTBAR1.CR_SetBarra("22111")

    End Sub
	
	Private Sub chkPersisteSI_Click() Handles chkPersisteSI.Click

        If Not lfLoading Then CRTBAR1.CR_SetBarra("22111")

    End Sub
	
	Private Sub chkSetOLEDBNET_Click() Handles chkSetOLEDBNET.Click

        If Not lfLoading Then CRTBAR1.CR_SetBarra("22111")

    End Sub
	
	Private Sub chkUseSPAppRole_Click() Handles chkUseSPAppRole.Click

        If Not lfLoading Then CRTBAR1.CR_SetBarra("22111")

    End Sub
	
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button)

        Dim pReg As CRRegConexao
        Dim vPInd As Short

        On Error GoTo L1

        Select Case Button.Key

            Case "SAI"

                ' Form_QueryUnload checks the default record and writes the file.
                VBLibrary.VB6Methods.Unload6(Me)
                ' Leaves at once because the form is unloading.
                Exit Sub

            Case "INCLUI"

                sLimpaTela()
                liModoEdicao = 1
                sHabilitaEdicao("Inclusão")
                CRTBAR1.CR_SetBarra("22211")

            Case "EDITA"

                ' Edit requires a selected record that has not been removed.
                If oReg Is Nothing Then Exit Sub
                If Not oReg.Ativo Then Exit Sub
                sLimpaTela()
                liModoEdicao = 2
                sMostraDados()
                sHabilitaEdicao("Edição")

            Case "EXCLUI"

                If oReg Is Nothing Then Exit Sub
                If CR77Lib.oErr.CR_Msg(12, 292, "Exclusão") <> MsgBoxResult.Yes Then Exit Sub
                ' The record stays in the list as "<Removido>" and is written inactive.
                oReg.Ativo = False
                oReg.DSNDefault = 0
                lfAlterou = True
                oReg = Nothing
                sLimpaTela()
                sExibeLista()
                CRTBAR1.CR_SetBarra("122220")

            Case "SALVA"

                If liModoEdicao = 0 Then Exit Sub
                ' Both a database type and a data source name are required.
                If cbTipoBD.ListIndex < 0 Or Trim(txNomeFonte.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                    Exit Sub
                End If
                If Not fChecaSenha(txUsrPWD.Text) Then
                    txUsrPWD.SetFocus()
                    Exit Sub
                End If
                ' A data source appears once in the list.
                vPInd = fPesqReg(Trim(txNomeFonte.Text))
                ' fPesqReg returns the 1-based position of an exactly matching name, or -1.
                ' Removed records still count, since they remain in oRegs. Example: editing record
                ' 3 without renaming it finds position 3 = liPtr and passes; a new record whose
                ' name is already at position 2 is rejected.
                If vPInd > 0 And (liModoEdicao = 1 Or vPInd <> liPtr) Then
                    CR77Lib.oErr.CR_Msg(15, 16, "Crítica")
                    txNomeFonte.SetFocus()
                    Exit Sub
                End If

                If liModoEdicao = 1 Then
                    oReg = New CRRegConexao()
                    ' The new record is appended, so it shows as the last list line.
                    oRegs.Add(oReg)
                End If
                With oReg
                    .TipoBD = cbTipoBD.ListIndex
                    ' IIf returns Object; Option Strict Off lets it convert to the Metodo value, 1
                    ' for OLEDB and 0 for ODBC.
                    .Metodo = IIf(optMetodo(1).Value, 1, 0)
                    .FonteDados = Trim(txNomeFonte.Text)
                    .UserID = txUsrID.Text
                    .UserPWD = txUsrPWD.Text
                    .Trusted = (chkDSNCnxSegura.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked)
                    .DSNDefault = chkDefault.Value
                    ' Every detail field is stored whatever the method and type, including fields
                    ' from frames that were hidden.
                    .PathBD = txACCPath.Text
                    .OleDBNET = chkSetOLEDBNET.Value
                    .Servidor = txServer.Text
                    .PersistSecInfo = chkPersisteSI.Value
                    .UseSPAppRole = chkUseSPAppRole.Value
                End With

                ' Only one record is the default: marking this one unmarks the others.
                If oReg.DSNDefault = 1 Then
                    For vPInd = 1 To CShort(oRegs.Count)
                        pReg = oRegs.Item(CInt(vPInd))
                        If Not pReg Is oReg Then pReg.DSNDefault = 0
                    Next vPInd
                End If

                lfAlterou = True
                ' Clearing the current record means another edit or delete needs a fresh list
                ' click.
                oReg = Nothing
                sLimpaTela()
                sExibeLista()
                CRTBAR1.CR_SetBarra("122220")

            Case "CANCELA"

                ' Discards the fields without touching the Collection.
                sLimpaTela()
                CRTBAR1.CR_SetBarra("122220")

        End Select

Sai_Clicado:

        Exit Sub

L1:
        CR_s77ExibeMsg(Err, "Operação")
        Resume Sai_Clicado

    End Sub

    ''' <summary>Opens the record fields for typing; the ODBC list is read when it gets the focus.</summary>
    Private Sub sHabilitaEdicao(ByVal pTitulo As String)

        frEdicao.Caption = pTitulo
        frEdicao.Enabled = True
        cbTipoBD.Enabled = True
        lblTipoBD.Enabled = True
        optMetodo(0).Enabled = True
        optMetodo(1).Enabled = True
        lfDSNAlterado = True

    End Sub

	Private Sub Form_Load() Handles MyBase.Load
		
        CR77Lib.setaHelpContextID(Me)
        ' Centers the form on the screen.
        Me.Top = (VisualBasic6_Support.Screen6.Height - Me.Height) / 2
        Me.Left = (VisualBasic6_Support.Screen6.Width - Me.Width) / 2
        lfAlterou = False
        lfLoading = True

        ' The order of these items defines the TipoBD codes stored in each record.
        cbTipoBD.AddItem("MS Access")
        cbTipoBD.AddItem("Oracle")
        cbTipoBD.AddItem("MS SQL Server")
        cbTipoBD.AddItem("postgreSQL")
        cbTipoBD.AddItem("SAP HANA")

        vBDNomes(0) = "MS Access"
        vBDNomes(1) = "Oracle"
        vBDNomes(2) = "MS SQL Server"
        vBDNomes(3) = "postgreSQL"
        vBDNomes(4) = "SAP HANA"

        lfLoading = False

    End Sub
	
	Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
		
        On Error GoTo L1

        ' An empty list may be closed with no default; otherwise exactly one record must be marked
        ' default.
        If List1.ListCount > 0 Then
            If fChecaDefault() <> 1 Then
                VBLibrary.VB6Methods.MsgBox6("Deve haver uma (e apenas uma) conexão assinalada como default!", MsgBoxStyle.Exclamation, "Crítica")
                Cancel = True
                Exit Sub
            End If
        End If

        If lfAlterou Then
            If VBLibrary.VB6Methods.MsgBox6("O Arquivo de Segurança será regerado! Continua?", MsgBoxStyle.YesNo, "Confirmação") = MsgBoxResult.Yes Then ' A LISTA SERA GRAVADA INTEGRALMENTE
                ' A failed write keeps the form open; declining the prompt closes it and discards
                ' the changes.
                Cancel = Not oRegMgr.GravaRegistros(oRegs)
            End If
        End If

Sai_Unload:

        Exit Sub

L1:
        CR_s77ExibeMsg(Err, "Unload")
        Resume Sai_Unload

    End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
	End Sub
	
	Private Sub List1_Click() Handles List1.Click

        If List1.ListCount = 0 Then Exit Sub ' Lista vazia
        ' Converts the 0-based list index into the 1-based Collection position; no selection (-1)
        ' gives 0 and is ignored.
        liPtr = List1.ListIndex + 1
        If liPtr <= 0 Then Exit Sub
        oReg = oRegs.Item(liPtr)
        CRTBAR1.CR_SetBarra("21121")

    End Sub
	
	Private Sub List1_DblClick() Handles List1.DblClick

        If List1.ListCount = 0 Then Exit Sub ' Lista vazia
        liPtr = List1.ListIndex + 1
        If liPtr <= 0 Then Exit Sub
        oReg = oRegs.Item(liPtr)
        ' Asks the toolbar to click its edit button for the record just selected.
        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBotaoEdita)

    End Sub

    Private Sub optMetodo_Click(ByRef Index As Short)
        ' Switching between ODBC and OLEDB re-lays out the detail frames.
        sAjustaFrame()
    End Sub

    Private Sub txACCPath_Change() Handles txACCPath.Change
		
        If Not lfLoading Then CRTBAR1.CR_SetBarra("22111")

    End Sub
	
	Private Sub txNomeFonte_Change() Handles txNomeFonte.Change

        If Not lfLoading Then CRTBAR1.CR_SetBarra("22111")

    End Sub
	
	Private Sub txUsrID_Change() Handles txUsrID.Change

        If Not lfLoading Then CRTBAR1.CR_SetBarra("22111")

    End Sub
	
	Private Sub txUsrPWD_Change() Handles txUsrPWD.Change

        If Not lfLoading Then CRTBAR1.CR_SetBarra("22111")

    End Sub
	
	Private Sub txISProtocolo_Change() Handles txISProtocolo.Change

        If Not lfLoading Then CRTBAR1.CR_SetBarra("22111")

    End Sub
	
	Private Sub sMontaLista()
		
        On Error GoTo L1
        '12/Abr/05 - Uso do Obj CRCFGMG80
        oRegMgr.DirSistema = mSisPath & "Bin"
        ' Replaces the whole Collection with what the manager reads from the Bin folder under
        ' mSisPath.
        oRegs = oRegMgr.BuscaRegistros(False)


Sai_MontaLista:

        Exit Sub

L1:
        CR_s77ExibeMsg(Err, "MontaLista")
        Resume Sai_MontaLista

    End Sub
	
	Private Function fChecaSenha(ByVal pSenha As String) As Boolean
		
		' With errors ignored, any failure before the end leaves the default False result.
		On Error Resume Next
		
		Dim vPCarac As String = ""
		Dim vPInd As Short
		Dim vPPos As Short
		Dim vPTam As Short
		Dim vPValid As String = ""
		Dim vPVerif As String = ""
		
		' Characters a password may contain; the comparison is case-sensitive, so "a" and "A" are
		' different characters.
		vPValid = "0123456789abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ!@#$%&*\/:;.=+-^~|"
		vPTam = VBLibrary.VB6Methods.Len6(pSenha)
        Dim fAchou As Boolean
        ' An empty password skips the loop and is accepted.
        For vPInd = 1 To vPTam

Prox_Ind: vPCarac = Mid(pSenha, vPInd, 1)
            fAchou = False

            For vPPos = 1 To VBLibrary.VB6Methods.Len6(vPValid)
                If Mid(vPValid, vPPos, 1) = vPCarac Then
                    fAchou = True
                End If
Prox_Lin:      Next vPPos
            ' A character outside the allowed set fails the check.
            If Not fAchou Then
                VBLibrary.VB6Methods.MsgBox6("Caracter inválido na senha!", MsgBoxStyle.Critical, "Crítica")
                Exit Function
            End If

            fAchou = False

            ' vPVerif collects the characters accepted so far; a repeat fails, so "abca" is
            ' rejected at its fourth character.
            For vPPos = 1 To VBLibrary.VB6Methods.Len6(vPVerif)
                If Mid(vPVerif, vPPos, 1) = vPCarac Then
                    VBLibrary.VB6Methods.MsgBox6("Caracter duplicado na senha!", MsgBoxStyle.Critical, "Crítica")
                    Exit Function
                End If
            Next vPPos
            If fAchou = False Then
                vPVerif = vPVerif & vPCarac
            End If
        Next vPInd

        fChecaSenha = True

    End Function
	
	Private Sub chkDSNCnxSegura_Click() Handles chkDSNCnxSegura.Click
		
        If Not lfLoading Then CRTBAR1.CR_SetBarra("22111")

    End Sub
	
	Private Sub cbDSN_Click() Handles cbDSN.Click

        ' Picking a DSN makes its name the record's data source name.
        txNomeFonte.Text = cbDSN.Text
        If Not lfLoading Then CRTBAR1.CR_SetBarra("22111")

    End Sub
	
	Private Sub cbDSN_GotFocus() Handles cbDSN.GotFocus
		
		' A reload happens only when editing starts (sHabilitaEdicao) or after the ODBC administrator
		' has been launched, so each focus does not re-read the registry.
		If lfDSNAlterado = True Then
			sLoadDSNs()
		End If
	End Sub

	' -------------------------------------------------------------------------------------------
	' function: sLoadDNSs                                 Date: 10/Jan/00
	' Descr...: Carrega Fonte de Dados
	' -------------------------------------------------------------------------------------------
	Private Sub sLoadDSNs()

        Dim vPPtr As Short

        On Error GoTo L1

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        cbDSN.Clear()
        cbDSN.AddItem("Selecione um DSN")

        ' seta para HKEY_LOCAL_MACHINE
        Dim reg As Microsoft.Win32.RegistryKey
        ' The 32-bit registry view is tried first, then the native ODBC.INI key; each subkey name
        ' becomes an entry in the combo.
        reg = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\\WOW6432Node\\ODBC\\ODBC.INI", False)

        If IsNothing(reg) Then
            reg = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\\ODBC\\ODBC.INI", False)
        End If

        ' Lista todas as sub chaves filhas
        Dim subKeys() As String = reg.GetSubKeyNames()

        For Each KeyName As String In subKeys
            cbDSN.AddItem(KeyName)
        Next

        cbDSN.Enabled = True
        ' Reset only after a successful read, so a failed load retries on the next focus.
        lfDSNAlterado = False

Sai_LoadDSNs:

        If Not reg Is Nothing Then reg.Close()
        If vPPtr > 0 Then
            cbDSN.ListIndex = vPPtr
        Else
            cbDSN.ListIndex = 0
        End If
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

L1:

        ' Error 5 is reported as missing permission to read the data sources.
        If Err.Number = 5 Then ' Acesso Negado
            System.Windows.Forms.MessageBox.Show("Leitura das Fontes de Dados não permitida! Efetue novamente o login como administrador e tente novamente!", "Carga das Fontes de Dados", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Stop)
            Resume Sai_LoadDSNs
        End If
        CR_s77ExibeMsg(Err, "Carga das Fontes de Dados")
        Resume Sai_LoadDSNs

    End Sub
	
	Private Sub cmdODBCMgr_Click() Handles cmdODBCMgr.Click
		
        Dim ProcEdit As System.Diagnostics.Process
        Dim ProcInfo As System.Diagnostics.ProcessStartInfo

        On Error GoTo L1
        ProcInfo = New System.Diagnostics.ProcessStartInfo()

        ProcInfo.UseShellExecute = True
        ProcInfo.WorkingDirectory = ""
        ProcInfo.FileName = "ODBCAd32.exe"

        ProcEdit = New System.Diagnostics.Process()

        ProcEdit.StartInfo = ProcInfo
        ' The ODBC administrator runs separately and is not waited for; Dispose only releases the
        ' handle, not the process.
        ProcEdit.Start()
        ProcEdit.Dispose()

        ' Ativa a carga de DSNs
        lfDSNAlterado = True
        Exit Sub
L1:
        CR_s77ExibeMsg(Err, "Gerenciador ODBC")
    End Sub
	
	Private Sub sLimpaTela()
		
		liModoEdicao = 0
		' Resetting controls fires their change and click handlers; lfLoading keeps those from
		' touching the toolbar.
		lfLoading = True
		frEdicao.Enabled = False
		frEdicao.Caption = "<>"
		cbTipoBD.ListIndex = -1
		cbTipoBD.Enabled = False
		lblTipoBD.Enabled = False
		optMetodo(0).Enabled = False
        optMetodo(0).Value = True
        optMetodo(1).Enabled = False
        txNomeFonte.Text = ""
		txUsrPWD.Text = ""
		txUsrID.Text = ""
		chkDSNCnxSegura.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
		chkDSNCnxSegura.Enabled = False
		chkDefault.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
		' Set after the method option is reset, so anything the option change enabled is turned
		' off again.
		cbDSN.Enabled = False
		cmdODBCMgr.Enabled = False
		frACCEdita.Visible = False
		frSQLEdita.Visible = False
		frORAEdita.Visible = False
		txACCPath.Text = ""
		txServer.Text = ""
		txISProtocolo.Text = ""
		chkPersisteSI.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
		chkUseSPAppRole.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
		chkSetOLEDBNET.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
		lfLoading = False
	End Sub
	
	Private Sub sMostraDados()
		
		' VERSAO 2.0
		lfLoading = True
		' Selecting the type runs the type's enable rules, which clear the trusted box; the stored
		' Trusted value is applied afterwards so it is not lost.
		cbTipoBD.ListIndex = oReg.TipoBD
        If (oReg.Metodo = 0) Then
            optMetodo(0).Value = True
        Else
            optMetodo(1).Value = True

        End If
		
		txNomeFonte.Text = oReg.FonteDados
		txUsrID.Text = oReg.UserID
		txUsrPWD.Text = oReg.UserPWD
		chkDSNCnxSegura.Value = If(oReg.Trusted, VBLibrary.VBRUN.CheckBoxConstants.vbChecked, VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked)
		chkDefault.Value = oReg.DSNDefault
		cbDSN.Enabled = False
		cmdODBCMgr.Enabled = False
		
		' Detail fields are loaded only for OLEDB, and only those belonging to the frame this type
		' shows.
		If oReg.Metodo = 1 Then
			If oReg.TipoBD = 0 Then ' MS-ACCESS
				txACCPath.Text = oReg.PathBD
			ElseIf oReg.TipoBD = 1 Then 
				chkSetOLEDBNET.Value = oReg.OleDBNET
			Else
				txServer.Text = oReg.Servidor
				chkPersisteSI.Value = oReg.PersistSecInfo
				chkUseSPAppRole.Value = oReg.UseSPAppRole
				txISProtocolo.Text = ""
			End If
		End If
		lfLoading = False

    End Sub

    Private Function fPesqReg(ByVal pTitulo As String) As Short

        Dim pReg As CRRegConexao
        Dim vPInd As Short
        Dim vPRegPtr As Short

        pReg = New CRRegConexao()

        vPRegPtr = -1

        For vPInd = 1 To CShort(oRegs.Count)

            pReg = oRegs.Item(vPInd)

            ' Exact, case-sensitive comparison with names already trimmed when saved.
            If pReg.FonteDados = pTitulo Then
                vPRegPtr = vPInd
                Exit For
            End If

        Next vPInd

        fPesqReg = vPRegPtr

    End Function

    ''' <summary>
    ''' Counts records whose default flag is 1; the close check requires exactly 1.
    ''' </summary>
    Private Function fChecaDefault() As Short

        Dim pReg As CRRegConexao
        Dim vPCont As Short
        Dim vPInd As Short

        pReg = New CRRegConexao()
        vPCont = 0

        For vPInd = 1 To CShort(oRegs.Count)

            pReg = oRegs.Item(vPInd)

            If pReg.DSNDefault = 1 Then
                vPCont = vPCont + 1
            End If

        Next vPInd

        fChecaDefault = vPCont

    End Function

    Private Sub txServer_Change() Handles txServer.Change
		
        If Not lfLoading Then CRTBAR1.CR_SetBarra("22111")

    End Sub
	
	Private Sub txServer_LostFocus() Handles txServer.LostFocus
		
		' The server name is always stored in upper case.
		txServer.Text = UCase(txServer.Text)
		If Not lfLoading Then CRTBAR1.CR_SetBarra("22111")
	End Sub

End Class
