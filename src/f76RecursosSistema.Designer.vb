<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76RecursosSistema
#Region "Windows Form Designer generated code "
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents OL1 As VBLibrary.VB6TreeView
    Public WithEvents frRecurso As VBLibrary.VB6Frame
    Public WithEvents frPriv As VBLibrary.VB6Frame
    Public chkPriv As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CheckBox)
    Public WithEvents chkPriv_001 As VBLibrary.VB6CheckBox
    Public WithEvents chkPriv_002 As VBLibrary.VB6CheckBox
    Public WithEvents chkPriv_003 As VBLibrary.VB6CheckBox
    Public WithEvents chkPriv_000 As VBLibrary.VB6CheckBox
    Public WithEvents Label9 As VBLibrary.VB6Label
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents lblRecurso As VBLibrary.VB6Label
    Public WithEvents lblModulo As VBLibrary.VB6Label
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        chkPriv = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CheckBox)(New VBLibrary.VB6CheckBox() {chkPriv_001, chkPriv_002, chkPriv_003, chkPriv_000})
        Me.ObjectIsInitializing = False
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76RecursosSistema))
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.Label2 = New VBLibrary.VB6Label
        Me.Label4 = New VBLibrary.VB6Label
        Me.OL1 = New VBLibrary.VB6TreeView
        Me.frRecurso = New VBLibrary.VB6Frame
        Me.frPriv = New VBLibrary.VB6Frame
        Me.chkPriv_001 = New VBLibrary.VB6CheckBox
        Me.chkPriv_002 = New VBLibrary.VB6CheckBox
        Me.chkPriv_003 = New VBLibrary.VB6CheckBox
        Me.chkPriv_000 = New VBLibrary.VB6CheckBox
        Me.Label9 = New VBLibrary.VB6Label
        Me.Label8 = New VBLibrary.VB6Label
        Me.Label5 = New VBLibrary.VB6Label
        Me.Label3 = New VBLibrary.VB6Label
        Me.lblRecurso = New VBLibrary.VB6Label
        Me.lblModulo = New VBLibrary.VB6Label
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.frRecurso.SuspendLayout()
        Me.frPriv.SuspendLayout()
        Me.SuspendLayout()
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(620, 39)
        Me.CRTBAR1.TabIndex = 16
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label2)
        Me.Picture1.Controls.Add(Me.Label4)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(620, 49)
        Me.Picture1.TabIndex = 13
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(12, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(126, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Recursos do Sistema"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(24, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(431, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Relação atualizada dos Recursos do Sistema. Apenas os Módulos instalados são list" & _
            "ados."
        '
        'OL1
        '
        Me.OL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OL1.Indent = 38
        Me.OL1.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwAutomatic
        Me.OL1.Location = New System.Drawing.Point(4, 92)
        Me.OL1.Name = "OL1"
        Me.OL1.ShowRootLines = False
        Me.OL1.Size = New System.Drawing.Size(345, 485)
        Me.OL1.TabIndex = 12
        '
        'frRecurso
        '
        Me.frRecurso.BackColor = System.Drawing.SystemColors.Control
        Me.frRecurso.Controls.Add(Me.frPriv)
        Me.frRecurso.Controls.Add(Me.lblRecurso)
        Me.frRecurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frRecurso.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frRecurso.Location = New System.Drawing.Point(360, 116)
        Me.frRecurso.Name = "frRecurso"
        Me.frRecurso.Size = New System.Drawing.Size(249, 141)
        Me.frRecurso.TabIndex = 0
        Me.frRecurso.TabStop = False
        Me.frRecurso.Text = "Nível de Acesso para:"
        '
        'frPriv
        '
        Me.frPriv.BackColor = System.Drawing.SystemColors.Control
        Me.frPriv.Controls.Add(Me.chkPriv_001)
        Me.frPriv.Controls.Add(Me.chkPriv_002)
        Me.frPriv.Controls.Add(Me.chkPriv_003)
        Me.frPriv.Controls.Add(Me.chkPriv_000)
        Me.frPriv.Controls.Add(Me.Label9)
        Me.frPriv.Controls.Add(Me.Label8)
        Me.frPriv.Controls.Add(Me.Label5)
        Me.frPriv.Controls.Add(Me.Label3)
        Me.frPriv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frPriv.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frPriv.Location = New System.Drawing.Point(12, 48)
        Me.frPriv.Name = "frPriv"
        Me.frPriv.Size = New System.Drawing.Size(225, 85)
        Me.frPriv.TabIndex = 2
        Me.frPriv.TabStop = False
        Me.frPriv.Text = "Privilégios Aplicáveis"
        '
        'chkPriv_001
        '
        Me.chkPriv_001.BackColor = System.Drawing.SystemColors.Control
        Me.chkPriv_001.Enabled = False
        Me.chkPriv_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPriv_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPriv_001.Location = New System.Drawing.Point(12, 32)
        Me.chkPriv_001.Name = "chkPriv_001"
        Me.chkPriv_001.Size = New System.Drawing.Size(17, 13)
        Me.chkPriv_001.TabIndex = 6
        Me.chkPriv_001.UseVisualStyleBackColor = False
        '
        'chkPriv_002
        '
        Me.chkPriv_002.BackColor = System.Drawing.SystemColors.Control
        Me.chkPriv_002.Enabled = False
        Me.chkPriv_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPriv_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPriv_002.Location = New System.Drawing.Point(12, 48)
        Me.chkPriv_002.Name = "chkPriv_002"
        Me.chkPriv_002.Size = New System.Drawing.Size(17, 13)
        Me.chkPriv_002.TabIndex = 5
        Me.chkPriv_002.UseVisualStyleBackColor = False
        '
        'chkPriv_003
        '
        Me.chkPriv_003.BackColor = System.Drawing.SystemColors.Control
        Me.chkPriv_003.Enabled = False
        Me.chkPriv_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPriv_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPriv_003.Location = New System.Drawing.Point(12, 64)
        Me.chkPriv_003.Name = "chkPriv_003"
        Me.chkPriv_003.Size = New System.Drawing.Size(17, 13)
        Me.chkPriv_003.TabIndex = 4
        Me.chkPriv_003.UseVisualStyleBackColor = False
        '
        'chkPriv_000
        '
        Me.chkPriv_000.BackColor = System.Drawing.SystemColors.Control
        Me.chkPriv_000.Enabled = False
        Me.chkPriv_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPriv_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPriv_000.Location = New System.Drawing.Point(12, 16)
        Me.chkPriv_000.Name = "chkPriv_000"
        Me.chkPriv_000.Size = New System.Drawing.Size(17, 13)
        Me.chkPriv_000.TabIndex = 3
        Me.chkPriv_000.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(36, 64)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(55, 13)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Execução"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(36, 48)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 13)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Exclusão"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(36, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(97, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Inclusão/Alteração"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(36, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Acesso/Consulta"
        '
        'lblRecurso
        '
        Me.lblRecurso.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.lblRecurso.BackColor = System.Drawing.Color.Black
        Me.lblRecurso.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblRecurso.DataField = "recDescricao"
        Me.lblRecurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecurso.ForeColor = System.Drawing.Color.Red
        Me.lblRecurso.Location = New System.Drawing.Point(12, 16)
        Me.lblRecurso.Name = "lblRecurso"
        Me.lblRecurso.Size = New System.Drawing.Size(217, 13)
        Me.lblRecurso.TabIndex = 1
        Me.lblRecurso.Text = "xxxx"
        '
        'lblModulo
        '
        Me.lblModulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblModulo.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblModulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModulo.ForeColor = System.Drawing.Color.Blue
        Me.lblModulo.Location = New System.Drawing.Point(360, 92)
        Me.lblModulo.Name = "lblModulo"
        Me.lblModulo.Size = New System.Drawing.Size(249, 19)
        Me.lblModulo.TabIndex = 11
        '
        'f76RecursosSistema
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(620, 584)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.OL1)
        Me.Controls.Add(Me.frRecurso)
        Me.Controls.Add(Me.lblModulo)
        Me.HelpContextID = 900204000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(87, 59)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f76RecursosSistema"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Cadastros"
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.frRecurso.ResumeLayout(False)
        Me.frPriv.ResumeLayout(False)
        Me.frPriv.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
