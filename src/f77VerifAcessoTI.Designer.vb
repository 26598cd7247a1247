<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77VerifAcessoTI
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77VerifAcessoTI))
        Me.cmdCancelaAcesso = New VBLibrary.VB6CommandButton()
        Me.cmdAcessa = New VBLibrary.VB6CommandButton()
        Me.VB6PictureBox1 = New VBLibrary.VB6PictureBox()
        Me.VB6Label2 = New VBLibrary.VB6Label()
        Me.VB6Label3 = New VBLibrary.VB6Label()
        Me.txSenhaAcessoTI = New VBLibrary.VB6TextBox()
        Me.VB6Label1 = New VBLibrary.VB6Label()
        CType(Me.VB6PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.VB6PictureBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancelaAcesso
        '
        Me.cmdCancelaAcesso.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancelaAcesso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelaAcesso.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancelaAcesso.Location = New System.Drawing.Point(139, 107)
        Me.cmdCancelaAcesso.Name = "cmdCancelaAcesso"
        Me.cmdCancelaAcesso.Size = New System.Drawing.Size(82, 21)
        Me.cmdCancelaAcesso.TabIndex = 2
        Me.cmdCancelaAcesso.Text = "&Cancelar"
        Me.cmdCancelaAcesso.UseVisualStyleBackColor = False
        '
        'cmdAcessa
        '
        Me.cmdAcessa.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAcessa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAcessa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAcessa.Location = New System.Drawing.Point(52, 107)
        Me.cmdAcessa.Name = "cmdAcessa"
        Me.cmdAcessa.Size = New System.Drawing.Size(82, 21)
        Me.cmdAcessa.TabIndex = 1
        Me.cmdAcessa.Text = "&Acessar"
        Me.cmdAcessa.UseVisualStyleBackColor = False
        '
        'VB6PictureBox1
        '
        Me.VB6PictureBox1.BackColor = System.Drawing.SystemColors.Window
        Me.VB6PictureBox1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.VB6PictureBox1.Controls.Add(Me.VB6Label2)
        Me.VB6PictureBox1.Controls.Add(Me.VB6Label3)
        Me.VB6PictureBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.VB6PictureBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VB6PictureBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.VB6PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.VB6PictureBox1.Name = "VB6PictureBox1"
        Me.VB6PictureBox1.Size = New System.Drawing.Size(272, 49)
        Me.VB6PictureBox1.TabIndex = 28
        '
        'VB6Label2
        '
        Me.VB6Label2.AutoSize = True
        Me.VB6Label2.BackColor = System.Drawing.SystemColors.Control
        Me.VB6Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.VB6Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VB6Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.VB6Label2.Location = New System.Drawing.Point(8, 8)
        Me.VB6Label2.Name = "VB6Label2"
        Me.VB6Label2.Size = New System.Drawing.Size(162, 13)
        Me.VB6Label2.TabIndex = 8
        Me.VB6Label2.Text = "Acesso Restrito ao Suporte"
        '
        'VB6Label3
        '
        Me.VB6Label3.AutoSize = True
        Me.VB6Label3.BackColor = System.Drawing.SystemColors.Control
        Me.VB6Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.VB6Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VB6Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.VB6Label3.Location = New System.Drawing.Point(28, 26)
        Me.VB6Label3.Name = "VB6Label3"
        Me.VB6Label3.Size = New System.Drawing.Size(207, 13)
        Me.VB6Label3.TabIndex = 9
        Me.VB6Label3.Text = "Informe abaixo a senha para acesso a tela"
        '
        'txSenhaAcessoTI
        '
        Me.txSenhaAcessoTI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txSenhaAcessoTI.Location = New System.Drawing.Point(53, 83)
        Me.txSenhaAcessoTI.MaxLength = 50
        Me.txSenhaAcessoTI.Name = "txSenhaAcessoTI"
        Me.txSenhaAcessoTI.PasswordChar_ = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txSenhaAcessoTI.Size = New System.Drawing.Size(167, 20)
        Me.txSenhaAcessoTI.TabIndex = 0
        '
        'VB6Label1
        '
        Me.VB6Label1.AutoSize = True
        Me.VB6Label1.BackColor = System.Drawing.SystemColors.Control
        Me.VB6Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VB6Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.VB6Label1.Location = New System.Drawing.Point(48, 65)
        Me.VB6Label1.Name = "VB6Label1"
        Me.VB6Label1.Size = New System.Drawing.Size(93, 13)
        Me.VB6Label1.TabIndex = 27
        Me.VB6Label1.Text = "Senha de acesso:"
        '
        'f77VerifAcessoTI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(272, 140)
        Me.Controls.Add(Me.cmdCancelaAcesso)
        Me.Controls.Add(Me.cmdAcessa)
        Me.Controls.Add(Me.VB6PictureBox1)
        Me.Controls.Add(Me.txSenhaAcessoTI)
        Me.Controls.Add(Me.VB6Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "f77VerifAcessoTI"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Humanus"
        CType(Me.VB6PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.VB6PictureBox1.ResumeLayout(False)
        Me.VB6PictureBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmdCancelaAcesso As VBLibrary.VB6CommandButton
    Public WithEvents cmdAcessa As VBLibrary.VB6CommandButton
    Public WithEvents VB6PictureBox1 As VBLibrary.VB6PictureBox
    Public WithEvents VB6Label2 As VBLibrary.VB6Label
    Public WithEvents VB6Label3 As VBLibrary.VB6Label
    Public WithEvents txSenhaAcessoTI As VBLibrary.VB6TextBox
    Public WithEvents VB6Label1 As VBLibrary.VB6Label
End Class
