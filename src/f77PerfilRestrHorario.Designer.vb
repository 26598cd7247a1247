Imports VBLibrary
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77PerfilRestrHorario
#Region "Windows Form Designer generated code "
	Private components As System.ComponentModel.IContainer
	Public WithEvents Picture1 As VB6PictureBox
	Public WithEvents Label1 As VB6Label
	Public WithEvents Label2 As VB6Label
	Public WithEvents stBar As VB6StatusBar
	Public WithEvents stBar_Control As System.Windows.Forms.StatusStrip
	Public WithEvents stBar_Panel1 As System.Windows.Forms.ToolStripStatusLabel
	Public WithEvents stBar_Panel2 As System.Windows.Forms.ToolStripStatusLabel
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
	Public WithEvents List1 As VB6ListBox
	Public WithEvents frEdicao As VB6Frame
	Public WithEvents Label3 As VB6Label
	Public WithEvents cbDia As VB6ComboBox
	Public WithEvents Label4 As VB6Label
	Public WithEvents txInicio As VB6TextBox
	Public WithEvents Label5 As VB6Label
	Public WithEvents txFim As VB6TextBox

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

	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.Picture1 = New VB6PictureBox()
		Me.Label1 = New VB6Label()
		Me.Label2 = New VB6Label()
		Me.stBar = New VB6StatusBar()
		Me.stBar_Control = New System.Windows.Forms.StatusStrip()
		Me.stBar_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
		Me.stBar_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
		Me.CRTBAR1 = New CRToolBar80.CRTBAR()
		Me.List1 = New VB6ListBox()
		Me.frEdicao = New VB6Frame()
		Me.Label3 = New VB6Label()
		Me.cbDia = New VB6ComboBox()
		Me.Label4 = New VB6Label()
		Me.txInicio = New VB6TextBox()
		Me.Label5 = New VB6Label()
		Me.txFim = New VB6TextBox()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Picture1.SuspendLayout()
		CType(Me.stBar, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.stBar_Control.SuspendLayout()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.frEdicao.SuspendLayout()
		Me.SuspendLayout()
		'
		'Picture1
		'
		Me.Picture1.BackColor = System.Drawing.SystemColors.Window
		Me.Picture1.BorderStyle = VB6BorderStyleConstants.FixedSingle
		Me.Picture1.Controls.Add(Me.Label1)
		Me.Picture1.Controls.Add(Me.Label2)
		Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Picture1.Location = New System.Drawing.Point(0, 0)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.Size = New System.Drawing.Size(460, 49)
		Me.Picture1.TabIndex = 0
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Location = New System.Drawing.Point(8, 4)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(130, 13)
		Me.Label1.Text = "Restrição de Horário"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(28, 24)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(380, 13)
		Me.Label2.Text = "Horários em que os usuários do perfil não têm acesso ao sistema."
		'
		'stBar
		'
		Me.stBar.Location = New System.Drawing.Point(0, 49)
		Me.stBar.Name = "stBar"
		Me.stBar.Size = New System.Drawing.Size(2, 2)
		Me.stBar.StatusStrip = Me.stBar_Control
		'
		'stBar_Control
		'
		Me.stBar_Control.Dock = System.Windows.Forms.DockStyle.Top
		Me.stBar_Control.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.stBar_Control.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stBar_Panel1, Me.stBar_Panel2})
		Me.stBar_Control.Location = New System.Drawing.Point(0, 49)
		Me.stBar_Control.Name = "stBar_Control"
		Me.stBar_Control.Size = New System.Drawing.Size(460, 22)
		Me.stBar_Control.TabIndex = 1
		'
		'stBar_Panel1
		'
		Me.stBar_Panel1.AutoSize = False
		Me.stBar_Panel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
		Me.stBar_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me.stBar_Panel1.Name = "stBar_Panel1"
		Me.stBar_Panel1.Size = New System.Drawing.Size(98, 17)
		Me.stBar_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.stBar_Panel1.ToolTipText = "Código do Perfil"
		'
		'stBar_Panel2
		'
		Me.stBar_Panel2.AutoSize = False
		Me.stBar_Panel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
		Me.stBar_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me.stBar_Panel2.Name = "stBar_Panel2"
		Me.stBar_Panel2.Size = New System.Drawing.Size(300, 17)
		Me.stBar_Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.stBar_Panel2.ToolTipText = "Nome do Perfil"
		'
		'CRTBAR1
		'
		Me.CRTBAR1.Align = VBRUN.AlignConstants.vbAlignTop
		Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
		Me.CRTBAR1.Location = New System.Drawing.Point(0, 71)
		Me.CRTBAR1.Name = "CRTBAR1"
		Me.CRTBAR1.Size = New System.Drawing.Size(460, 39)
		Me.CRTBAR1.TabIndex = 2
		'
		'List1
		'
		Me.List1.Location = New System.Drawing.Point(8, 118)
		Me.List1.Name = "List1"
		Me.List1.Size = New System.Drawing.Size(250, 199)
		Me.List1.TabIndex = 3
		'
		'frEdicao
		'
		Me.frEdicao.Controls.Add(Me.Label3)
		Me.frEdicao.Controls.Add(Me.cbDia)
		Me.frEdicao.Controls.Add(Me.Label4)
		Me.frEdicao.Controls.Add(Me.txInicio)
		Me.frEdicao.Controls.Add(Me.Label5)
		Me.frEdicao.Controls.Add(Me.txFim)
		Me.frEdicao.Enabled = False
		Me.frEdicao.Location = New System.Drawing.Point(266, 112)
		Me.frEdicao.Name = "frEdicao"
		Me.frEdicao.Size = New System.Drawing.Size(186, 205)
		Me.frEdicao.TabIndex = 4
		Me.frEdicao.TabStop = False
		Me.frEdicao.Text = "<>"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Location = New System.Drawing.Point(10, 18)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(80, 13)
		Me.Label3.Text = "Dia da Semana"
		'
		'cbDia
		'
		Me.cbDia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbDia.Location = New System.Drawing.Point(10, 34)
		Me.cbDia.Name = "cbDia"
		Me.cbDia.Size = New System.Drawing.Size(165, 21)
		Me.cbDia.TabIndex = 5
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Location = New System.Drawing.Point(10, 64)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(110, 13)
		Me.Label4.Text = "Início (HH:mm)"
		'
		'txInicio
		'
		Me.txInicio.Location = New System.Drawing.Point(10, 80)
		Me.txInicio.MaxLength = 5
		Me.txInicio.Name = "txInicio"
		Me.txInicio.Size = New System.Drawing.Size(60, 20)
		Me.txInicio.TabIndex = 6
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.Location = New System.Drawing.Point(10, 108)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(110, 13)
		Me.Label5.Text = "Fim (HH:mm)"
		'
		'txFim
		'
		Me.txFim.Location = New System.Drawing.Point(10, 124)
		Me.txFim.MaxLength = 5
		Me.txFim.Name = "txFim"
		Me.txFim.Size = New System.Drawing.Size(60, 20)
		Me.txFim.TabIndex = 7
		'
		'f77PerfilRestrHorario
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BorderStyle = VBRUN.FormBorderStyleConstants.vbFixedSingle
		Me.ClientSize = New System.Drawing.Size(460, 326)
		Me.Controls.Add(Me.frEdicao)
		Me.Controls.Add(Me.List1)
		Me.Controls.Add(Me.stBar)
		Me.Controls.Add(Me.CRTBAR1)
		Me.Controls.Add(Me.stBar_Control)
		Me.Controls.Add(Me.Picture1)
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.MaxButton = False
		Me.MinButton = False
		Me.Name = "f77PerfilRestrHorario"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Perfil"
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Picture1.ResumeLayout(False)
		Me.Picture1.PerformLayout()
		CType(Me.stBar, System.ComponentModel.ISupportInitialize).EndInit()
		Me.stBar_Control.ResumeLayout(False)
		Me.stBar_Control.PerformLayout()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.frEdicao.ResumeLayout(False)
		Me.frEdicao.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
