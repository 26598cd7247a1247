<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76Usuarios
    Inherits VBLibrary.VB6Form
    Public opTpUsuario As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Private components As System.ComponentModel.IContainer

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

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76Usuarios))
        Me.cmdTipoAprovador = New VBLibrary.VB6CommandButton
        Me.chkSomenteAtivos = New VBLibrary.VB6CheckBox
        Me.frEdicao = New VBLibrary.VB6Frame
        Me.chkAdmAtu = New VBLibrary.VB6CheckBox
        Me.txEmailUsuario = New VBLibrary.VB6TextBox
        Me.frTipoUsuario = New VBLibrary.VB6Frame
        Me.opTpUsuario_000 = New VBLibrary.VB6OptionButton
        Me.opTpUsuario_001 = New VBLibrary.VB6OptionButton
        Me.PL1 = New CRPLst80.PL
        Me.cmdPerfilInclui = New VBLibrary.VB6CommandButton
        Me.cmdPerfilExclui = New VBLibrary.VB6CommandButton
        Me.List2 = New VBLibrary.VB6ListBox
        Me.chkInativo = New VBLibrary.VB6CheckBox
        Me.frValSenha = New VBLibrary.VB6Frame
        Me.txValidadeMinima = New VBLibrary.VB6TextBox
        Me.chkTrocaProxAcesso = New VBLibrary.VB6CheckBox
        Me.txPrazoValidade = New VBLibrary.VB6TextBox
        Me.chkTipoValidade = New VBLibrary.VB6CheckBox
        Me.Label8 = New VBLibrary.VB6Label
        Me.Label6 = New VBLibrary.VB6Label
        Me.Label5 = New VBLibrary.VB6Label
        Me.Label3 = New VBLibrary.VB6Label
        Me.txUsrID = New VBLibrary.VB6TextBox
        Me.txUsrNome = New VBLibrary.VB6TextBox
        Me.txSenha = New VBLibrary.VB6TextBox
        Me.lblEmailUsuario = New VBLibrary.VB6Label
        Me.Label7 = New VBLibrary.VB6Label
        Me.Label1 = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        Me.Label4 = New VBLibrary.VB6Label
        Me.lblSenha = New VBLibrary.VB6Label
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.Label13 = New VBLibrary.VB6Label
        Me.Label12 = New VBLibrary.VB6Label
        Me.List1 = New VBLibrary.VB6ListBox
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.frEdicao.SuspendLayout()
        Me.frTipoUsuario.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frValSenha.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdTipoAprovador
        '
        Me.cmdTipoAprovador.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTipoAprovador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTipoAprovador.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTipoAprovador.Location = New System.Drawing.Point(10, 378)
        Me.cmdTipoAprovador.Name = "cmdTipoAprovador"
        Me.cmdTipoAprovador.Size = New System.Drawing.Size(153, 21)
        Me.cmdTipoAprovador.TabIndex = 33
        Me.cmdTipoAprovador.Text = "Tipo de Aprovador"
        Me.cmdTipoAprovador.UseVisualStyleBackColor = False
        Me.cmdTipoAprovador.Visible = False
        '
        'chkSomenteAtivos
        '
        Me.chkSomenteAtivos.BackColor = System.Drawing.SystemColors.Control
        Me.chkSomenteAtivos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSomenteAtivos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSomenteAtivos.Location = New System.Drawing.Point(9, 94)
        Me.chkSomenteAtivos.Name = "chkSomenteAtivos"
        Me.chkSomenteAtivos.Size = New System.Drawing.Size(152, 17)
        Me.chkSomenteAtivos.TabIndex = 32
        Me.chkSomenteAtivos.Text = "Exibe somente ativas"
        Me.chkSomenteAtivos.UseVisualStyleBackColor = False
        '
        'frEdicao
        '
        Me.frEdicao.BackColor = System.Drawing.SystemColors.Control
        Me.frEdicao.Controls.Add(Me.chkAdmAtu)
        Me.frEdicao.Controls.Add(Me.txEmailUsuario)
        Me.frEdicao.Controls.Add(Me.frTipoUsuario)
        Me.frEdicao.Controls.Add(Me.PL1)
        Me.frEdicao.Controls.Add(Me.cmdPerfilInclui)
        Me.frEdicao.Controls.Add(Me.cmdPerfilExclui)
        Me.frEdicao.Controls.Add(Me.List2)
        Me.frEdicao.Controls.Add(Me.chkInativo)
        Me.frEdicao.Controls.Add(Me.frValSenha)
        Me.frEdicao.Controls.Add(Me.txUsrID)
        Me.frEdicao.Controls.Add(Me.txUsrNome)
        Me.frEdicao.Controls.Add(Me.txSenha)
        Me.frEdicao.Controls.Add(Me.lblEmailUsuario)
        Me.frEdicao.Controls.Add(Me.Label7)
        Me.frEdicao.Controls.Add(Me.Label1)
        Me.frEdicao.Controls.Add(Me.Label2)
        Me.frEdicao.Controls.Add(Me.Label4)
        Me.frEdicao.Controls.Add(Me.lblSenha)
        Me.frEdicao.Enabled = False
        Me.frEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEdicao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEdicao.Location = New System.Drawing.Point(172, 92)
        Me.frEdicao.Name = "frEdicao"
        Me.frEdicao.Size = New System.Drawing.Size(781, 309)
        Me.frEdicao.TabIndex = 16
        Me.frEdicao.TabStop = False
        Me.frEdicao.Text = "<>"
        '
        'chkAdmAtu
        '
        Me.chkAdmAtu.BackColor = System.Drawing.SystemColors.Control
        Me.chkAdmAtu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAdmAtu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAdmAtu.Location = New System.Drawing.Point(360, 276)
        Me.chkAdmAtu.Name = "chkAdmAtu"
        Me.chkAdmAtu.Size = New System.Drawing.Size(211, 17)
        Me.chkAdmAtu.TabIndex = 32
        Me.chkAdmAtu.Text = "Administra atualizações do sistema"
        Me.chkAdmAtu.UseVisualStyleBackColor = False
        Me.chkAdmAtu.Visible = False
        '
        'txEmailUsuario
        '
        Me.txEmailUsuario.DataField = "usrNome"
        Me.txEmailUsuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEmailUsuario.HelpContextID = 1410
        Me.txEmailUsuario.Location = New System.Drawing.Point(8, 152)
        Me.txEmailUsuario.MaxLength = 70
        Me.txEmailUsuario.Name = "txEmailUsuario"
        Me.txEmailUsuario.Size = New System.Drawing.Size(341, 20)
        Me.txEmailUsuario.TabIndex = 3
        '
        'frTipoUsuario
        '
        Me.frTipoUsuario.BackColor = System.Drawing.SystemColors.Control
        Me.frTipoUsuario.Controls.Add(Me.opTpUsuario_000)
        Me.frTipoUsuario.Controls.Add(Me.opTpUsuario_001)
        Me.frTipoUsuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frTipoUsuario.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frTipoUsuario.Location = New System.Drawing.Point(600, 12)
        Me.frTipoUsuario.Name = "frTipoUsuario"
        Me.frTipoUsuario.Size = New System.Drawing.Size(169, 39)
        Me.frTipoUsuario.TabIndex = 28
        Me.frTipoUsuario.TabStop = False
        Me.frTipoUsuario.Text = "Tipo de Usuário"
        '
        'opTpUsuario_000
        '
        Me.opTpUsuario_000.BackColor = System.Drawing.SystemColors.Control
        Me.opTpUsuario_000.Checked = True
        Me.opTpUsuario_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTpUsuario_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpUsuario_000.Location = New System.Drawing.Point(20, 16)
        Me.opTpUsuario_000.Name = "opTpUsuario_000"
        Me.opTpUsuario_000.Size = New System.Drawing.Size(68, 16)
        Me.opTpUsuario_000.TabIndex = 30
        Me.opTpUsuario_000.TabStop = True
        Me.opTpUsuario_000.Text = "Sistema"
        Me.opTpUsuario_000.UseVisualStyleBackColor = False
        '
        'opTpUsuario_001
        '
        Me.opTpUsuario_001.BackColor = System.Drawing.SystemColors.Control
        Me.opTpUsuario_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTpUsuario_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpUsuario_001.Location = New System.Drawing.Point(92, 16)
        Me.opTpUsuario_001.Name = "opTpUsuario_001"
        Me.opTpUsuario_001.Size = New System.Drawing.Size(68, 16)
        Me.opTpUsuario_001.TabIndex = 29
        Me.opTpUsuario_001.TabStop = True
        Me.opTpUsuario_001.Text = "Controle"
        Me.opTpUsuario_001.UseVisualStyleBackColor = False
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(364, 36)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 29
        '
        'cmdPerfilInclui
        '
        Me.cmdPerfilInclui.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPerfilInclui.Enabled = False
        Me.cmdPerfilInclui.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPerfilInclui.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPerfilInclui.Location = New System.Drawing.Point(708, 276)
        Me.cmdPerfilInclui.Name = "cmdPerfilInclui"
        Me.cmdPerfilInclui.Size = New System.Drawing.Size(62, 21)
        Me.cmdPerfilInclui.TabIndex = 9
        Me.cmdPerfilInclui.Text = "&Inclui"
        Me.cmdPerfilInclui.UseVisualStyleBackColor = False
        '
        'cmdPerfilExclui
        '
        Me.cmdPerfilExclui.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPerfilExclui.Enabled = False
        Me.cmdPerfilExclui.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPerfilExclui.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPerfilExclui.Location = New System.Drawing.Point(642, 276)
        Me.cmdPerfilExclui.Name = "cmdPerfilExclui"
        Me.cmdPerfilExclui.Size = New System.Drawing.Size(62, 21)
        Me.cmdPerfilExclui.TabIndex = 10
        Me.cmdPerfilExclui.Text = "E&xclui"
        Me.cmdPerfilExclui.UseVisualStyleBackColor = False
        '
        'List2
        '
        Me.List2.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List2.ItemHeight = 15
        Me.List2.Location = New System.Drawing.Point(360, 68)
        Me.List2.Name = "List2"
        Me.List2.Size = New System.Drawing.Size(409, 199)
        Me.List2.TabIndex = 25
        '
        'chkInativo
        '
        Me.chkInativo.BackColor = System.Drawing.SystemColors.Control
        Me.chkInativo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkInativo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkInativo.Location = New System.Drawing.Point(268, 32)
        Me.chkInativo.Name = "chkInativo"
        Me.chkInativo.Size = New System.Drawing.Size(97, 17)
        Me.chkInativo.TabIndex = 8
        Me.chkInativo.Text = "Desabilitado"
        Me.chkInativo.UseVisualStyleBackColor = False
        '
        'frValSenha
        '
        Me.frValSenha.BackColor = System.Drawing.SystemColors.Control
        Me.frValSenha.Controls.Add(Me.txValidadeMinima)
        Me.frValSenha.Controls.Add(Me.chkTrocaProxAcesso)
        Me.frValSenha.Controls.Add(Me.txPrazoValidade)
        Me.frValSenha.Controls.Add(Me.chkTipoValidade)
        Me.frValSenha.Controls.Add(Me.Label8)
        Me.frValSenha.Controls.Add(Me.Label6)
        Me.frValSenha.Controls.Add(Me.Label5)
        Me.frValSenha.Controls.Add(Me.Label3)
        Me.frValSenha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frValSenha.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frValSenha.Location = New System.Drawing.Point(49, 180)
        Me.frValSenha.Name = "frValSenha"
        Me.frValSenha.Size = New System.Drawing.Size(262, 121)
        Me.frValSenha.TabIndex = 21
        Me.frValSenha.TabStop = False
        Me.frValSenha.Text = "Validade da Senha"
        '
        'txValidadeMinima
        '
        Me.txValidadeMinima.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txValidadeMinima.Location = New System.Drawing.Point(88, 40)
        Me.txValidadeMinima.Multiline = True
        Me.txValidadeMinima.Name = "txValidadeMinima"
        Me.txValidadeMinima.Size = New System.Drawing.Size(57, 19)
        Me.txValidadeMinima.TabIndex = 5
        Me.txValidadeMinima.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkTrocaProxAcesso
        '
        Me.chkTrocaProxAcesso.BackColor = System.Drawing.SystemColors.Control
        Me.chkTrocaProxAcesso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTrocaProxAcesso.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTrocaProxAcesso.Location = New System.Drawing.Point(8, 96)
        Me.chkTrocaProxAcesso.Name = "chkTrocaProxAcesso"
        Me.chkTrocaProxAcesso.Size = New System.Drawing.Size(247, 17)
        Me.chkTrocaProxAcesso.TabIndex = 7
        Me.chkTrocaProxAcesso.Text = "Senha deve ser alterada no próximo acesso"
        Me.chkTrocaProxAcesso.UseVisualStyleBackColor = False
        '
        'txPrazoValidade
        '
        Me.txPrazoValidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txPrazoValidade.Location = New System.Drawing.Point(88, 68)
        Me.txPrazoValidade.Multiline = True
        Me.txPrazoValidade.Name = "txPrazoValidade"
        Me.txPrazoValidade.Size = New System.Drawing.Size(57, 19)
        Me.txPrazoValidade.TabIndex = 6
        Me.txPrazoValidade.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkTipoValidade
        '
        Me.chkTipoValidade.BackColor = System.Drawing.SystemColors.Control
        Me.chkTipoValidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTipoValidade.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTipoValidade.Location = New System.Drawing.Point(8, 18)
        Me.chkTipoValidade.Name = "chkTipoValidade"
        Me.chkTipoValidade.Size = New System.Drawing.Size(130, 16)
        Me.chkTipoValidade.TabIndex = 4
        Me.chkTipoValidade.Text = "Permanente"
        Me.chkTipoValidade.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(156, 44)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(29, 13)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "dias."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 43)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 13)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "Válida Mínima"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(156, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 13)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "dias."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 13)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Válida Máxima"
        '
        'txUsrID
        '
        Me.txUsrID.Enabled = False
        Me.txUsrID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txUsrID.HelpContextID = 1710
        Me.txUsrID.Location = New System.Drawing.Point(8, 32)
        Me.txUsrID.MaxLength = 15
        Me.txUsrID.Name = "txUsrID"
        Me.txUsrID.Size = New System.Drawing.Size(218, 20)
        Me.txUsrID.TabIndex = 0
        '
        'txUsrNome
        '
        Me.txUsrNome.DataField = "usrNome"
        Me.txUsrNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txUsrNome.HelpContextID = 1410
        Me.txUsrNome.Location = New System.Drawing.Point(8, 72)
        Me.txUsrNome.MaxLength = 40
        Me.txUsrNome.Name = "txUsrNome"
        Me.txUsrNome.Size = New System.Drawing.Size(341, 20)
        Me.txUsrNome.TabIndex = 1
        '
        'txSenha
        '
        Me.txSenha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txSenha.HelpContextID = 1720
        Me.txSenha.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txSenha.Location = New System.Drawing.Point(8, 112)
        Me.txSenha.MaxLength = 10
        Me.txSenha.Name = "txSenha"
        Me.txSenha.PasswordChar_ = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txSenha.Size = New System.Drawing.Size(93, 20)
        Me.txSenha.TabIndex = 2
        '
        'lblEmailUsuario
        '
        Me.lblEmailUsuario.Appearance = VBLibrary.VB6AppearanceConstants.vb6Flat
        Me.lblEmailUsuario.AutoSize = True
        Me.lblEmailUsuario.BackColor = System.Drawing.SystemColors.Window
        Me.lblEmailUsuario.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.lblEmailUsuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmailUsuario.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblEmailUsuario.Location = New System.Drawing.Point(6, 136)
        Me.lblEmailUsuario.Name = "lblEmailUsuario"
        Me.lblEmailUsuario.Size = New System.Drawing.Size(86, 13)
        Me.lblEmailUsuario.TabIndex = 31
        Me.lblEmailUsuario.Text = "Email do Usuário"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(357, 52)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 13)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "Perfis Associados"
        '
        'Label1
        '
        Me.Label1.Appearance = VBLibrary.VB6AppearanceConstants.vb6Flat
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Window
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(6, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(122, 13)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Identificação do Usuário"
        '
        'Label2
        '
        Me.Label2.Appearance = VBLibrary.VB6AppearanceConstants.vb6Flat
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Window
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(6, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 13)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Nome do Usuário"
        '
        'Label4
        '
        Me.Label4.Appearance = VBLibrary.VB6AppearanceConstants.vb6Flat
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Window
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label4.Location = New System.Drawing.Point(6, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Senha"
        '
        'lblSenha
        '
        Me.lblSenha.Appearance = VBLibrary.VB6AppearanceConstants.vb6Flat
        Me.lblSenha.AutoSize = True
        Me.lblSenha.BackColor = System.Drawing.SystemColors.Window
        Me.lblSenha.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.lblSenha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSenha.ForeColor = System.Drawing.Color.Blue
        Me.lblSenha.Location = New System.Drawing.Point(44, 96)
        Me.lblSenha.Name = "lblSenha"
        Me.lblSenha.Size = New System.Drawing.Size(138, 13)
        Me.lblSenha.TabIndex = 17
        Me.lblSenha.Text = "(De 6 a 10 letras ou dígitos)"
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vb6FixedSingle
        Me.Picture1.Controls.Add(Me.Label13)
        Me.Picture1.Controls.Add(Me.Label12)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(960, 49)
        Me.Picture1.TabIndex = 13
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(8, 4)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(128, 13)
        Me.Label13.TabIndex = 15
        Me.Label13.Text = "Cadastro de Usuários"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(32, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(387, 13)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "Cadastro dos Usuários do Sistema. O Supervisor é cadastrado automaticamente."
        '
        'List1
        '
        Me.List1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1.Location = New System.Drawing.Point(8, 112)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(157, 290)
        Me.List1.TabIndex = 11
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(960, 39)
        Me.CRTBAR1.TabIndex = 12
        '
        'f76Usuarios
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(960, 410)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.cmdTipoAprovador)
        Me.Controls.Add(Me.chkSomenteAtivos)
        Me.Controls.Add(Me.frEdicao)
        Me.Controls.Add(Me.List1)
        Me.HelpContextID = 90202000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(128, 92)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f76Usuarios"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Cadastros"
        Me.frEdicao.ResumeLayout(False)
        Me.frEdicao.PerformLayout()
        Me.frTipoUsuario.ResumeLayout(False)
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frValSenha.ResumeLayout(False)
        Me.frValSenha.PerformLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents cmdTipoAprovador As VBLibrary.VB6CommandButton
    Public WithEvents chkSomenteAtivos As VBLibrary.VB6CheckBox
    Public WithEvents frEdicao As VBLibrary.VB6Frame
    Public WithEvents txEmailUsuario As VBLibrary.VB6TextBox
    Public WithEvents frTipoUsuario As VBLibrary.VB6Frame
    Public WithEvents opTpUsuario_000 As VBLibrary.VB6OptionButton
    Public WithEvents opTpUsuario_001 As VBLibrary.VB6OptionButton
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents cmdPerfilInclui As VBLibrary.VB6CommandButton
    Public WithEvents cmdPerfilExclui As VBLibrary.VB6CommandButton
    Public WithEvents List2 As VBLibrary.VB6ListBox
    Public WithEvents chkInativo As VBLibrary.VB6CheckBox
    Public WithEvents frValSenha As VBLibrary.VB6Frame
    Public WithEvents txValidadeMinima As VBLibrary.VB6TextBox
    Public WithEvents chkTrocaProxAcesso As VBLibrary.VB6CheckBox
    Public WithEvents txPrazoValidade As VBLibrary.VB6TextBox
    Public WithEvents chkTipoValidade As VBLibrary.VB6CheckBox
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents txUsrID As VBLibrary.VB6TextBox
    Public WithEvents txUsrNome As VBLibrary.VB6TextBox
    Public WithEvents txSenha As VBLibrary.VB6TextBox
    Public WithEvents lblEmailUsuario As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents lblSenha As VBLibrary.VB6Label
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label13 As VBLibrary.VB6Label
    Public WithEvents Label12 As VBLibrary.VB6Label
    Public WithEvents List1 As VBLibrary.VB6ListBox
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents chkAdmAtu As VBLibrary.VB6CheckBox
End Class
