<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77Configura
    Inherits VBLibrary.VB6Form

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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77Configura))
        Me.DirList1 = New CRDirList80.DirList
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.Picture2 = New VBLibrary.VB6PictureBox
        Me.Label7 = New VBLibrary.VB6Label
        Me.Label15 = New VBLibrary.VB6Label
        Me.SSTab1 = New VBLibrary.VB6SSTab
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage
        Me.Frame2 = New VBLibrary.VB6Frame
        Me.chkDsnInformado = New VBLibrary.VB6CheckBox
        Me.Label1 = New VBLibrary.VB6Label
        Me.txDSNRelats = New VBLibrary.VB6TextBox
        Me.txUsuario = New VBLibrary.VB6TextBox
        Me.cmdRelConexoes = New VBLibrary.VB6CommandButton
        Me.lblDSNRelat = New VBLibrary.VB6Label
        Me.lblUserDef = New VBLibrary.VB6Label
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage
        Me.Frame3 = New VBLibrary.VB6Frame
        Me.txDirSistema = New VBLibrary.VB6TextBox
        Me.cmdProcuraSis = New VBLibrary.VB6CommandButton
        Me.txDirTemp = New VBLibrary.VB6TextBox
        Me.cmdProcuraTmp = New VBLibrary.VB6CommandButton
        Me.Label8 = New VBLibrary.VB6Label
        Me.Label3 = New VBLibrary.VB6Label
        Me.Frame1 = New VBLibrary.VB6Frame
        Me.chkMostraTituloToolbar = New VBLibrary.VB6CheckBox
        Me.txTpPesDefault = New VBLibrary.VB6TextBox
        Me.chkConfirmaEncerraMod = New VBLibrary.VB6CheckBox
        Me.Label6 = New VBLibrary.VB6Label
        CType(Me.DirList1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture2.SuspendLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SSTab1_TabPage1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DirList1
        '
        Me.DirList1.BackColor = System.Drawing.SystemColors.Control
        Me.DirList1.BackgroundImage = CType(resources.GetObject("DirList1.BackgroundImage"), System.Drawing.Image)
        Me.DirList1.CR_Diretorio = ""
        Me.DirList1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DirList1.InvisibleAtRuntime = True
        Me.DirList1.Location = New System.Drawing.Point(368, 80)
        Me.DirList1.Name = "DirList1"
        Me.DirList1.Size = New System.Drawing.Size(26, 24)
        Me.DirList1.TabIndex = 0
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(450, 39)
        Me.CRTBAR1.TabIndex = 10
        '
        'Picture2
        '
        Me.Picture2.BackColor = System.Drawing.SystemColors.Window
        Me.Picture2.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture2.Controls.Add(Me.Label7)
        Me.Picture2.Controls.Add(Me.Label15)
        Me.Picture2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture2.Location = New System.Drawing.Point(0, 0)
        Me.Picture2.Name = "Picture2"
        Me.Picture2.Size = New System.Drawing.Size(450, 49)
        Me.Picture2.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(148, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Configuração do Sistema"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(28, 28)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(376, 13)
        Me.Label15.TabIndex = 9
        Me.Label15.Text = "Opções de configuração do sistema. Conexão exige privilégios de Supervisor. "
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(8, 92)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(433, 261)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 0
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 6
        Me.SSTab1.TabMaxWidth = 0
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.Frame2)
        Me.SSTab1_TabPage0.Controls.Add(Me.txDSNRelats)
        Me.SSTab1_TabPage0.Controls.Add(Me.txUsuario)
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdRelConexoes)
        Me.SSTab1_TabPage0.Controls.Add(Me.lblDSNRelat)
        Me.SSTab1_TabPage0.Controls.Add(Me.lblUserDef)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(425, 233)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Conexão"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.chkDsnInformado)
        Me.Frame2.Controls.Add(Me.Label1)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(4, 120)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(417, 93)
        Me.Frame2.TabIndex = 22
        Me.Frame2.TabStop = False
        '
        'chkDsnInformado
        '
        Me.chkDsnInformado.BackColor = System.Drawing.SystemColors.Control
        Me.chkDsnInformado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDsnInformado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDsnInformado.Location = New System.Drawing.Point(12, 11)
        Me.chkDsnInformado.Name = "chkDsnInformado"
        Me.chkDsnInformado.Size = New System.Drawing.Size(401, 33)
        Me.chkDsnInformado.TabIndex = 23
        Me.chkDsnInformado.Text = "Determinação da fonte de dados (DSN) através da digitação direta do nome da fonte" & _
            " quando houver mais de uma cadastrada."
        Me.chkDsnInformado.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(9, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(405, 42)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "O padrão é usar a opção acima desmarcada, situação na qual quando houver mais de " & _
            "uma fonte cadastrada, é exibida uma lista, bastando ao usuário clicar na fonte d" & _
            "esejada."
        '
        'txDSNRelats
        '
        Me.txDSNRelats.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDSNRelats.Location = New System.Drawing.Point(8, 24)
        Me.txDSNRelats.Name = "txDSNRelats"
        Me.txDSNRelats.Size = New System.Drawing.Size(221, 20)
        Me.txDSNRelats.TabIndex = 19
        '
        'txUsuario
        '
        Me.txUsuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txUsuario.Location = New System.Drawing.Point(8, 64)
        Me.txUsuario.MaxLength = 15
        Me.txUsuario.Name = "txUsuario"
        Me.txUsuario.Size = New System.Drawing.Size(101, 20)
        Me.txUsuario.TabIndex = 0
        '
        'cmdRelConexoes
        '
        Me.cmdRelConexoes.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRelConexoes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRelConexoes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRelConexoes.Location = New System.Drawing.Point(8, 92)
        Me.cmdRelConexoes.Name = "cmdRelConexoes"
        Me.cmdRelConexoes.Size = New System.Drawing.Size(131, 21)
        Me.cmdRelConexoes.TabIndex = 1
        Me.cmdRelConexoes.Text = "&Relação de Conexões"
        Me.cmdRelConexoes.UseVisualStyleBackColor = False
        '
        'lblDSNRelat
        '
        Me.lblDSNRelat.AutoSize = True
        Me.lblDSNRelat.BackColor = System.Drawing.SystemColors.Control
        Me.lblDSNRelat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDSNRelat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDSNRelat.Location = New System.Drawing.Point(6, 8)
        Me.lblDSNRelat.Name = "lblDSNRelat"
        Me.lblDSNRelat.Size = New System.Drawing.Size(228, 13)
        Me.lblDSNRelat.TabIndex = 20
        Me.lblDSNRelat.Text = "Fonte de Dados (DSN) para relatório (opcional)"
        '
        'lblUserDef
        '
        Me.lblUserDef.AutoSize = True
        Me.lblUserDef.BackColor = System.Drawing.SystemColors.Control
        Me.lblUserDef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserDef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUserDef.Location = New System.Drawing.Point(6, 48)
        Me.lblUserDef.Name = "lblUserDef"
        Me.lblUserDef.Size = New System.Drawing.Size(80, 13)
        Me.lblUserDef.TabIndex = 18
        Me.lblUserDef.Text = "Usuário Default"
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.Frame3)
        Me.SSTab1_TabPage1.Controls.Add(Me.Frame1)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(425, 233)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Aplicativo"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.txDirSistema)
        Me.Frame3.Controls.Add(Me.cmdProcuraSis)
        Me.Frame3.Controls.Add(Me.txDirTemp)
        Me.Frame3.Controls.Add(Me.cmdProcuraTmp)
        Me.Frame3.Controls.Add(Me.Label8)
        Me.Frame3.Controls.Add(Me.Label3)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(5, 8)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(417, 113)
        Me.Frame3.TabIndex = 12
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Diretórios"
        '
        'txDirSistema
        '
        Me.txDirSistema.Enabled = False
        Me.txDirSistema.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDirSistema.Location = New System.Drawing.Point(8, 32)
        Me.txDirSistema.MaxLength = 128
        Me.txDirSistema.Name = "txDirSistema"
        Me.txDirSistema.Size = New System.Drawing.Size(377, 20)
        Me.txDirSistema.TabIndex = 14
        '
        'cmdProcuraSis
        '
        Me.cmdProcuraSis.BackColor = System.Drawing.SystemColors.Control
        Me.cmdProcuraSis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdProcuraSis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdProcuraSis.Location = New System.Drawing.Point(388, 31)
        Me.cmdProcuraSis.Name = "cmdProcuraSis"
        Me.cmdProcuraSis.Size = New System.Drawing.Size(24, 22)
        Me.cmdProcuraSis.TabIndex = 2
        Me.cmdProcuraSis.Text = "..."
        Me.cmdProcuraSis.UseVisualStyleBackColor = False
        '
        'txDirTemp
        '
        Me.txDirTemp.Enabled = False
        Me.txDirTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDirTemp.Location = New System.Drawing.Point(8, 80)
        Me.txDirTemp.MaxLength = 128
        Me.txDirTemp.Name = "txDirTemp"
        Me.txDirTemp.Size = New System.Drawing.Size(377, 20)
        Me.txDirTemp.TabIndex = 13
        '
        'cmdProcuraTmp
        '
        Me.cmdProcuraTmp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdProcuraTmp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdProcuraTmp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdProcuraTmp.Location = New System.Drawing.Point(388, 79)
        Me.cmdProcuraTmp.Name = "cmdProcuraTmp"
        Me.cmdProcuraTmp.Size = New System.Drawing.Size(24, 22)
        Me.cmdProcuraTmp.TabIndex = 3
        Me.cmdProcuraTmp.Text = "..."
        Me.cmdProcuraTmp.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(5, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(244, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Diretório da Aplicação (Programas, Relatórios, etc)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(5, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(239, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Diretório de Trabalho (exige direitos de gravação)"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.chkMostraTituloToolbar)
        Me.Frame1.Controls.Add(Me.txTpPesDefault)
        Me.Frame1.Controls.Add(Me.chkConfirmaEncerraMod)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(5, 122)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(417, 109)
        Me.Frame1.TabIndex = 11
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Preferências"
        '
        'chkMostraTituloToolbar
        '
        Me.chkMostraTituloToolbar.BackColor = System.Drawing.SystemColors.Control
        Me.chkMostraTituloToolbar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMostraTituloToolbar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMostraTituloToolbar.Location = New System.Drawing.Point(8, 76)
        Me.chkMostraTituloToolbar.Name = "chkMostraTituloToolbar"
        Me.chkMostraTituloToolbar.Size = New System.Drawing.Size(305, 17)
        Me.chkMostraTituloToolbar.TabIndex = 21
        Me.chkMostraTituloToolbar.Text = "Mostra Titulo na barra de botões (ToolBar) das telas"
        Me.chkMostraTituloToolbar.UseVisualStyleBackColor = False
        '
        'txTpPesDefault
        '
        Me.txTpPesDefault.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txTpPesDefault.Location = New System.Drawing.Point(128, 20)
        Me.txTpPesDefault.MaxLength = 2
        Me.txTpPesDefault.Name = "txTpPesDefault"
        Me.txTpPesDefault.Size = New System.Drawing.Size(41, 20)
        Me.txTpPesDefault.TabIndex = 4
        '
        'chkConfirmaEncerraMod
        '
        Me.chkConfirmaEncerraMod.BackColor = System.Drawing.SystemColors.Control
        Me.chkConfirmaEncerraMod.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkConfirmaEncerraMod.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkConfirmaEncerraMod.Location = New System.Drawing.Point(8, 52)
        Me.chkConfirmaEncerraMod.Name = "chkConfirmaEncerraMod"
        Me.chkConfirmaEncerraMod.Size = New System.Drawing.Size(321, 17)
        Me.chkConfirmaEncerraMod.TabIndex = 5
        Me.chkConfirmaEncerraMod.Text = "Pede confirmação ao encerrar módulos"
        Me.chkConfirmaEncerraMod.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(117, 13)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Tipo de Pessoa padrão"
        '
        'f77Configura
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(450, 362)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture2)
        Me.Controls.Add(Me.DirList1)
        Me.Controls.Add(Me.SSTab1)
        Me.HelpContextID = 90301000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(166, 118)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f77Configura"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Configurações"
        CType(Me.DirList1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture2.ResumeLayout(False)
        Me.Picture2.PerformLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        Me.SSTab1_TabPage0.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents DirList1 As CRDirList80.DirList
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Picture2 As VBLibrary.VB6PictureBox
    Public WithEvents Label15 As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents chkDsnInformado As VBLibrary.VB6CheckBox
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents txDSNRelats As VBLibrary.VB6TextBox
    Public WithEvents txUsuario As VBLibrary.VB6TextBox
    Public WithEvents cmdRelConexoes As VBLibrary.VB6CommandButton
    Public WithEvents lblDSNRelat As VBLibrary.VB6Label
    Public WithEvents lblUserDef As VBLibrary.VB6Label
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents Frame3 As VBLibrary.VB6Frame
    Public WithEvents txDirSistema As VBLibrary.VB6TextBox
    Public WithEvents cmdProcuraSis As VBLibrary.VB6CommandButton
    Public WithEvents txDirTemp As VBLibrary.VB6TextBox
    Public WithEvents cmdProcuraTmp As VBLibrary.VB6CommandButton
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents chkMostraTituloToolbar As VBLibrary.VB6CheckBox
    Public WithEvents txTpPesDefault As VBLibrary.VB6TextBox
    Public WithEvents chkConfirmaEncerraMod As VBLibrary.VB6CheckBox
    Public WithEvents Label6 As VBLibrary.VB6Label
End Class
