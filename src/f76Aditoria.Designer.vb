<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76Aditoria
    Inherits VBLibrary.VB6Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents txSelTexto As VBLibrary.VB6TextBox
    Public WithEvents chkImprimeEmpresas As VBLibrary.VB6CheckBox
    Public WithEvents CREMP1 As CREmp80.CREMP
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label11 As VBLibrary.VB6Label
    Public WithEvents Label10 As VBLibrary.VB6Label
    Public WithEvents grLog As VBLibrary.VB6MSFlexGrid
    Public WithEvents frOpcoes As VBLibrary.VB6Frame
    Public WithEvents cbModulo As VBLibrary.VB6ComboBox
    Public WithEvents chkOperUsuario As VBLibrary.VB6CheckBox
    Public WithEvents cmdBusca As VBLibrary.VB6CommandButton
    Public WithEvents txeDataFinal As VBLibrary.VB6MaskEdBox
    Public WithEvents txeDataInicial As VBLibrary.VB6MaskEdBox
    Public WithEvents cbUsuario As VBLibrary.VB6ComboBox
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents lblTrilha As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76Aditoria))
		Me.txSelTexto = New VBLibrary.VB6TextBox
		Me.chkImprimeEmpresas = New VBLibrary.VB6CheckBox
		Me.CREMP1 = New CREmp80.CREMP
		Me.CRTBAR1 = New CRToolBar80.CRTBAR
		Me.Picture1 = New VBLibrary.VB6PictureBox
		Me.Label10 = New VBLibrary.VB6Label
		Me.Label11 = New VBLibrary.VB6Label
		Me.grLog = New VBLibrary.VB6MSFlexGrid
		Me.frOpcoes = New VBLibrary.VB6Frame
		Me.cbModulo = New VBLibrary.VB6ComboBox
		Me.chkOperUsuario = New VBLibrary.VB6CheckBox
		Me.cmdBusca = New VBLibrary.VB6CommandButton
		Me.txeDataFinal = New VBLibrary.VB6MaskEdBox
		Me.txeDataInicial = New VBLibrary.VB6MaskEdBox
		Me.cbUsuario = New VBLibrary.VB6ComboBox
		Me.Label6 = New VBLibrary.VB6Label
		Me.Label5 = New VBLibrary.VB6Label
		Me.Label4 = New VBLibrary.VB6Label
		Me.Label3 = New VBLibrary.VB6Label
		Me.Label2 = New VBLibrary.VB6Label
		Me.Label7 = New VBLibrary.VB6Label
		Me.lblTrilha = New VBLibrary.VB6Label
		Me.Label1 = New VBLibrary.VB6Label
		CType(Me.CREMP1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Picture1.SuspendLayout()
		CType(Me.grLog, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.frOpcoes.SuspendLayout()
		Me.SuspendLayout()
		'
		'txSelTexto
		'
		Me.txSelTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txSelTexto.Location = New System.Drawing.Point(5, 184)
		Me.txSelTexto.MaxLength = 250
		Me.txSelTexto.Name = "txSelTexto"
		Me.txSelTexto.Size = New System.Drawing.Size(549, 20)
		Me.txSelTexto.TabIndex = 21
		'
		'chkImprimeEmpresas
		'
		Me.chkImprimeEmpresas.BackColor = System.Drawing.SystemColors.Control
		Me.chkImprimeEmpresas.Enabled = False
		Me.chkImprimeEmpresas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkImprimeEmpresas.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkImprimeEmpresas.Location = New System.Drawing.Point(815, 184)
		Me.chkImprimeEmpresas.Name = "chkImprimeEmpresas"
		Me.chkImprimeEmpresas.Size = New System.Drawing.Size(161, 16)
		Me.chkImprimeEmpresas.TabIndex = 20
		Me.chkImprimeEmpresas.Text = "Imprime Todas as Empresas"
		Me.chkImprimeEmpresas.UseVisualStyleBackColor = False
		'
		'CREMP1
		'
		Me.CREMP1.BackColor = System.Drawing.SystemColors.Control
		Me.CREMP1.BackStyle = VBLibrary.VB6BackStyleConstants.vbBSTransparent
		Me.CREMP1.CR_CodEmpresa = ""
		Me.CREMP1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CREMP1.Location = New System.Drawing.Point(11, 109)
		Me.CREMP1.MinimumSize = New System.Drawing.Size(150, 23)
		Me.CREMP1.Name = "CREMP1"
		Me.CREMP1.Size = New System.Drawing.Size(375, 23)
		Me.CREMP1.TabIndex = 17
		'
		'CRTBAR1
		'
		Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
		Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
		Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
		Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
		Me.CRTBAR1.Name = "CRTBAR1"
		Me.CRTBAR1.Size = New System.Drawing.Size(979, 39)
		Me.CRTBAR1.TabIndex = 13
		'
		'Picture1
		'
		Me.Picture1.BackColor = System.Drawing.SystemColors.Window
		Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.Picture1.Controls.Add(Me.Label10)
		Me.Picture1.Controls.Add(Me.Label11)
		Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture1.Location = New System.Drawing.Point(0, 0)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.Size = New System.Drawing.Size(979, 49)
		Me.Picture1.TabIndex = 12
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vbBSTransparent
		Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(8, 8)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(57, 13)
		Me.Label10.TabIndex = 14
		Me.Label10.Text = "Auditoria"
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.vbBSTransparent
		Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(24, 28)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(447, 13)
		Me.Label11.TabIndex = 15
		Me.Label11.Text = "Registra todas as operações realizadas pelos usuários nos diversos componentes do" & _
			" sistema."
		'
		'grLog
		'
		Me.grLog.AllowBigSelection = False
		Me.grLog.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
		Me.grLog.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
		Me.grLog.BackColorBkg = System.Drawing.Color.Empty
		Me.grLog.BackColorFixed = System.Drawing.Color.Empty
		Me.grLog.BackColorSel = System.Drawing.Color.Empty
		Me.grLog.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
		Me.grLog.FixedCols = 0
		Me.grLog.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
		Me.grLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grLog.ForeColorFixed = System.Drawing.Color.Empty
		Me.grLog.ForeColorSel = System.Drawing.Color.Red
		Me.grLog.FormatString = Nothing
		Me.grLog.GridColor = System.Drawing.Color.Empty
		Me.grLog.GridColorFixed = System.Drawing.Color.Empty
		Me.grLog.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
		Me.grLog.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
		Me.grLog.GridLineWidth = 0
		Me.grLog.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
		Me.grLog.Location = New System.Drawing.Point(5, 208)
		Me.grLog.Name = "grLog"
		Me.grLog.Redraw = False
		Me.grLog.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
		Me.grLog.Size = New System.Drawing.Size(969, 369)
		Me.grLog.TabIndex = 10
		'
		'frOpcoes
		'
		Me.frOpcoes.BackColor = System.Drawing.SystemColors.Control
		Me.frOpcoes.Controls.Add(Me.cbModulo)
		Me.frOpcoes.Controls.Add(Me.chkOperUsuario)
		Me.frOpcoes.Controls.Add(Me.cmdBusca)
		Me.frOpcoes.Controls.Add(Me.txeDataFinal)
		Me.frOpcoes.Controls.Add(Me.txeDataInicial)
		Me.frOpcoes.Controls.Add(Me.cbUsuario)
		Me.frOpcoes.Controls.Add(Me.Label6)
		Me.frOpcoes.Controls.Add(Me.Label5)
		Me.frOpcoes.Controls.Add(Me.Label4)
		Me.frOpcoes.Controls.Add(Me.Label3)
		Me.frOpcoes.Controls.Add(Me.Label2)
		Me.frOpcoes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frOpcoes.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frOpcoes.Location = New System.Drawing.Point(392, 92)
		Me.frOpcoes.Name = "frOpcoes"
		Me.frOpcoes.Size = New System.Drawing.Size(582, 85)
		Me.frOpcoes.TabIndex = 4
		Me.frOpcoes.TabStop = False
		Me.frOpcoes.Text = "Critérios opcionais de operação"
		'
		'cbModulo
		'
		Me.cbModulo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbModulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbModulo.Location = New System.Drawing.Point(156, 37)
		Me.cbModulo.Name = "cbModulo"
		Me.cbModulo.Size = New System.Drawing.Size(221, 21)
		Me.cbModulo.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropDownList
		Me.cbModulo.TabIndex = 18
		'
		'chkOperUsuario
		'
		Me.chkOperUsuario.BackColor = System.Drawing.SystemColors.Control
		Me.chkOperUsuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkOperUsuario.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkOperUsuario.Location = New System.Drawing.Point(8, 64)
		Me.chkOperUsuario.Name = "chkOperUsuario"
		Me.chkOperUsuario.Size = New System.Drawing.Size(281, 18)
		Me.chkOperUsuario.TabIndex = 16
		Me.chkOperUsuario.Text = "Imprime Operações c/Usuário (Somente SYSADMIN)"
		Me.chkOperUsuario.UseVisualStyleBackColor = False
		'
		'cmdBusca
		'
		Me.cmdBusca.BackColor = System.Drawing.SystemColors.Control
		Me.cmdBusca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdBusca.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdBusca.Location = New System.Drawing.Point(504, 48)
		Me.cmdBusca.Name = "cmdBusca"
		Me.cmdBusca.Size = New System.Drawing.Size(73, 21)
		Me.cmdBusca.TabIndex = 3
		Me.cmdBusca.Text = "&Busca"
		Me.cmdBusca.UseVisualStyleBackColor = False
		'
		'txeDataFinal
		'
		Me.txeDataFinal.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txeDataFinal.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeDataFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeDataFinal.HidePromptOnLeave = True
		Me.txeDataFinal.Location = New System.Drawing.Point(424, 60)
		Me.txeDataFinal.Mask = "##/##/####"
		Me.txeDataFinal.Name = "txeDataFinal"
		Me.txeDataFinal.ResetOnPrompt = False
		Me.txeDataFinal.ResetOnSpace = False
		Me.txeDataFinal.Size = New System.Drawing.Size(73, 20)
		Me.txeDataFinal.TabIndex = 2
		Me.txeDataFinal.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		'
		'txeDataInicial
		'
		Me.txeDataInicial.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txeDataInicial.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeDataInicial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeDataInicial.HidePromptOnLeave = True
		Me.txeDataInicial.Location = New System.Drawing.Point(424, 36)
		Me.txeDataInicial.Mask = "##/##/####"
		Me.txeDataInicial.Name = "txeDataInicial"
		Me.txeDataInicial.ResetOnPrompt = False
		Me.txeDataInicial.ResetOnSpace = False
		Me.txeDataInicial.Size = New System.Drawing.Size(73, 20)
		Me.txeDataInicial.TabIndex = 1
		Me.txeDataInicial.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		'
		'cbUsuario
		'
		Me.cbUsuario.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbUsuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbUsuario.Location = New System.Drawing.Point(8, 37)
		Me.cbUsuario.Name = "cbUsuario"
		Me.cbUsuario.Size = New System.Drawing.Size(141, 21)
		Me.cbUsuario.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropDownList
		Me.cbUsuario.TabIndex = 0
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(154, 21)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(100, 13)
		Me.Label6.TabIndex = 19
		Me.Label6.Text = "Selecione o módulo"
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(399, 63)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(23, 13)
		Me.Label5.TabIndex = 8
		Me.Label5.Text = "Fim"
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(388, 39)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(34, 13)
		Me.Label4.TabIndex = 7
		Me.Label4.Text = "Início"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(384, 16)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(161, 13)
		Me.Label3.TabIndex = 6
		Me.Label3.Text = "Selecione um intervalo de tempo"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(6, 21)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(100, 13)
		Me.Label2.TabIndex = 5
		Me.Label2.Text = "Selecione o usuário"
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(3, 168)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(325, 13)
		Me.Label7.TabIndex = 22
		Me.Label7.Text = "Informe o texto a ser selecionado na operação (Somente Relatório)."
		'
		'lblTrilha
		'
		Me.lblTrilha.BackColor = System.Drawing.SystemColors.Control
		Me.lblTrilha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTrilha.ForeColor = System.Drawing.Color.Red
		Me.lblTrilha.Location = New System.Drawing.Point(12, 140)
		Me.lblTrilha.Name = "lblTrilha"
		Me.lblTrilha.Size = New System.Drawing.Size(125, 13)
		Me.lblTrilha.TabIndex = 11
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(8, 92)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(165, 13)
		Me.Label1.TabIndex = 9
		Me.Label1.Text = "Selecione a Empresa (obrigatório)"
		'
		'f76Aditoria
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
		Me.ClientSize = New System.Drawing.Size(979, 584)
		Me.Controls.Add(Me.CRTBAR1)
		Me.Controls.Add(Me.Picture1)
		Me.Controls.Add(Me.txSelTexto)
		Me.Controls.Add(Me.chkImprimeEmpresas)
		Me.Controls.Add(Me.CREMP1)
		Me.Controls.Add(Me.grLog)
		Me.Controls.Add(Me.frOpcoes)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.lblTrilha)
		Me.Controls.Add(Me.Label1)
		Me.HelpContextID = 90401000
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(216, 163)
		Me.MaxButton = False
		Me.MDIChild = True
		Me.MinButton = False
		Me.MinimizeBox = False
		Me.Name = "f76Aditoria"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Segurança"
		CType(Me.CREMP1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Picture1.ResumeLayout(False)
		Me.Picture1.PerformLayout()
		CType(Me.grLog, System.ComponentModel.ISupportInitialize).EndInit()
		Me.frOpcoes.ResumeLayout(False)
		Me.frOpcoes.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
End Class
