Imports VBLibrary
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76RegCustomizacao
#Region "Windows Form Designer generated code "
	Private components As System.ComponentModel.IContainer
	Public WithEvents Picture1 As VB6PictureBox
	Public WithEvents Label10 As VB6Label
	Public WithEvents Label5 As VB6Label
	Public WithEvents frEdicao As VB6Frame
	Public WithEvents frPriv As VB6Frame
	Public WithEvents chkPriv_000 As VB6CheckBox
	Public WithEvents chkPriv_003 As VB6CheckBox
	Public WithEvents chkPriv_002 As VB6CheckBox
	Public WithEvents chkPriv_001 As VB6CheckBox
	Public WithEvents txCstDescr As VB6TextBox
	Public WithEvents txCstTitulo As VB6TextBox
	Public WithEvents txCstEXEC As VB6TextBox
	Public WithEvents txCstLCom As VB6TextBox
	Public WithEvents cmdProcura As VB6CommandButton
	Public WithEvents CMDialog1 As VB6CommonDialog
	Public WithEvents Label4 As VB6Label
	Public WithEvents Label2 As VB6Label
	Public WithEvents Label6 As VB6Label
	Public WithEvents Label7 As VB6Label
	Public WithEvents Label8 As VB6Label
	Public WithEvents cbModulo As VB6ComboBox
	Public WithEvents List1 As VB6ListBox
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
	Public WithEvents Label9 As VB6Label
	Public WithEvents Label1 As VB6Label
    Public chkPriv As VB6ControlArray(Of VB6CheckBox)
	Public WithEvents VB6Label1 As VB6Label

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

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76RegCustomizacao))
        Me.Picture1 = New VB6PictureBox()
        Me.Label10 = New VB6Label()
        Me.Label5 = New VB6Label()
        Me.frEdicao = New VB6Frame()
        Me.VB6Label1 = New VB6Label()
        Me.frPriv = New VB6Frame()
        Me.chkPriv_000 = New VB6CheckBox()
        Me.chkPriv_003 = New VB6CheckBox()
        Me.chkPriv_002 = New VB6CheckBox()
        Me.chkPriv_001 = New VB6CheckBox()
        Me.txCstDescr = New VB6TextBox()
        Me.txCstTitulo = New VB6TextBox()
        Me.txCstEXEC = New VB6TextBox()
        Me.txCstLCom = New VB6TextBox()
        Me.cmdProcura = New VB6CommandButton()
        Me.Label4 = New VB6Label()
        Me.Label2 = New VB6Label()
        Me.Label6 = New VB6Label()
        Me.Label7 = New VB6Label()
        Me.Label8 = New VB6Label()
        Me.CMDialog1 = New VB6CommonDialog()
        Me.cbModulo = New VB6ComboBox()
        Me.List1 = New VB6ListBox()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Label9 = New VB6Label()
        Me.Label1 = New VB6Label()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.frEdicao.SuspendLayout()
        Me.frPriv.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VB6BorderStyleConstants.FixedSingle
        Me.Picture1.Controls.Add(Me.Label10)
        Me.Picture1.Controls.Add(Me.Label5)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(657, 49)
        Me.Picture1.TabIndex = 20
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BackStyle = VB6BackStyleConstants.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(12, 4)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(154, 13)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Registro de Customização"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = VB6BackStyleConstants.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(24, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(387, 13)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Permite registrar as customizações e vinculá-las aos módulos que as executarão."
        '
        'frEdicao
        '
        Me.frEdicao.BackColor = System.Drawing.SystemColors.Control
        Me.frEdicao.Controls.Add(Me.txCstLCom)
        Me.frEdicao.Controls.Add(Me.Label8)
        Me.frEdicao.Controls.Add(Me.VB6Label1)
        Me.frEdicao.Controls.Add(Me.frPriv)
        Me.frEdicao.Controls.Add(Me.txCstDescr)
        Me.frEdicao.Controls.Add(Me.txCstTitulo)
        Me.frEdicao.Controls.Add(Me.txCstEXEC)
        Me.frEdicao.Controls.Add(Me.cmdProcura)
        Me.frEdicao.Controls.Add(Me.Label4)
        Me.frEdicao.Controls.Add(Me.Label2)
        Me.frEdicao.Controls.Add(Me.Label6)
        Me.frEdicao.Controls.Add(Me.Label7)
        Me.frEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEdicao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEdicao.Location = New System.Drawing.Point(335, 96)
        Me.frEdicao.Name = "frEdicao"
        Me.frEdicao.Size = New System.Drawing.Size(313, 313)
        Me.frEdicao.TabIndex = 4
        Me.frEdicao.TabStop = False
        Me.frEdicao.Text = "<>"
        '
        'VB6Label1
        '
        Me.VB6Label1.Appearance = VB6AppearanceConstants.vb2D
		Me.VB6Label1.BackColor = System.Drawing.SystemColors.Window
		Me.VB6Label1.BackStyle = VB6BackStyleConstants.Transparent
        Me.VB6Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VB6Label1.ForeColor = System.Drawing.Color.Blue
        Me.VB6Label1.Location = New System.Drawing.Point(9, 134)
        Me.VB6Label1.Name = "VB6Label1"
        Me.VB6Label1.Size = New System.Drawing.Size(300, 42)
        Me.VB6Label1.TabIndex = 24
        Me.VB6Label1.Text = "Nota: Os customizados executáveis devem estar localizados dentro do diretório Bin" & _
            " do Sistema. (Exceto relógios com instalações próprias)"
        '
        'frPriv
        '
        Me.frPriv.BackColor = System.Drawing.SystemColors.Control
        Me.frPriv.Controls.Add(Me.chkPriv_000)
        Me.frPriv.Controls.Add(Me.chkPriv_003)
        Me.frPriv.Controls.Add(Me.chkPriv_002)
        Me.frPriv.Controls.Add(Me.chkPriv_001)
        Me.frPriv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frPriv.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frPriv.Location = New System.Drawing.Point(12, 220)
        Me.frPriv.Name = "frPriv"
        Me.frPriv.Size = New System.Drawing.Size(173, 85)
        Me.frPriv.TabIndex = 14
        Me.frPriv.TabStop = False
        Me.frPriv.Text = "Privilégios Aplicáveis (Padrão)"
        '
        'chkPriv_000
        '
        Me.chkPriv_000.BackColor = System.Drawing.SystemColors.Control
        Me.chkPriv_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPriv_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPriv_000.Location = New System.Drawing.Point(8, 16)
        Me.chkPriv_000.Name = "chkPriv_000"
        Me.chkPriv_000.Size = New System.Drawing.Size(138, 16)
        Me.chkPriv_000.TabIndex = 18
        Me.chkPriv_000.Text = "Acesso/Consulta"
        Me.chkPriv_000.UseVisualStyleBackColor = False
        '
        'chkPriv_003
        '
        Me.chkPriv_003.BackColor = System.Drawing.SystemColors.Control
        Me.chkPriv_003.Enabled = False
        Me.chkPriv_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPriv_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPriv_003.Location = New System.Drawing.Point(8, 64)
        Me.chkPriv_003.Name = "chkPriv_003"
        Me.chkPriv_003.Size = New System.Drawing.Size(106, 16)
        Me.chkPriv_003.TabIndex = 17
        Me.chkPriv_003.Text = "Execução"
        Me.chkPriv_003.UseVisualStyleBackColor = False
        '
        'chkPriv_002
        '
        Me.chkPriv_002.BackColor = System.Drawing.SystemColors.Control
        Me.chkPriv_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPriv_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPriv_002.Location = New System.Drawing.Point(8, 48)
        Me.chkPriv_002.Name = "chkPriv_002"
        Me.chkPriv_002.Size = New System.Drawing.Size(106, 16)
        Me.chkPriv_002.TabIndex = 16
        Me.chkPriv_002.Text = "Exclusão"
        Me.chkPriv_002.UseVisualStyleBackColor = False
        '
        'chkPriv_001
        '
        Me.chkPriv_001.BackColor = System.Drawing.SystemColors.Control
        Me.chkPriv_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPriv_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPriv_001.Location = New System.Drawing.Point(8, 32)
        Me.chkPriv_001.Name = "chkPriv_001"
        Me.chkPriv_001.Size = New System.Drawing.Size(138, 16)
        Me.chkPriv_001.TabIndex = 15
        Me.chkPriv_001.Text = "Inclusão/Alteração"
        Me.chkPriv_001.UseVisualStyleBackColor = False
        '
        'txCstDescr
        '
        Me.txCstDescr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCstDescr.Location = New System.Drawing.Point(12, 32)
        Me.txCstDescr.MaxLength = 30
        Me.txCstDescr.Name = "txCstDescr"
        Me.txCstDescr.Size = New System.Drawing.Size(265, 20)
        Me.txCstDescr.TabIndex = 9
        '
        'txCstTitulo
        '
        Me.txCstTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCstTitulo.Location = New System.Drawing.Point(12, 72)
        Me.txCstTitulo.MaxLength = 30
        Me.txCstTitulo.Name = "txCstTitulo"
        Me.txCstTitulo.Size = New System.Drawing.Size(265, 20)
        Me.txCstTitulo.TabIndex = 8
        '
        'txCstEXEC
        '
        Me.txCstEXEC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCstEXEC.Location = New System.Drawing.Point(12, 112)
        Me.txCstEXEC.MaxLength = 128
        Me.txCstEXEC.Name = "txCstEXEC"
        Me.txCstEXEC.Size = New System.Drawing.Size(265, 20)
        Me.txCstEXEC.TabIndex = 7
        '
        'txCstLCom
        '
        Me.txCstLCom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCstLCom.Location = New System.Drawing.Point(12, 192)
        Me.txCstLCom.MaxLength = 80
        Me.txCstLCom.Name = "txCstLCom"
        Me.txCstLCom.Size = New System.Drawing.Size(265, 20)
        Me.txCstLCom.TabIndex = 6
        '
        'cmdProcura
        '
        Me.cmdProcura.BackColor = System.Drawing.SystemColors.Control
        Me.cmdProcura.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdProcura.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdProcura.Location = New System.Drawing.Point(280, 111)
        Me.cmdProcura.Name = "cmdProcura"
        Me.cmdProcura.Size = New System.Drawing.Size(24, 22)
        Me.cmdProcura.TabIndex = 5
        Me.cmdProcura.Text = "..."
        Me.cmdProcura.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.Appearance = VB6AppearanceConstants.vb2D
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Window
		Me.Label4.BackStyle = VB6BackStyleConstants.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(84, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(155, 13)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "(Título no Menu Customização)"
        '
        'Label2
        '
        Me.Label2.Appearance = VB6AppearanceConstants.vb2D
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Window
		Me.Label2.BackStyle = VB6BackStyleConstants.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(9, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Identificação"
        '
        'Label6
        '
        Me.Label6.Appearance = VB6AppearanceConstants.vb2D
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Window
		Me.Label6.BackStyle = VB6BackStyleConstants.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label6.Location = New System.Drawing.Point(9, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(98, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Título do Programa"
        '
        'Label7
        '
        Me.Label7.Appearance = VB6AppearanceConstants.vb2D
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Window
		Me.Label7.BackStyle = VB6BackStyleConstants.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label7.Location = New System.Drawing.Point(9, 96)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(143, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Nome do arquivo executável"
        '
        'Label8
        '
        Me.Label8.Appearance = VB6AppearanceConstants.vb2D
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Window
		Me.Label8.BackStyle = VB6BackStyleConstants.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label8.Location = New System.Drawing.Point(9, 176)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(170, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Argumentos na Linha de Comando"
        '
        'CMDialog1
        '
        Me.CMDialog1.CancelError = True
        Me.CMDialog1.ColorDialog = Nothing
        Me.CMDialog1.FontDialog = Nothing
        Me.CMDialog1.FontSize = 0!
        Me.CMDialog1.MaxFileSize = CType(256, Short)
        Me.CMDialog1.Name = "CMDialog1"
        Me.CMDialog1.Name6 = "CMDialog1"
        Me.CMDialog1.OpenFileDialog = Nothing
        Me.CMDialog1.ParentForm = Me
        Me.CMDialog1.PrintDialog = Nothing
        Me.CMDialog1.SaveFileDialog = Nothing
        '
        'cbModulo
        '
        Me.cbModulo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbModulo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbModulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbModulo.Location = New System.Drawing.Point(56, 100)
        Me.cbModulo.Name = "cbModulo"
        Me.cbModulo.Size = New System.Drawing.Size(272, 21)
        Me.cbModulo.Style = VBRUN.ComboBoxConstants.vbComboDropDownList
        Me.cbModulo.TabIndex = 3
        '
        'List1
        '
        Me.List1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1.Location = New System.Drawing.Point(8, 144)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(321, 264)
        Me.List1.TabIndex = 0
        Me.List1.TabStop = False
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(657, 39)
        Me.CRTBAR1.TabIndex = 19
        '
        'Label9
        '
        Me.Label9.Appearance = VB6AppearanceConstants.vb2D
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Window
		Me.Label9.BackStyle = VB6BackStyleConstants.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label9.Location = New System.Drawing.Point(8, 103)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Módulo"
        '
        'Label1
        '
        Me.Label1.Appearance = VB6AppearanceConstants.vb2D
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Window
		Me.Label1.BackStyle = VB6BackStyleConstants.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(7, 128)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Customizações Registradas:"
        '
        'f76RegCustomizacao
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(657, 414)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.frEdicao)
        Me.Controls.Add(Me.cbModulo)
        Me.Controls.Add(Me.List1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label1)
        Me.HelpContextID = 90500000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(78, 74)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f76RegCustomizacao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Registro de Customização"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.frEdicao.ResumeLayout(False)
        Me.frEdicao.PerformLayout()
        Me.frPriv.ResumeLayout(False)
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
