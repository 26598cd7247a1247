<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77ManutMenusPortal1
    Inherits VBLibrary.VB6Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        optExibeMenu = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optExibeMenu_000, optExibeMenu_001, optExibeMenu_002, optExibeMenu_003, optExibeMenu_004, optExibeMenu_005})
        Me.ObjectIsInitializing = False
    End Sub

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

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77ManutMenusPortal1))
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label13 = New VBLibrary.VB6Label()
        Me.Label12 = New VBLibrary.VB6Label()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.cbEmpresa = New VBLibrary.VB6ComboBox()
        Me.TWMenusPortal = New VBLibrary.VB6TreeView()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.fraExibir = New VBLibrary.VB6Frame()
        Me.optExibeMenu_005 = New VBLibrary.VB6OptionButton()
        Me.optExibeMenu_004 = New VBLibrary.VB6OptionButton()
        Me.optExibeMenu_003 = New VBLibrary.VB6OptionButton()
        Me.optExibeMenu_002 = New VBLibrary.VB6OptionButton()
        Me.optExibeMenu_001 = New VBLibrary.VB6OptionButton()
        Me.optExibeMenu_000 = New VBLibrary.VB6OptionButton()
        Me.TWMenusPortalTmp = New VBLibrary.VB6TreeView()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraExibir.SuspendLayout()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.VbFixedSingle
        Me.Picture1.Controls.Add(Me.Label13)
        Me.Picture1.Controls.Add(Me.Label12)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(622, 49)
        Me.Picture1.TabIndex = 13
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.BackStyle = VBLibrary.VB6BackStyleConstants.VbTransparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(8, 4)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(191, 13)
        Me.Label13.TabIndex = 15
        Me.Label13.Text = "Manutenção de Menus do Portal"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.BackStyle = VBLibrary.VB6BackStyleConstants.VbTransparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(32, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(219, 13)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "Permite alterar exibição de  menus do Portal. "
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(622, 39)
        Me.CRTBAR1.TabIndex = 12
        '
        'cbEmpresa
        '
        Me.cbEmpresa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbEmpresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbEmpresa.Location = New System.Drawing.Point(12, 127)
        Me.cbEmpresa.Name = "cbEmpresa"
        Me.cbEmpresa.Size = New System.Drawing.Size(593, 21)
        Me.cbEmpresa.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbEmpresa.TabIndex = 18
        '
        'TWMenusPortal
        '
        Me.TWMenusPortal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TWMenusPortal.Indent = 38
        Me.TWMenusPortal.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwAutomatic
        Me.TWMenusPortal.Location = New System.Drawing.Point(13, 156)
        Me.TWMenusPortal.Name = "TWMenusPortal"
        Me.TWMenusPortal.ShowRootLines = False
        Me.TWMenusPortal.Size = New System.Drawing.Size(369, 421)
        Me.TWMenusPortal.TabIndex = 16
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(9, 108)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Empresa:"
        '
        'fraExibir
        '
        Me.fraExibir.BackColor = System.Drawing.SystemColors.Control
        Me.fraExibir.Controls.Add(Me.optExibeMenu_005)
        Me.fraExibir.Controls.Add(Me.optExibeMenu_004)
        Me.fraExibir.Controls.Add(Me.optExibeMenu_003)
        Me.fraExibir.Controls.Add(Me.optExibeMenu_002)
        Me.fraExibir.Controls.Add(Me.optExibeMenu_001)
        Me.fraExibir.Controls.Add(Me.optExibeMenu_000)
        Me.fraExibir.Enabled = False
        Me.fraExibir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraExibir.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraExibir.Location = New System.Drawing.Point(388, 154)
        Me.fraExibir.Name = "fraExibir"
        Me.fraExibir.Size = New System.Drawing.Size(217, 184)
        Me.fraExibir.TabIndex = 19
        Me.fraExibir.TabStop = False
        Me.fraExibir.Text = "Exibir: "
        '
        'optExibeMenu_005
        '
        Me.optExibeMenu_005.BackColor = System.Drawing.SystemColors.Control
        Me.optExibeMenu_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optExibeMenu_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optExibeMenu_005.Location = New System.Drawing.Point(24, 144)
        Me.optExibeMenu_005.Name = "optExibeMenu_005"
        Me.optExibeMenu_005.Size = New System.Drawing.Size(188, 18)
        Me.optExibeMenu_005.TabIndex = 13
        Me.optExibeMenu_005.TabStop = True
        Me.optExibeMenu_005.Text = "Admin Portal"
        Me.ToolTip1.SetToolTip(Me.optExibeMenu_005, "Independe dos anteriores, se for Admin Portal exibe o menu.")
        Me.optExibeMenu_005.UseVisualStyleBackColor = False
        '
        'optExibeMenu_004
        '
        Me.optExibeMenu_004.BackColor = System.Drawing.SystemColors.Control
        Me.optExibeMenu_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optExibeMenu_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optExibeMenu_004.Location = New System.Drawing.Point(24, 120)
        Me.optExibeMenu_004.Name = "optExibeMenu_004"
        Me.optExibeMenu_004.Size = New System.Drawing.Size(188, 18)
        Me.optExibeMenu_004.TabIndex = 12
        Me.optExibeMenu_004.TabStop = True
        Me.optExibeMenu_004.Text = "Gestor e Ordenador"
        Me.ToolTip1.SetToolTip(Me.optExibeMenu_004, "Exibe só para Gestor e Ordenador geral (não só Gestor Ordenador) simultaneamente.")
        Me.optExibeMenu_004.UseVisualStyleBackColor = False
        '
        'optExibeMenu_003
        '
        Me.optExibeMenu_003.BackColor = System.Drawing.SystemColors.Control
        Me.optExibeMenu_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optExibeMenu_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optExibeMenu_003.Location = New System.Drawing.Point(24, 96)
        Me.optExibeMenu_003.Name = "optExibeMenu_003"
        Me.optExibeMenu_003.Size = New System.Drawing.Size(188, 18)
        Me.optExibeMenu_003.TabIndex = 11
        Me.optExibeMenu_003.TabStop = True
        Me.optExibeMenu_003.Text = "Ordenador/ Gestor Ordenador"
        Me.ToolTip1.SetToolTip(Me.optExibeMenu_003, "Exibe para todo Ordenador, independe se Gestor ou não.")
        Me.optExibeMenu_003.UseVisualStyleBackColor = False
        '
        'optExibeMenu_002
        '
        Me.optExibeMenu_002.BackColor = System.Drawing.SystemColors.Control
        Me.optExibeMenu_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optExibeMenu_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optExibeMenu_002.Location = New System.Drawing.Point(24, 72)
        Me.optExibeMenu_002.Name = "optExibeMenu_002"
        Me.optExibeMenu_002.Size = New System.Drawing.Size(172, 18)
        Me.optExibeMenu_002.TabIndex = 10
        Me.optExibeMenu_002.TabStop = True
        Me.optExibeMenu_002.Text = "Somente Gestor"
        Me.ToolTip1.SetToolTip(Me.optExibeMenu_002, "Exibe para somente gestores e não para colaborador não-gestor, (independe se ordena" & _
        "dor)")
        Me.optExibeMenu_002.UseVisualStyleBackColor = False
        '
        'optExibeMenu_001
        '
        Me.optExibeMenu_001.BackColor = System.Drawing.SystemColors.Control
        Me.optExibeMenu_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optExibeMenu_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optExibeMenu_001.Location = New System.Drawing.Point(24, 48)
        Me.optExibeMenu_001.Name = "optExibeMenu_001"
        Me.optExibeMenu_001.Size = New System.Drawing.Size(188, 18)
        Me.optExibeMenu_001.TabIndex = 9
        Me.optExibeMenu_001.TabStop = True
        Me.optExibeMenu_001.Text = "Todos"
        Me.ToolTip1.SetToolTip(Me.optExibeMenu_001, "Exibe o menu independente o usuário.")
        Me.optExibeMenu_001.UseVisualStyleBackColor = False
        '
        'optExibeMenu_000
        '
        Me.optExibeMenu_000.BackColor = System.Drawing.SystemColors.Control
        Me.optExibeMenu_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optExibeMenu_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optExibeMenu_000.Location = New System.Drawing.Point(24, 24)
        Me.optExibeMenu_000.Name = "optExibeMenu_000"
        Me.optExibeMenu_000.Size = New System.Drawing.Size(188, 18)
        Me.optExibeMenu_000.TabIndex = 8
        Me.optExibeMenu_000.TabStop = True
        Me.optExibeMenu_000.Text = "Não"
        Me.ToolTip1.SetToolTip(Me.optExibeMenu_000, "Não exibe o menu independente o usuário")
        Me.optExibeMenu_000.UseVisualStyleBackColor = False
        '
        'TWMenusPortalTmp
        '
        Me.TWMenusPortalTmp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TWMenusPortalTmp.Indent = 38
        Me.TWMenusPortalTmp.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwAutomatic
        Me.TWMenusPortalTmp.Location = New System.Drawing.Point(4, 156)
        Me.TWMenusPortalTmp.Name = "TWMenusPortalTmp"
        Me.TWMenusPortalTmp.ShowRootLines = False
        Me.TWMenusPortalTmp.Size = New System.Drawing.Size(369, 421)
        Me.TWMenusPortalTmp.TabIndex = 20
        Me.TWMenusPortalTmp.Visible = False
        '
        'f77ManutMenusPortal1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(622, 589)
        Me.Controls.Add(Me.fraExibir)
        Me.Controls.Add(Me.cbEmpresa)
        Me.Controls.Add(Me.TWMenusPortal)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.TWMenusPortalTmp)
        Me.HelpContextID = 90202000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(128, 92)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f77ManutMenusPortal1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Cadastros"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraExibir.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public optExibeMenu As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label13 As VBLibrary.VB6Label
    Public WithEvents Label12 As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents cbEmpresa As VBLibrary.VB6ComboBox
    Public WithEvents TWMenusPortal As VBLibrary.VB6TreeView
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents fraExibir As VBLibrary.VB6Frame
    Public WithEvents optExibeMenu_005 As VBLibrary.VB6OptionButton
    Public WithEvents optExibeMenu_004 As VBLibrary.VB6OptionButton
    Public WithEvents optExibeMenu_003 As VBLibrary.VB6OptionButton
    Public WithEvents optExibeMenu_002 As VBLibrary.VB6OptionButton
    Public WithEvents optExibeMenu_001 As VBLibrary.VB6OptionButton
    Public WithEvents optExibeMenu_000 As VBLibrary.VB6OptionButton
    Public WithEvents TWMenusPortalTmp As VBLibrary.VB6TreeView
End Class
