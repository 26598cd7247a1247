<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77LicencaUso
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
	Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label10 As VBLibrary.VB6Label
    Public WithEvents lblLUMsg As VBLibrary.VB6Label
    Public WithEvents Label9 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
	Public WithEvents txVigLU As VBLibrary.VB6MaskEdBox
	Public WithEvents txCNPJ As VBLibrary.VB6TextBox
	Public WithEvents txRazaoSocial As VBLibrary.VB6TextBox
	Public WithEvents txNroLicenca As VBLibrary.VB6TextBox
	Public WithEvents txSeg1 As VBLibrary.VB6TextBox
	Public WithEvents txSeg2 As VBLibrary.VB6TextBox
	Public WithEvents txNroWS As VBLibrary.VB6TextBox
	Public WithEvents txNroColabs As VBLibrary.VB6TextBox
	Public WithEvents cmdImportaArquivo As VBLibrary.VB6CommandButton
    Public WithEvents cmdDialog As VBLibrary.VB6CommonDialog
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents grModulo As VBLibrary.VB6MSFlexGrid
    Public WithEvents frEdicao As VBLibrary.VB6Frame
    Public WithEvents txChave As VBLibrary.VB6TextBox
    Public WithEvents lblModulo As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents lblNroModulo As VBLibrary.VB6Label
    Public WithEvents SSTab1_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents cmdDesmTodos As VBLibrary.VB6CommandButton
    Public WithEvents cmdSelTodos As VBLibrary.VB6CommandButton
    Public WithEvents picOk As VBLibrary.VB6PictureBox
    Public WithEvents cmdImportaLicAdicionais As VBLibrary.VB6CommandButton
    Public WithEvents grLicAdicionais As VBLibrary.VB6MSFlexGrid
    Public WithEvents Label8 As VBLibrary.VB6Label
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Picture2 As VBLibrary.VB6PictureBox
    Public WithEvents Label7 As VBLibrary.VB6Label
	Public WithEvents Label15 As VBLibrary.VB6Label
	'NOTE : The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77LicencaUso))
        Me.SSTab1 = New VBLibrary.VB6SSTab()
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label10 = New VBLibrary.VB6Label()
        Me.lblLUMsg = New VBLibrary.VB6Label()
        Me.Label9 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.txVigLU = New VBLibrary.VB6MaskEdBox()
        Me.txCNPJ = New VBLibrary.VB6TextBox()
        Me.txRazaoSocial = New VBLibrary.VB6TextBox()
        Me.txNroLicenca = New VBLibrary.VB6TextBox()
        Me.txSeg1 = New VBLibrary.VB6TextBox()
        Me.txSeg2 = New VBLibrary.VB6TextBox()
        Me.txNroWS = New VBLibrary.VB6TextBox()
        Me.txNroColabs = New VBLibrary.VB6TextBox()
        Me.cmdImportaArquivo = New VBLibrary.VB6CommandButton()
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.grModulo = New VBLibrary.VB6MSFlexGrid()
        Me.frEdicao = New VBLibrary.VB6Frame()
        Me.txChave = New VBLibrary.VB6TextBox()
        Me.lblModulo = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.lblNroModulo = New VBLibrary.VB6Label()
        Me.SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
        Me.cmdDesmTodos = New VBLibrary.VB6CommandButton()
        Me.cmdSelTodos = New VBLibrary.VB6CommandButton()
        Me.picOk = New VBLibrary.VB6PictureBox()
        Me.cmdImportaLicAdicionais = New VBLibrary.VB6CommandButton()
        Me.grLicAdicionais = New VBLibrary.VB6MSFlexGrid()
        Me.Label8 = New VBLibrary.VB6Label()
        Me.cmdDialog = New VBLibrary.VB6CommonDialog()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Picture2 = New VBLibrary.VB6PictureBox()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.Label15 = New VBLibrary.VB6Label()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        Me.SSTab1_TabPage1.SuspendLayout()
        CType(Me.grModulo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frEdicao.SuspendLayout()
        Me.SSTab1_TabPage2.SuspendLayout()
        CType(Me.picOk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grLicAdicionais, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture2.SuspendLayout()
        Me.SuspendLayout()
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage2)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(8, 92)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(527, 265)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 2
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 13
        Me.SSTab1.TabMaxWidth = 0.0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.Label6)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label4)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label3)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label10)
        Me.SSTab1_TabPage0.Controls.Add(Me.lblLUMsg)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label9)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label2)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label5)
        Me.SSTab1_TabPage0.Controls.Add(Me.txVigLU)
        Me.SSTab1_TabPage0.Controls.Add(Me.txCNPJ)
        Me.SSTab1_TabPage0.Controls.Add(Me.txRazaoSocial)
        Me.SSTab1_TabPage0.Controls.Add(Me.txNroLicenca)
        Me.SSTab1_TabPage0.Controls.Add(Me.txSeg1)
        Me.SSTab1_TabPage0.Controls.Add(Me.txSeg2)
        Me.SSTab1_TabPage0.Controls.Add(Me.txNroWS)
        Me.SSTab1_TabPage0.Controls.Add(Me.txNroColabs)
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdImportaArquivo)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(519, 237)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Licença de Uso"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label6.Location = New System.Drawing.Point(213, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "(Só numeros)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(51, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "CNPJ"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(16, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Razão Social"
        '
        'Label10
        '
        Me.Label10.Appearance = VBLibrary.VB6AppearanceConstants.vb6Flat
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Window
        Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label10.Location = New System.Drawing.Point(76, 135)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(82, 13)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Licença de Uso"
        '
        'lblLUMsg
        '
        Me.lblLUMsg.BackColor = System.Drawing.SystemColors.Control
        Me.lblLUMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLUMsg.ForeColor = System.Drawing.Color.Red
        Me.lblLUMsg.Location = New System.Drawing.Point(76, 160)
        Me.lblLUMsg.Name = "lblLUMsg"
        Me.lblLUMsg.Size = New System.Drawing.Size(389, 17)
        Me.lblLUMsg.TabIndex = 23
        Me.lblLUMsg.Text = "Licença de uso inválida!"
        '
        'Label9
        '
        Me.Label9.Appearance = VBLibrary.VB6AppearanceConstants.vb6Flat
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Window
        Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label9.Location = New System.Drawing.Point(7, 63)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(152, 13)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "Qtde de Estações de Trabalho"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(55, 111)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 13)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "Vigência da Licença"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(10, 87)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(149, 13)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Nro Máximo de Colaboradores"
        '
        'txVigLU
        '
        Me.txVigLU.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txVigLU.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txVigLU.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txVigLU.HidePromptOnLeave = True
        Me.txVigLU.Location = New System.Drawing.Point(164, 108)
        Me.txVigLU.Mask = "##/####"
        Me.txVigLU.Name = "txVigLU"
        Me.txVigLU.ResetOnPrompt = False
        Me.txVigLU.ResetOnSpace = False
        Me.txVigLU.Size = New System.Drawing.Size(57, 20)
        Me.txVigLU.TabIndex = 4
        Me.txVigLU.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txCNPJ
        '
        Me.txCNPJ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCNPJ.Location = New System.Drawing.Point(88, 8)
        Me.txCNPJ.MaxLength = 14
        Me.txCNPJ.Name = "txCNPJ"
        Me.txCNPJ.Size = New System.Drawing.Size(121, 20)
        Me.txCNPJ.TabIndex = 0
        '
        'txRazaoSocial
        '
        Me.txRazaoSocial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txRazaoSocial.Location = New System.Drawing.Point(88, 32)
        Me.txRazaoSocial.MaxLength = 70
        Me.txRazaoSocial.Name = "txRazaoSocial"
        Me.txRazaoSocial.Size = New System.Drawing.Size(397, 20)
        Me.txRazaoSocial.TabIndex = 1
        '
        'txNroLicenca
        '
        Me.txNroLicenca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNroLicenca.HelpContextID = 1360
        Me.txNroLicenca.Location = New System.Drawing.Point(164, 132)
        Me.txNroLicenca.MaxLength = 8
        Me.txNroLicenca.Name = "txNroLicenca"
        Me.txNroLicenca.Size = New System.Drawing.Size(61, 20)
        Me.txNroLicenca.TabIndex = 5
        '
        'txSeg1
        '
        Me.txSeg1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txSeg1.Location = New System.Drawing.Point(228, 132)
        Me.txSeg1.MaxLength = 5
        Me.txSeg1.Name = "txSeg1"
        Me.txSeg1.Size = New System.Drawing.Size(49, 20)
        Me.txSeg1.TabIndex = 6
        '
        'txSeg2
        '
        Me.txSeg2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txSeg2.Location = New System.Drawing.Point(280, 132)
        Me.txSeg2.MaxLength = 5
        Me.txSeg2.Name = "txSeg2"
        Me.txSeg2.Size = New System.Drawing.Size(49, 20)
        Me.txSeg2.TabIndex = 7
        '
        'txNroWS
        '
        Me.txNroWS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNroWS.Location = New System.Drawing.Point(164, 60)
        Me.txNroWS.Name = "txNroWS"
        Me.txNroWS.Size = New System.Drawing.Size(41, 20)
        Me.txNroWS.TabIndex = 2
        '
        'txNroColabs
        '
        Me.txNroColabs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNroColabs.Location = New System.Drawing.Point(164, 84)
        Me.txNroColabs.Name = "txNroColabs"
        Me.txNroColabs.Size = New System.Drawing.Size(41, 20)
        Me.txNroColabs.TabIndex = 3
        '
        'cmdImportaArquivo
        '
        Me.cmdImportaArquivo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdImportaArquivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdImportaArquivo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportaArquivo.Location = New System.Drawing.Point(347, 208)
        Me.cmdImportaArquivo.Name = "cmdImportaArquivo"
        Me.cmdImportaArquivo.Size = New System.Drawing.Size(161, 21)
        Me.cmdImportaArquivo.TabIndex = 27
        Me.cmdImportaArquivo.Text = "Importa Licença"
        Me.cmdImportaArquivo.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.grModulo)
        Me.SSTab1_TabPage1.Controls.Add(Me.frEdicao)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(519, 237)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Módulos Opcionais"
        '
        'grModulo
        '
        Me.grModulo.AllowBigSelection = False
        Me.grModulo.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grModulo.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grModulo.BackColorBkg = System.Drawing.Color.Empty
        Me.grModulo.BackColorFixed = System.Drawing.Color.Empty
        Me.grModulo.BackColorSel = System.Drawing.Color.Empty
        Me.grModulo.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grModulo.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grModulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grModulo.ForeColorFixed = System.Drawing.Color.Empty
        Me.grModulo.ForeColorSel = System.Drawing.Color.Red
        Me.grModulo.FormatString = Nothing
        Me.grModulo.GridColor = System.Drawing.Color.Empty
        Me.grModulo.GridColorFixed = System.Drawing.Color.Empty
        Me.grModulo.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grModulo.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grModulo.GridLineWidth = CType(0, Short)
        Me.grModulo.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grModulo.Location = New System.Drawing.Point(8, 8)
        Me.grModulo.Name = "grModulo"
        Me.grModulo.Redraw = False
        Me.grModulo.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollVertical
        Me.grModulo.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grModulo.Size = New System.Drawing.Size(505, 151)
        Me.grModulo.TabIndex = 18
        '
        'frEdicao
        '
        Me.frEdicao.BackColor = System.Drawing.SystemColors.Control
        Me.frEdicao.Controls.Add(Me.txChave)
        Me.frEdicao.Controls.Add(Me.lblModulo)
        Me.frEdicao.Controls.Add(Me.Label1)
        Me.frEdicao.Controls.Add(Me.lblNroModulo)
        Me.frEdicao.Enabled = False
        Me.frEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEdicao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEdicao.Location = New System.Drawing.Point(8, 159)
        Me.frEdicao.Name = "frEdicao"
        Me.frEdicao.Size = New System.Drawing.Size(505, 73)
        Me.frEdicao.TabIndex = 19
        Me.frEdicao.TabStop = False
        Me.frEdicao.Text = "<>"
        '
        'txChave
        '
        Me.txChave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txChave.Location = New System.Drawing.Point(120, 44)
        Me.txChave.MaxLength = 10
        Me.txChave.Name = "txChave"
        Me.txChave.Size = New System.Drawing.Size(129, 20)
        Me.txChave.TabIndex = 8
        '
        'lblModulo
        '
        Me.lblModulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblModulo.BorderStyle = VBLibrary.VB6BorderStyleConstants.vb6FixedSingle
        Me.lblModulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModulo.ForeColor = System.Drawing.Color.Blue
        Me.lblModulo.Location = New System.Drawing.Point(68, 16)
        Me.lblModulo.Name = "lblModulo"
        Me.lblModulo.Size = New System.Drawing.Size(413, 19)
        Me.lblModulo.TabIndex = 22
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(12, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 13)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Chave de Liberação"
        '
        'lblNroModulo
        '
        Me.lblNroModulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblNroModulo.BorderStyle = VBLibrary.VB6BorderStyleConstants.vb6FixedSingle
        Me.lblNroModulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNroModulo.ForeColor = System.Drawing.Color.Blue
        Me.lblNroModulo.Location = New System.Drawing.Point(12, 16)
        Me.lblNroModulo.Name = "lblNroModulo"
        Me.lblNroModulo.Size = New System.Drawing.Size(49, 19)
        Me.lblNroModulo.TabIndex = 20
        '
        'SSTab1_TabPage2
        '
        Me.SSTab1_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage2.Controls.Add(Me.cmdDesmTodos)
        Me.SSTab1_TabPage2.Controls.Add(Me.cmdSelTodos)
        Me.SSTab1_TabPage2.Controls.Add(Me.picOk)
        Me.SSTab1_TabPage2.Controls.Add(Me.cmdImportaLicAdicionais)
        Me.SSTab1_TabPage2.Controls.Add(Me.grLicAdicionais)
        Me.SSTab1_TabPage2.Controls.Add(Me.Label8)
        Me.SSTab1_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage2.Name = "SSTab1_TabPage2"
        Me.SSTab1_TabPage2.Size = New System.Drawing.Size(519, 237)
        Me.SSTab1_TabPage2.TabIndex = 2
        Me.SSTab1_TabPage2.Text = "Licenças Adicionais"
        '
        'cmdDesmTodos
        '
        Me.cmdDesmTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmTodos.Location = New System.Drawing.Point(144, 180)
        Me.cmdDesmTodos.Name = "cmdDesmTodos"
        Me.cmdDesmTodos.Size = New System.Drawing.Size(129, 21)
        Me.cmdDesmTodos.TabIndex = 33
        Me.cmdDesmTodos.Text = "Desmarca todas"
        Me.cmdDesmTodos.UseVisualStyleBackColor = False
        '
        'cmdSelTodos
        '
        Me.cmdSelTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodos.Location = New System.Drawing.Point(8, 180)
        Me.cmdSelTodos.Name = "cmdSelTodos"
        Me.cmdSelTodos.Size = New System.Drawing.Size(129, 21)
        Me.cmdSelTodos.TabIndex = 32
        Me.cmdSelTodos.Text = "Seleciona todas"
        Me.cmdSelTodos.UseVisualStyleBackColor = False
        '
        'picOk
        '
        Me.picOk.BackColor = System.Drawing.SystemColors.Control
        Me.picOk.BackgroundImage = CType(resources.GetObject("picOk.BackgroundImage"), System.Drawing.Image)
        Me.picOk.BorderStyle = VBLibrary.VB6BorderStyleConstants.vb6FixedSingle
        Me.picOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picOk.Location = New System.Drawing.Point(288, 180)
        Me.picOk.Name = "picOk"
        Me.picOk.Size = New System.Drawing.Size(27, 21)
        Me.picOk.TabIndex = 31
        Me.picOk.Visible = False
        '
        'cmdImportaLicAdicionais
        '
        Me.cmdImportaLicAdicionais.BackColor = System.Drawing.SystemColors.Control
        Me.cmdImportaLicAdicionais.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdImportaLicAdicionais.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportaLicAdicionais.Location = New System.Drawing.Point(347, 208)
        Me.cmdImportaLicAdicionais.Name = "cmdImportaLicAdicionais"
        Me.cmdImportaLicAdicionais.Size = New System.Drawing.Size(161, 21)
        Me.cmdImportaLicAdicionais.TabIndex = 29
        Me.cmdImportaLicAdicionais.Text = "Importa Licenças Adicionais"
        Me.cmdImportaLicAdicionais.UseVisualStyleBackColor = False
        '
        'grLicAdicionais
        '
        Me.grLicAdicionais.AllowBigSelection = False
        Me.grLicAdicionais.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grLicAdicionais.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grLicAdicionais.BackColorBkg = System.Drawing.Color.Empty
        Me.grLicAdicionais.BackColorFixed = System.Drawing.Color.Empty
        Me.grLicAdicionais.BackColorSel = System.Drawing.Color.Empty
        Me.grLicAdicionais.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grLicAdicionais.FixedCols = 0
        Me.grLicAdicionais.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grLicAdicionais.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grLicAdicionais.ForeColorFixed = System.Drawing.Color.Empty
        Me.grLicAdicionais.ForeColorSel = System.Drawing.Color.Red
        Me.grLicAdicionais.FormatString = Nothing
        Me.grLicAdicionais.GridColor = System.Drawing.Color.Empty
        Me.grLicAdicionais.GridColorFixed = System.Drawing.Color.Empty
        Me.grLicAdicionais.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grLicAdicionais.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grLicAdicionais.GridLineWidth = CType(0, Short)
        Me.grLicAdicionais.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grLicAdicionais.Location = New System.Drawing.Point(8, 8)
        Me.grLicAdicionais.Name = "grLicAdicionais"
        Me.grLicAdicionais.Redraw = False
        Me.grLicAdicionais.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollVertical
        Me.grLicAdicionais.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grLicAdicionais.Size = New System.Drawing.Size(505, 169)
        Me.grLicAdicionais.TabIndex = 28
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(16, 212)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(200, 13)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "* Status: N/C = Empresa não cadastrada"
        '
        'cmdDialog
        '
        Me.cmdDialog.ColorDialog = Nothing
        Me.cmdDialog.FontDialog = Nothing
        Me.cmdDialog.FontSize = 8.0!
        Me.cmdDialog.Name = "cmdDialog"
        Me.cmdDialog.Name6 = "cmdDialog"
        Me.cmdDialog.OpenFileDialog = Nothing
        Me.cmdDialog.ParentForm = Me
        Me.cmdDialog.PrintDialog = Nothing
        Me.cmdDialog.SaveFileDialog = Nothing
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(539, 39)
        Me.CRTBAR1.TabIndex = 12
        '
        'Picture2
        '
        Me.Picture2.BackColor = System.Drawing.SystemColors.Window
        Me.Picture2.BorderStyle = VBLibrary.VB6BorderStyleConstants.vb6FixedSingle
        Me.Picture2.Controls.Add(Me.Label7)
        Me.Picture2.Controls.Add(Me.Label15)
        Me.Picture2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture2.Location = New System.Drawing.Point(0, 0)
        Me.Picture2.Name = "Picture2"
        Me.Picture2.Size = New System.Drawing.Size(539, 49)
        Me.Picture2.TabIndex = 9
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Licença de Uso"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(28, 28)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(308, 13)
        Me.Label15.TabIndex = 10
        Me.Label15.Text = "Licença de Uso e Liberação dos Módulos opcionais do sistema."
        '
        'f77LicencaUso
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(539, 364)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture2)
        Me.Controls.Add(Me.SSTab1)
        Me.HelpContextID = 90302000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 4)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77LicencaUso"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Licença de Uso"
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        Me.SSTab1_TabPage0.PerformLayout()
        Me.SSTab1_TabPage1.ResumeLayout(False)
        CType(Me.grModulo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frEdicao.ResumeLayout(False)
        Me.frEdicao.PerformLayout()
        Me.SSTab1_TabPage2.ResumeLayout(False)
        Me.SSTab1_TabPage2.PerformLayout()
        CType(Me.picOk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grLicAdicionais, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture2.ResumeLayout(False)
        Me.Picture2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
