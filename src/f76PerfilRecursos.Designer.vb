Imports VBLibrary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class f76PerfilRecursos
    Inherits VB6Form

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        chkPriv = New VB6ControlArray(Of VB6CheckBox)(New VB6CheckBox() {chkPriv_001, chkPriv_002, chkPriv_003, chkPriv_000})
        lblPrivPerfil = New VB6ControlArray(Of VB6Label)(New VB6Label() {lblPrivPerfil_003, lblPrivPerfil_002, lblPrivPerfil_001, lblPrivPerfil_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    Public chkPriv As VB6ControlArray(Of VB6CheckBox)
    Public lblPrivPerfil As VB6ControlArray(Of VB6Label)

    Public WithEvents Frame1 As VB6Frame
    Public WithEvents cmdAtlTela As VB6CommandButton
    Public WithEvents chkAtlTela As VB6CheckBox
    Public WithEvents chkSubrodinados As VB6CheckBox
    Public WithEvents frPriv As VB6Frame
    Public WithEvents chkPriv_001 As VB6CheckBox
    Public WithEvents chkPriv_002 As VB6CheckBox
    Public WithEvents chkPriv_003 As VB6CheckBox
    Public WithEvents chkPriv_000 As VB6CheckBox
    Public WithEvents lblPrivPerfil_003 As VB6Label
    Public WithEvents lblPrivPerfil_002 As VB6Label
    Public WithEvents lblPrivPerfil_001 As VB6Label
    Public WithEvents lblPrivPerfil_000 As VB6Label
    Public WithEvents Picture1 As VB6PictureBox
    Public WithEvents Label5 As VB6Label
    Public WithEvents Label4 As VB6Label
    Public WithEvents stBar As VB6StatusBar
    Public WithEvents OL1 As VB6TreeView
    Public WithEvents cbModulo As VB6ComboBox
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Label8 As VB6Label
    Public WithEvents Label6 As VB6Label
    Public WithEvents Label7 As VB6Label
    Public WithEvents lblRecurso As VB6Label
    Public WithEvents Label2 As VB6Label
    Public WithEvents Label1 As VB6Label
    Public WithEvents stBar_Control As System.Windows.Forms.StatusStrip
    Public WithEvents stBar_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar_Panel2 As System.Windows.Forms.ToolStripStatusLabel

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76PerfilRecursos))
        Me.Frame1 = New VB6Frame()
        Me.cmdAtlTela = New VB6CommandButton()
        Me.chkAtlTela = New VB6CheckBox()
        Me.chkSubrodinados = New VB6CheckBox()
        Me.frPriv = New VB6Frame()
        Me.chkPriv_001 = New VB6CheckBox()
        Me.chkPriv_002 = New VB6CheckBox()
        Me.chkPriv_003 = New VB6CheckBox()
        Me.chkPriv_000 = New VB6CheckBox()
        Me.lblPrivPerfil_003 = New VB6Label()
        Me.lblPrivPerfil_002 = New VB6Label()
        Me.lblPrivPerfil_001 = New VB6Label()
        Me.lblPrivPerfil_000 = New VB6Label()
        Me.Picture1 = New VB6PictureBox()
        Me.Label5 = New VB6Label()
        Me.Label4 = New VB6Label()
        Me.stBar = New VB6StatusBar()
        Me.stBar_Control = New System.Windows.Forms.StatusStrip()
        Me.stBar_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stBar_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.OL1 = New VB6TreeView()
        Me.cbModulo = New VB6ComboBox()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Label8 = New VB6Label()
        Me.Label6 = New VB6Label()
        Me.Label7 = New VB6Label()
        Me.lblRecurso = New VB6Label()
        Me.Label2 = New VB6Label()
        Me.Label1 = New VB6Label()
        Me.Frame1.SuspendLayout()
        Me.frPriv.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.stBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.stBar_Control.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.cmdAtlTela)
        Me.Frame1.Controls.Add(Me.chkAtlTela)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(360, 264)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(217, 61)
        Me.Frame1.TabIndex = 23
        Me.Frame1.TabStop = False
        '
        'cmdAtlTela
        '
        Me.cmdAtlTela.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAtlTela.Enabled = False
        Me.cmdAtlTela.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAtlTela.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAtlTela.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAtlTela.Location = New System.Drawing.Point(128, 32)
        Me.cmdAtlTela.Name = "cmdAtlTela"
        Me.cmdAtlTela.Size = New System.Drawing.Size(81, 22)
        Me.cmdAtlTela.TabIndex = 25
        Me.cmdAtlTela.Text = "Atualiza Tela"
        Me.cmdAtlTela.UseVisualStyleBackColor = False
        '
        'chkAtlTela
        '
        Me.chkAtlTela.BackColor = System.Drawing.SystemColors.Control
        Me.chkAtlTela.Checked = True
        Me.chkAtlTela.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAtlTela.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAtlTela.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAtlTela.Location = New System.Drawing.Point(8, 12)
        Me.chkAtlTela.Name = "chkAtlTela"
        Me.chkAtlTela.Size = New System.Drawing.Size(205, 17)
        Me.chkAtlTela.TabIndex = 24
        Me.chkAtlTela.Text = "Atualiza a tela a cada resposta"
        Me.chkAtlTela.UseVisualStyleBackColor = False
        '
        'chkSubrodinados
        '
        Me.chkSubrodinados.BackColor = System.Drawing.SystemColors.Control
        Me.chkSubrodinados.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSubrodinados.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSubrodinados.Location = New System.Drawing.Point(360, 244)
        Me.chkSubrodinados.Name = "chkSubrodinados"
        Me.chkSubrodinados.Size = New System.Drawing.Size(213, 16)
        Me.chkSubrodinados.TabIndex = 22
        Me.chkSubrodinados.Text = "Aplicar também para os subordinados"
        Me.chkSubrodinados.UseVisualStyleBackColor = False
        '
        'frPriv
        '
        Me.frPriv.BackColor = System.Drawing.SystemColors.Control
        Me.frPriv.Controls.Add(Me.chkPriv_001)
        Me.frPriv.Controls.Add(Me.chkPriv_002)
        Me.frPriv.Controls.Add(Me.chkPriv_003)
        Me.frPriv.Controls.Add(Me.chkPriv_000)
        Me.frPriv.Controls.Add(Me.lblPrivPerfil_003)
        Me.frPriv.Controls.Add(Me.lblPrivPerfil_002)
        Me.frPriv.Controls.Add(Me.lblPrivPerfil_001)
        Me.frPriv.Controls.Add(Me.lblPrivPerfil_000)
        Me.frPriv.Enabled = False
        Me.frPriv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frPriv.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frPriv.Location = New System.Drawing.Point(356, 140)
        Me.frPriv.Name = "frPriv"
        Me.frPriv.Size = New System.Drawing.Size(221, 93)
        Me.frPriv.TabIndex = 13
        Me.frPriv.TabStop = False
        Me.frPriv.Text = "Privilégios sobre o Recurso"
        '
        'chkPriv_001
        '
        Me.chkPriv_001.BackColor = System.Drawing.SystemColors.Control
        Me.chkPriv_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPriv_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPriv_001.Location = New System.Drawing.Point(24, 36)
        Me.chkPriv_001.Name = "chkPriv_001"
        Me.chkPriv_001.Size = New System.Drawing.Size(168, 17)
        Me.chkPriv_001.TabIndex = 17
        Me.chkPriv_001.Text = "I  - Inclusão/Alteração"
        Me.chkPriv_001.UseVisualStyleBackColor = False
        '
        'chkPriv_002
        '
        Me.chkPriv_002.BackColor = System.Drawing.SystemColors.Control
        Me.chkPriv_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPriv_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPriv_002.Location = New System.Drawing.Point(24, 52)
        Me.chkPriv_002.Name = "chkPriv_002"
        Me.chkPriv_002.Size = New System.Drawing.Size(96, 16)
        Me.chkPriv_002.TabIndex = 16
        Me.chkPriv_002.Text = "E - Exclusão"
        Me.chkPriv_002.UseVisualStyleBackColor = False
        '
        'chkPriv_003
        '
        Me.chkPriv_003.BackColor = System.Drawing.SystemColors.Control
        Me.chkPriv_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPriv_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPriv_003.Location = New System.Drawing.Point(24, 68)
        Me.chkPriv_003.Name = "chkPriv_003"
        Me.chkPriv_003.Size = New System.Drawing.Size(124, 17)
        Me.chkPriv_003.TabIndex = 15
        Me.chkPriv_003.Text = "X - Execução"
        Me.chkPriv_003.UseVisualStyleBackColor = False
        '
        'chkPriv_000
        '
        Me.chkPriv_000.BackColor = System.Drawing.SystemColors.Control
        Me.chkPriv_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPriv_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPriv_000.Location = New System.Drawing.Point(24, 20)
        Me.chkPriv_000.Name = "chkPriv_000"
        Me.chkPriv_000.Size = New System.Drawing.Size(148, 16)
        Me.chkPriv_000.TabIndex = 14
        Me.chkPriv_000.Text = "A - Acesso/Consulta"
        Me.chkPriv_000.UseVisualStyleBackColor = False
        '
        'lblPrivPerfil_003
        '
        Me.lblPrivPerfil_003.AutoSize = True
        Me.lblPrivPerfil_003.BackColor = System.Drawing.SystemColors.Control
        Me.lblPrivPerfil_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrivPerfil_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPrivPerfil_003.Location = New System.Drawing.Point(8, 68)
        Me.lblPrivPerfil_003.Name = "lblPrivPerfil_003"
        Me.lblPrivPerfil_003.Size = New System.Drawing.Size(14, 13)
        Me.lblPrivPerfil_003.TabIndex = 21
        Me.lblPrivPerfil_003.Text = "X"
        '
        'lblPrivPerfil_002
        '
        Me.lblPrivPerfil_002.AutoSize = True
        Me.lblPrivPerfil_002.BackColor = System.Drawing.SystemColors.Control
        Me.lblPrivPerfil_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrivPerfil_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPrivPerfil_002.Location = New System.Drawing.Point(8, 52)
        Me.lblPrivPerfil_002.Name = "lblPrivPerfil_002"
        Me.lblPrivPerfil_002.Size = New System.Drawing.Size(14, 13)
        Me.lblPrivPerfil_002.TabIndex = 20
        Me.lblPrivPerfil_002.Text = "X"
        '
        'lblPrivPerfil_001
        '
        Me.lblPrivPerfil_001.AutoSize = True
        Me.lblPrivPerfil_001.BackColor = System.Drawing.SystemColors.Control
        Me.lblPrivPerfil_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrivPerfil_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPrivPerfil_001.Location = New System.Drawing.Point(8, 36)
        Me.lblPrivPerfil_001.Name = "lblPrivPerfil_001"
        Me.lblPrivPerfil_001.Size = New System.Drawing.Size(14, 13)
        Me.lblPrivPerfil_001.TabIndex = 19
        Me.lblPrivPerfil_001.Text = "X"
        '
        'lblPrivPerfil_000
        '
        Me.lblPrivPerfil_000.AutoSize = True
        Me.lblPrivPerfil_000.BackColor = System.Drawing.SystemColors.Control
        Me.lblPrivPerfil_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrivPerfil_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPrivPerfil_000.Location = New System.Drawing.Point(8, 20)
        Me.lblPrivPerfil_000.Name = "lblPrivPerfil_000"
        Me.lblPrivPerfil_000.Size = New System.Drawing.Size(14, 13)
        Me.lblPrivPerfil_000.TabIndex = 18
        Me.lblPrivPerfil_000.Text = "X"
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label5)
        Me.Picture1.Controls.Add(Me.Label4)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 22)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(585, 49)
        Me.Picture1.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = VB6BackStyleConstants.vbTransparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(12, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(195, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Acesso aos Recursos do Sistema"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(24, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(478, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = " Libera ou nega acesso do Perfil aos Recursos do Sistema e estabelece os Privilégios Operacionais."
        '
        'stBar
        '
        Me.stBar.Location = New System.Drawing.Point(0, 0)
        Me.stBar.Name = "stBar"
        Me.stBar.Size = New System.Drawing.Size(2, 2)
        Me.stBar.StatusStrip = Me.stBar_Control
        '
        'stBar_Control
        '
        Me.stBar_Control.BackColor = System.Drawing.SystemColors.Control
        Me.stBar_Control.Dock = System.Windows.Forms.DockStyle.Top
        Me.stBar_Control.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Control.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stBar_Panel1, Me.stBar_Panel2})
        Me.stBar_Control.Location = New System.Drawing.Point(0, 0)
        Me.stBar_Control.Name = "stBar_Control"
        Me.stBar_Control.ShowItemToolTips = True
        Me.stBar_Control.Size = New System.Drawing.Size(585, 22)
        Me.stBar_Control.TabIndex = 6
        '
        'stBar_Panel1
        '
        Me.stBar_Panel1.AutoSize = False
        Me.stBar_Panel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.stBar_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar_Panel1.DoubleClickEnabled = True
        Me.stBar_Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Panel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar_Panel1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel1.Name = "stBar_Panel1"
        Me.stBar_Panel1.Size = New System.Drawing.Size(98, 17)
        Me.stBar_Panel1.Tag = "MinWidth" & vbCr & "1500" & vbLf
        Me.stBar_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel1.ToolTipText = "Código do Perfil"
        '
        'stBar_Panel2
        '
        Me.stBar_Panel2.AutoSize = False
        Me.stBar_Panel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.stBar_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar_Panel2.DoubleClickEnabled = True
        Me.stBar_Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Panel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar_Panel2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel2.Name = "stBar_Panel2"
        Me.stBar_Panel2.Size = New System.Drawing.Size(98, 17)
        Me.stBar_Panel2.Tag = "AutoSize" & vbCr & "1" & vbLf & "MinWidth" & vbCr & "2500" & vbLf
        Me.stBar_Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel2.ToolTipText = "Nome do Perfil"
        '
        'OL1
        '
        Me.OL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OL1.Indent = 38
        Me.OL1.LabelEdit = MSComctlLib.LabelEditConstants.tvwAutomatic
        Me.OL1.Location = New System.Drawing.Point(8, 144)
        Me.OL1.Name = "OL1"
        Me.OL1.ShowRootLines = False
        Me.OL1.Size = New System.Drawing.Size(333, 433)
        Me.OL1.TabIndex = 5
        '
        'cbModulo
        '
        Me.cbModulo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbModulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbModulo.Location = New System.Drawing.Point(108, 116)
        Me.cbModulo.Name = "cbModulo"
        Me.cbModulo.Size = New System.Drawing.Size(233, 21)
        Me.cbModulo.Style = VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbModulo.TabIndex = 4
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 71)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(585, 39)
        Me.CRTBAR1.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(364, 444)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(213, 44)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "(2) O Gerenciador do Sistema, mesmo com acesso liberado, não suporta privilégios particulares."
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(364, 412)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(213, 32)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "(1) Apenas os Módulos liberados para o Perfil são listados na caixa acima."
        '
        'Label7
        '
        Me.Label7.Appearance = VB6AppearanceConstants.vbAppearFlat
        Me.Label7.BackColor = System.Drawing.SystemColors.Window
        Me.Label7.BackStyle = VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label7.Location = New System.Drawing.Point(7, 112)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 29)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Módulos Liberados para o Usuário"
        '
        'lblRecurso
        '
        Me.lblRecurso.BackColor = System.Drawing.SystemColors.Control
        Me.lblRecurso.BorderStyle = VB6BorderStyleConstants.vbFixedSingle
        Me.lblRecurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecurso.ForeColor = System.Drawing.Color.Blue
        Me.lblRecurso.Location = New System.Drawing.Point(356, 116)
        Me.lblRecurso.Name = "lblRecurso"
        Me.lblRecurso.Size = New System.Drawing.Size(221, 17)
        Me.lblRecurso.TabIndex = 2
        Me.lblRecurso.Text = "Titulo do recurso"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(396, 388)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(141, 17)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "X - Privilégios do Perfil"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(364, 336)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(209, 45)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Privilégios particulares se sobrepõem aos privilégios do Perfil. As opções desabilitadas não se aplicam ao Recurso."
        '
        'f76PerfilRecursos
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(585, 588)
        Me.Controls.Add(Me.stBar)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.chkSubrodinados)
        Me.Controls.Add(Me.frPriv)
        Me.Controls.Add(Me.OL1)
        Me.Controls.Add(Me.cbModulo)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblRecurso)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.stBar_Control)
        Me.HelpContextID = 90202300
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(-4, -7)
        Me.Name = "f76PerfilRecursos"
        Me.Text = "Perfil"
        Me.Frame1.ResumeLayout(False)
        Me.frPriv.ResumeLayout(False)
        Me.frPriv.PerformLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.stBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.stBar_Control.ResumeLayout(False)
        Me.stBar_Control.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
