' Edits and saves the system configuration for the current HSIS.VERSAO. Form_Load reads connection
' and application settings through the configuration manager, and a DsnInformado flag from the
' registry, into the controls. The SALVA toolbar action writes them back through fAtualiza. The
' lfLoading flag stays True while controls are filled, so the Change and Click handlers call
' CR_SetBarra("0001") only for user edits. A nonblank mSenhaSecundariaTIHumNuvem puts the second
' tab and the connections report behind the f77VerifAcessoTI dialog.
Option Strict Off
Option Explicit On
Friend Class f77Configura
	Inherits VBLibrary.VB6Form
	''' <summary>
	''' True only while Form_Load fills the controls. It is reset at INICIO, which both the normal
	''' and the error path reach.
	''' </summary>
	Private lfLoading As Boolean
	''' <summary>
	''' Loads and saves both settings objects, always keyed by CR77LibLogin.HSIS.VERSAO.
	''' </summary>
	Private oCfgMgr As New CRCfgMgr80.CRGerenciadorConfiguracao
	''' <summary>
	''' Replaced in Form_Load by the object the manager loads, then filled from the controls and
	''' saved in fAtualiza.
	''' </summary>
	Private oCfgCnx As New CRCfgMgr80.CRCfgConexao
	Private oCfgApp As New CRCfgMgr80.CRCfgAplicativo
	''' <summary>
	''' Same pattern as the other Change and Click handlers below: programmatic updates during load
	''' are ignored, and user edits switch the toolbar to bar "0001".
	''' </summary>
	Private Sub chkConfirmaEncerraMod_Click() Handles chkConfirmaEncerraMod.Click
        If Not lfLoading Then
			CRTBAR1.CR_SetBarra("0001")
		End If
	End Sub
	Private Sub chkDsnInformado_Click() Handles chkDsnInformado.Click
        If Not lfLoading Then
			CRTBAR1.CR_SetBarra("0001")
		End If
	End Sub
	Private Sub chkMostraTituloToolbar_Click() Handles chkMostraTituloToolbar.Click
        If Not lfLoading Then
			CRTBAR1.CR_SetBarra("0001")
		End If
	End Sub
	Private Sub cmdRelConexoes_Click() Handles cmdRelConexoes.Click
        On Error Resume Next
        ' When user control is on (G_UsuarioControle = 1), the report needs supervisor privilege
        ' on ConfigSist; without it the CR_TB_RELAT button is deactivated and nothing opens.
        If G_GEN.G_UsuarioControle = 1 Then
            If Not CR77Lib.CR_f76ChecaUsrPriv(G_GEN.P_Priv.ConfigSist, CRSegMgr80.crEnumPrivilegios.CRPrivSupervisor, 0) Then
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TB_RELAT, CRToolBar80.crEnumTBBotaoStatus.CR_TB_INATIVO)
                Exit Sub
            End If
        End If
        If (txDirSistema.Text = "") Then
            VBLibrary.VB6Methods.MsgBox6("Configure antes o Diretório do Sistema!", MsgBoxStyle.Critical, "Crítica")
            Exit Sub
        End If
        ' A configured secondary password makes f77VerifAcessoTI grant access first;
        ' MDIGen.AcessoLiberado carries its result.
        If mSenhaSecundariaTIHumNuvem.Trim() <> "" Then
            f77VerifAcessoTI.ShowDialog()
            If Not MDIGen.AcessoLiberado Then
                Exit Sub
            End If
        End If
        ' f77Conexao receives the system directory before Exibe, so it works against the path
        ' currently typed, even if unsaved.
        VBLibrary.VB6Methods.Load6(f77Conexao)
        With f77Conexao
            .DirSistema = txDirSistema.Text
            .Exibe()
        End With
    End Sub

	''' <summary>
	''' Validates and persists every setting; returns True only when the save sequence runs to the
	''' end, and False when the system directory is blank.
	''' </summary>
	Private Function fAtualiza() As Boolean
		On Error Resume Next
		fAtualiza = False
        Dim oReg As Microsoft.Win32.RegistryKey

        SSTab1.Tab = 1
		If Trim(txDirSistema.Text) = "" Then
			CR77Lib.oErr.CR_Msg(17, 16, "Crítica: Diretório da Aplicação")
			txDirSistema.SetFocus()
			Exit Function
		End If
		' A blank temp directory defaults to the system one, e.g. "C:\Sis\" for both.
		If Trim(txDirTemp.Text) = "" Then
			txDirTemp.Text = txDirSistema.Text
		End If
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		With oCfgCnx
			.CR_DefaultUserID = txUsuario.Text
			.CR_DSNRelatorios = txDSNRelats.Text
		End With
		' Connection settings are saved before application settings, each under the same version
		' key.
		oCfgMgr.CR_SalvaCfgConexao(CR77LibLogin.HSIS.VERSAO, oCfgCnx)
		With oCfgApp
			.CR_DirSistema = txDirSistema.Text
			.CR_DirTemp = txDirTemp.Text
			.CR_ConfEncerraModulo = chkConfirmaEncerraMod.Value
			.CR_TipoPessoaDefault = txTpPesDefault.Text
			.CR_MostraTituloToolbar = chkMostraTituloToolbar.Value
		End With
		oCfgMgr.CR_SalvaCfgAplicativo(CR77LibLogin.HSIS.VERSAO, oCfgApp)
        ' The application key under HKEY_LOCAL_MACHINE\SOFTWARE is opened writable; if it does not
        ' exist, DsnInformado is simply not written.
        oReg = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Mitadex\" & CR77LibLogin.HSIS.VERSAO & "\Aplicativo", True)
        If Not IsNothing(oReg) Then
            ' Stored as 1 when checked and 0 otherwise, matching the "1" test in Form_Load.
            oReg.SetValue("DsnInformado", IIf(chkDsnInformado.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked, 1, 0))

        End If
  
		fAtualiza = True
INICIO: 
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		'UPGRADE_NOTE: Object oReg may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		Exit Function
Err_Trap: 
        CR77Lib.CR_sExibeMsg(Err.Number, "Atualização")
        Resume INICIO
    End Function
    Private Sub cmdProcuraSis_Click() Handles cmdProcuraSis.Click
        On Error Resume Next
        With DirList1
            ' Both browse buttons start the directory picker at HSIS.DiretorioTemp.
            .CR_Diretorio = CR77LibLogin.HSIS.DiretorioTemp
            .Show()
            txDirSistema.Text = .CR_Diretorio
            ' A trailing backslash is ensured, so "C:\Sis" becomes "C:\Sis\".
            If Strings.Right(txDirSistema.Text, 1) <> "\" Then
                txDirSistema.AppendText("\")
            End If
        End With
        ' Restores the current drive to HSIS.Drive after browsing.
        ChDrive(CR77LibLogin.HSIS.Drive)
    End Sub
    Private Sub cmdProcuraTmp_Click() Handles cmdProcuraTmp.Click
        On Error Resume Next
        With DirList1
            .CR_Diretorio = CR77LibLogin.HSIS.DiretorioTemp
            .Show()
            txDirTemp.Text = .CR_Diretorio
            If Strings.Right(txDirTemp.Text, 1) <> "\" Then
                txDirTemp.AppendText("\")
            End If
        End With
        ChDrive(CR77LibLogin.HSIS.Drive)
    End Sub
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Err_Trap
        Select Case button.Key
            Case "SAI"
                ' Unloading runs Form_QueryUnload, which may offer to save first.
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "SALVA"
                ' The same supervisor check as the report button guards saving when user control
                ' is on.
                If G_GEN.G_UsuarioControle = 1 Then
                    If Not CR77Lib.CR_f76ChecaUsrPriv(G_GEN.P_Priv.ConfigSist, CRSegMgr80.crEnumPrivilegios.CRPrivSupervisor, 0) Then
                        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TB_RELAT, CRToolBar80.crEnumTBBotaoStatus.CR_TB_INATIVO)
                        Exit Sub
                    End If
                End If
                ' Only a successful save deactivates CR_TB_RELAT, the state Form_QueryUnload
                ' checks before prompting.
                If fAtualiza() Then
                    CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TB_RELAT, CRToolBar80.crEnumTBBotaoStatus.CR_TB_INATIVO)
                End If
                ' The audit entry is recorded after the save attempt, whatever fAtualiza returned.
                CR77Lib.oAudit.CR_aNroModulo = CR77LibLogin.HSIS.NroModulo
                CR77Lib.oAudit.CR_Registra("Configuração Sistema/Edição")
        End Select
INICIO:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Err_Trap:
        CR77Lib.CR_sExibeMsg(Err.Number, "Operação")
        Resume INICIO
    End Sub
    Private Sub Form_Load() Handles MyBase.Load
        Dim sRegtTest As String
        Dim oReg As Microsoft.Win32.RegistryKey
        CR77Lib.setaHelpContextID(Me)
        'UPGRADE_WARNING: Couldn't resolve default property of object Me. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        'UPGRADE_WARNING: Couldn't resolve default property of object CR77Lib.setaHelpContextID(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        On Error GoTo Err_Trap
        sRegtTest = ""
        Me.Top = 30
        Me.Left = 30
        CRTBAR1.CR_SetBarra("0001")
		' Without user control, both tabs are enabled unless login succeeded for a non-SysAdmin
		' user. With user control, only SysAdmin enables them here.
		If (G_GEN.G_UsuarioControle = 0) Then
            If G_GEN.G_fLoginOK = False Then
                'Login Normal
                SSTab1.TabEnabled(0) = True
                SSTab1.TabEnabled(1) = True
            Else
                If CR77LibLogin.HSIS.SysAdmin Then
                    SSTab1.TabEnabled(0) = True
                    SSTab1.TabEnabled(1) = True
                Else
                    SSTab1.TabEnabled(0) = False
                    SSTab1.TabEnabled(1) = False
                End If
            End If
        Else
            If CR77LibLogin.HSIS.SysAdmin Then
                SSTab1.TabEnabled(0) = True
                SSTab1.TabEnabled(1) = True
            End If
        End If
        CRTBAR1.CR_SetBarra("0002")
        ' Set after the toolbar and tab setup, just before the controls are filled, so loading
        ' them raises no change marking.
        lfLoading = True
		oCfgCnx = oCfgMgr.CR_CarregaCfgConexao(CR77LibLogin.HSIS.VERSAO)
		If Not oCfgCnx Is Nothing Then
			With oCfgCnx
				txUsuario.Text = .CR_DefaultUserID
				txDSNRelats.Text = .CR_DSNRelatorios
            End With
		End If
        oCfgApp = oCfgMgr.CR_CarregaCfgAplicativo(CR77LibLogin.HSIS.VERSAO)
        If Not oCfgApp Is Nothing Then
            With oCfgApp
                txDirSistema.Text = .CR_DirSistema
                txDirTemp.Text = .CR_DirTemp
                txTpPesDefault.Text = .CR_TipoPessoaDefault
                ' A stored "1" restores the checkbox as checked; any other value leaves it
                ' unchecked.
                If .CR_ConfEncerraModulo = "1" Then
                    chkConfirmaEncerraMod.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
                Else
                    chkConfirmaEncerraMod.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
                End If
                chkMostraTituloToolbar.Value = .CR_MostraTituloToolbar
            End With
        End If
        oReg = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Mitadex\" & CR77LibLogin.HSIS.VERSAO & "\Aplicativo", True)
        If Not IsNothing(oReg) Then
            ' A missing or non-"1" value leaves chkDsnInformado unchecked; a missing key leaves it
            ' untouched.
            sRegtTest = oReg.GetValue("DsnInformado")
            If Trim(sRegtTest) = "1" Then
                chkDsnInformado.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
            Else
                chkDsnInformado.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
            End If
        End If

        ' Runs after the privilege logic, so a secondary password disables tab 1 even for
        ' SysAdmin; SSTab1_MouseClick can re-enable it.
        If mSenhaSecundariaTIHumNuvem.Trim() <> "" Then
            SSTab1.TabEnabled(1) = False
        End If
        Me.Show(0, Nothing)
INICIO:
        ' Reached on both the normal and the error path, so the edit handlers are always re-armed.
        lfLoading = False
        Exit Sub
Err_Trap:
        CR77Lib.CR_sExibeMsg(Err.Number, "Carga da Configurações")
        Resume INICIO
        Resume
    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        ' While CR_TB_RELAT is active, the user is offered a save. Answering yes clicks that
        ' button and cancels this close.
        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.CR_TB_RELAT) Then
            If VBLibrary.VB6Methods.MsgBox6("Deseja salvar as alterações?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Saída") = MsgBoxResult.Yes Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CR_TB_RELAT)
                Cancel = True
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Releases the manager and settings objects.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        'UPGRADE_NOTE: Object oCfgApp may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        oCfgApp = Nothing
        'UPGRADE_NOTE: Object oCfgCnx may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        oCfgCnx = Nothing
        'UPGRADE_NOTE: Object oCfgMgr may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        oCfgMgr = Nothing
    End Sub
    Private Sub txTpPesDefault_Change() Handles txTpPesDefault.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("0001")
        End If
    End Sub
    Private Sub txDirSistema_Change() Handles txDirSistema.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("0001")
        End If
    End Sub
    Private Sub txDirTemp_Change() Handles txDirTemp.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("0001")
        End If
    End Sub
    Private Sub txDSNRelats_Change() Handles txDSNRelats.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("0001")
        End If
    End Sub

    Private Sub txUsuario_Change() Handles txUsuario.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("0001")
        End If
    End Sub

    Private Sub SSTab1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SSTab1.MouseClick
        ' Acts only on clicks whose X position is at least 56. If tab 1 is locked by a secondary
        ' password, the access dialog decides whether it opens.
        If e.Location.X >= 56 Then
            If mSenhaSecundariaTIHumNuvem.Trim() <> "" Then
                If Not SSTab1.TabEnabled(1) Then
                    f77VerifAcessoTI.ShowDialog()
                    If Not MDIGen.AcessoLiberado Then
                        ' Denied access returns the selection to tab 0 and keeps tab 1 locked.
                        SSTab1.SelectedIndex = 0
                        SSTab1.TabEnabled(1) = False
                    Else
                        ' Granted access unlocks tab 1 for the rest of this form's life.
                        SSTab1.TabEnabled(1) = True
                        SSTab1.SelectTab(1)
                    End If
                End If
            End If
        End If
    End Sub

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

End Class
