Imports VBLibrary
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77InfoSessao
#Region "Windows Form Designer generated code "
	Private components As System.ComponentModel.IContainer
	Public WithEvents Picture1 As VB6PictureBox
	Public WithEvents frSessao As VB6Frame
	Public WithEvents cmdOK As VB6CommandButton
	Public WithEvents Label1 As VB6Label
	Public WithEvents Label2 As VB6Label
	Public WithEvents Label3 As VB6Label
	Public WithEvents lblVersao As VB6Label
	Public WithEvents Label4 As VB6Label
	Public WithEvents lblUsuario As VB6Label
	Public WithEvents Label5 As VB6Label
	Public WithEvents lblNivel As VB6Label
	Public WithEvents Label6 As VB6Label
	Public WithEvents lblFonteDados As VB6Label
	Public WithEvents Label7 As VB6Label
	Public WithEvents lblBancoDados As VB6Label
	Public WithEvents Label8 As VB6Label
	Public WithEvents lblEstacao As VB6Label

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
		Me.frSessao = New VB6Frame()
		Me.cmdOK = New VB6CommandButton()
		Me.Label1 = New VB6Label()
		Me.Label2 = New VB6Label()
		Me.Label3 = New VB6Label()
		Me.lblVersao = New VB6Label()
		Me.Label4 = New VB6Label()
		Me.lblUsuario = New VB6Label()
		Me.Label5 = New VB6Label()
		Me.lblNivel = New VB6Label()
		Me.Label6 = New VB6Label()
		Me.lblFonteDados = New VB6Label()
		Me.Label7 = New VB6Label()
		Me.lblBancoDados = New VB6Label()
		Me.Label8 = New VB6Label()
		Me.lblEstacao = New VB6Label()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Picture1.SuspendLayout()
		Me.frSessao.SuspendLayout()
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
		Me.Picture1.Size = New System.Drawing.Size(368, 49)
		Me.Picture1.TabIndex = 0
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Location = New System.Drawing.Point(8, 4)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(200, 13)
		Me.Label1.Text = "Sobre o Gerenciador do Sistema"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(28, 24)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(300, 13)
		Me.Label2.Text = "Versão do programa e dados da sessão em uso."
		'
		'frSessao
		'
		Me.frSessao.Controls.Add(Me.Label3)
		Me.frSessao.Controls.Add(Me.lblVersao)
		Me.frSessao.Controls.Add(Me.Label4)
		Me.frSessao.Controls.Add(Me.lblUsuario)
		Me.frSessao.Controls.Add(Me.Label5)
		Me.frSessao.Controls.Add(Me.lblNivel)
		Me.frSessao.Controls.Add(Me.Label6)
		Me.frSessao.Controls.Add(Me.lblFonteDados)
		Me.frSessao.Controls.Add(Me.Label7)
		Me.frSessao.Controls.Add(Me.lblBancoDados)
		Me.frSessao.Controls.Add(Me.Label8)
		Me.frSessao.Controls.Add(Me.lblEstacao)
		Me.frSessao.Location = New System.Drawing.Point(8, 56)
		Me.frSessao.Name = "frSessao"
		Me.frSessao.Size = New System.Drawing.Size(352, 144)
		Me.frSessao.TabIndex = 1
		Me.frSessao.TabStop = False
		Me.frSessao.Text = "Sessão"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Location = New System.Drawing.Point(10, 20)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(90, 13)
		Me.Label3.Text = "Versão:"
		'
		'lblVersao
		'
		Me.lblVersao.ForeColor = System.Drawing.Color.Blue
		Me.lblVersao.Location = New System.Drawing.Point(110, 20)
		Me.lblVersao.Name = "lblVersao"
		Me.lblVersao.Size = New System.Drawing.Size(230, 13)
		Me.lblVersao.Text = ""
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Location = New System.Drawing.Point(10, 40)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(90, 13)
		Me.Label4.Text = "Usuário:"
		'
		'lblUsuario
		'
		Me.lblUsuario.ForeColor = System.Drawing.Color.Blue
		Me.lblUsuario.Location = New System.Drawing.Point(110, 40)
		Me.lblUsuario.Name = "lblUsuario"
		Me.lblUsuario.Size = New System.Drawing.Size(230, 13)
		Me.lblUsuario.Text = ""
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.Location = New System.Drawing.Point(10, 60)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(90, 13)
		Me.Label5.Text = "Nível:"
		'
		'lblNivel
		'
		Me.lblNivel.ForeColor = System.Drawing.Color.Blue
		Me.lblNivel.Location = New System.Drawing.Point(110, 60)
		Me.lblNivel.Name = "lblNivel"
		Me.lblNivel.Size = New System.Drawing.Size(230, 13)
		Me.lblNivel.Text = ""
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.Location = New System.Drawing.Point(10, 80)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(90, 13)
		Me.Label6.Text = "Fonte de Dados:"
		'
		'lblFonteDados
		'
		Me.lblFonteDados.ForeColor = System.Drawing.Color.Blue
		Me.lblFonteDados.Location = New System.Drawing.Point(110, 80)
		Me.lblFonteDados.Name = "lblFonteDados"
		Me.lblFonteDados.Size = New System.Drawing.Size(230, 13)
		Me.lblFonteDados.Text = ""
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.Location = New System.Drawing.Point(10, 100)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(90, 13)
		Me.Label7.Text = "Banco de Dados:"
		'
		'lblBancoDados
		'
		Me.lblBancoDados.ForeColor = System.Drawing.Color.Blue
		Me.lblBancoDados.Location = New System.Drawing.Point(110, 100)
		Me.lblBancoDados.Name = "lblBancoDados"
		Me.lblBancoDados.Size = New System.Drawing.Size(230, 13)
		Me.lblBancoDados.Text = ""
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.Location = New System.Drawing.Point(10, 120)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(90, 13)
		Me.Label8.Text = "Estação:"
		'
		'lblEstacao
		'
		Me.lblEstacao.ForeColor = System.Drawing.Color.Blue
		Me.lblEstacao.Location = New System.Drawing.Point(110, 120)
		Me.lblEstacao.Name = "lblEstacao"
		Me.lblEstacao.Size = New System.Drawing.Size(230, 13)
		Me.lblEstacao.Text = ""
		'
		'cmdOK
		'
		Me.cmdOK.Location = New System.Drawing.Point(278, 208)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.Size = New System.Drawing.Size(82, 23)
		Me.cmdOK.TabIndex = 2
		Me.cmdOK.Text = "&OK"
		Me.cmdOK.UseVisualStyleBackColor = False
		'
		'f77InfoSessao
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BorderStyle = VBRUN.FormBorderStyleConstants.vbFixedSingle
		Me.ClientSize = New System.Drawing.Size(368, 240)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.frSessao)
		Me.Controls.Add(Me.Picture1)
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.MaxButton = False
		Me.MinButton = False
		Me.Name = "f77InfoSessao"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Sobre o Gerenciador do Sistema"
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Picture1.ResumeLayout(False)
		Me.Picture1.PerformLayout()
		Me.frSessao.ResumeLayout(False)
		Me.ResumeLayout(False)
	End Sub
#End Region
End Class
