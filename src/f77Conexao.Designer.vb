<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77Conexao
    Inherits VBLibrary.VB6Form

    'Form outdoes System.Windows.Forms.Form e substitui o método dispose para limpar a lista de componentes.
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
    Public optMetodo As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77Conexao))
        Me.List1 = New VBLibrary.VB6ListBox
        Me.frEdicao = New VBLibrary.VB6Frame
        Me.chkDefault = New VBLibrary.VB6CheckBox
        Me.cmdODBCMgr = New VBLibrary.VB6CommandButton
        Me.cbTipoBD = New VBLibrary.VB6ComboBox
        Me.txUsrPWD = New VBLibrary.VB6TextBox
        Me.txUsrID = New VBLibrary.VB6TextBox
        Me.chkDSNCnxSegura = New VBLibrary.VB6CheckBox
        Me.optMetodo_000 = New VBLibrary.VB6OptionButton
        Me.optMetodo_001 = New VBLibrary.VB6OptionButton
        Me.cbDSN = New VBLibrary.VB6ComboBox
        Me.txNomeFonte = New VBLibrary.VB6TextBox
        Me.lblTipoBD = New VBLibrary.VB6Label
        Me.Label16 = New VBLibrary.VB6Label
        Me.lblUsrPwd = New VBLibrary.VB6Label
        Me.lblUsrID = New VBLibrary.VB6Label
        Me.Picture2 = New VBLibrary.VB6PictureBox
        Me.Label11 = New VBLibrary.VB6Label
        Me.lblDescricao = New VBLibrary.VB6Label
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.frACCEdita = New VBLibrary.VB6Frame
        Me.txACCPath = New VBLibrary.VB6TextBox
        Me.Label15 = New VBLibrary.VB6Label
        Me.frSQLEdita = New VBLibrary.VB6Frame
        Me.txServer = New VBLibrary.VB6TextBox
        Me.txISProtocolo = New VBLibrary.VB6TextBox
        Me.chkUseSPAppRole = New VBLibrary.VB6CheckBox
        Me.chkPersisteSI = New VBLibrary.VB6CheckBox
        Me.Label9 = New VBLibrary.VB6Label
        Me.Label18 = New VBLibrary.VB6Label
        Me.frORAEdita = New VBLibrary.VB6Frame
        Me.chkSetOLEDBNET = New VBLibrary.VB6CheckBox
        Me.Label1 = New VBLibrary.VB6Label
        Me.Label13 = New VBLibrary.VB6Label
        Me.frEdicao.SuspendLayout()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture2.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frACCEdita.SuspendLayout()
        Me.frSQLEdita.SuspendLayout()
        Me.frORAEdita.SuspendLayout()
        Me.SuspendLayout()
        '
        'List1
        '
        Me.List1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1.Location = New System.Drawing.Point(8, 108)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(253, 238)
        Me.List1.TabIndex = 31
        Me.List1.TabStop = False
        '
        'frEdicao
        '
        Me.frEdicao.BackColor = System.Drawing.SystemColors.Control
        Me.frEdicao.Controls.Add(Me.chkDefault)
        Me.frEdicao.Controls.Add(Me.cmdODBCMgr)
        Me.frEdicao.Controls.Add(Me.cbTipoBD)
        Me.frEdicao.Controls.Add(Me.txUsrPWD)
        Me.frEdicao.Controls.Add(Me.txUsrID)
        Me.frEdicao.Controls.Add(Me.chkDSNCnxSegura)
        Me.frEdicao.Controls.Add(Me.optMetodo_000)
        Me.frEdicao.Controls.Add(Me.optMetodo_001)
        Me.frEdicao.Controls.Add(Me.cbDSN)
        Me.frEdicao.Controls.Add(Me.txNomeFonte)
        Me.frEdicao.Controls.Add(Me.lblTipoBD)
        Me.frEdicao.Controls.Add(Me.Label16)
        Me.frEdicao.Controls.Add(Me.lblUsrPwd)
        Me.frEdicao.Controls.Add(Me.lblUsrID)
        Me.frEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEdicao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEdicao.Location = New System.Drawing.Point(272, 102)
        Me.frEdicao.Name = "frEdicao"
        Me.frEdicao.Size = New System.Drawing.Size(293, 185)
        Me.frEdicao.TabIndex = 19
        Me.frEdicao.TabStop = False
        Me.frEdicao.Text = "<...>"
        '
        'chkDefault
        '
        Me.chkDefault.BackColor = System.Drawing.SystemColors.Control
        Me.chkDefault.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDefault.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDefault.Location = New System.Drawing.Point(176, 164)
        Me.chkDefault.Name = "chkDefault"
        Me.chkDefault.Size = New System.Drawing.Size(109, 16)
        Me.chkDefault.TabIndex = 8
        Me.chkDefault.Text = "Conexao Default"
        Me.chkDefault.UseVisualStyleBackColor = False
        '
        'cmdODBCMgr
        '
        Me.cmdODBCMgr.BackColor = System.Drawing.SystemColors.Control
        Me.cmdODBCMgr.Enabled = False
        Me.cmdODBCMgr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdODBCMgr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdODBCMgr.Location = New System.Drawing.Point(163, 42)
        Me.cmdODBCMgr.Name = "cmdODBCMgr"
        Me.cmdODBCMgr.Size = New System.Drawing.Size(115, 21)
        Me.cmdODBCMgr.TabIndex = 32
        Me.cmdODBCMgr.Text = "&Gerenciador ODBC"
        Me.cmdODBCMgr.UseVisualStyleBackColor = False
        '
        'cbTipoBD
        '
        Me.cbTipoBD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTipoBD.Enabled = False
        Me.cbTipoBD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTipoBD.Location = New System.Drawing.Point(95, 16)
        Me.cbTipoBD.Name = "cbTipoBD"
        Me.cbTipoBD.Size = New System.Drawing.Size(182, 21)
        Me.cbTipoBD.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbTipoBD.TabIndex = 0
        Me.cbTipoBD.TabStop = False
        '
        'txUsrPWD
        '
        Me.txUsrPWD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txUsrPWD.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txUsrPWD.Location = New System.Drawing.Point(96, 140)
        Me.txUsrPWD.MaxLength = 25
        Me.txUsrPWD.Name = "txUsrPWD"
        Me.txUsrPWD.PasswordChar_ = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txUsrPWD.Size = New System.Drawing.Size(153, 20)
        Me.txUsrPWD.TabIndex = 6
        '
        'txUsrID
        '
        Me.txUsrID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txUsrID.Location = New System.Drawing.Point(96, 116)
        Me.txUsrID.MaxLength = 15
        Me.txUsrID.Name = "txUsrID"
        Me.txUsrID.Size = New System.Drawing.Size(153, 20)
        Me.txUsrID.TabIndex = 5
        '
        'chkDSNCnxSegura
        '
        Me.chkDSNCnxSegura.BackColor = System.Drawing.SystemColors.Control
        Me.chkDSNCnxSegura.Enabled = False
        Me.chkDSNCnxSegura.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDSNCnxSegura.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDSNCnxSegura.Location = New System.Drawing.Point(65, 164)
        Me.chkDSNCnxSegura.Name = "chkDSNCnxSegura"
        Me.chkDSNCnxSegura.Size = New System.Drawing.Size(105, 17)
        Me.chkDSNCnxSegura.TabIndex = 7
        Me.chkDSNCnxSegura.Text = "Conexão Segura"
        Me.chkDSNCnxSegura.UseVisualStyleBackColor = False
        '
        'optMetodo_000
        '
        Me.optMetodo_000.BackColor = System.Drawing.SystemColors.Control
        Me.optMetodo_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optMetodo_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optMetodo_000.Location = New System.Drawing.Point(20, 40)
        Me.optMetodo_000.Name = "optMetodo_000"
        Me.optMetodo_000.Size = New System.Drawing.Size(57, 23)
        Me.optMetodo_000.TabIndex = 1
        Me.optMetodo_000.TabStop = True
        Me.optMetodo_000.Text = "O&DBC"
        Me.optMetodo_000.UseVisualStyleBackColor = False
        '
        'optMetodo_001
        '
        Me.optMetodo_001.BackColor = System.Drawing.SystemColors.Control
        Me.optMetodo_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optMetodo_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optMetodo_001.Location = New System.Drawing.Point(84, 44)
        Me.optMetodo_001.Name = "optMetodo_001"
        Me.optMetodo_001.Size = New System.Drawing.Size(61, 18)
        Me.optMetodo_001.TabIndex = 2
        Me.optMetodo_001.TabStop = True
        Me.optMetodo_001.Text = "O&LEDB"
        Me.optMetodo_001.UseVisualStyleBackColor = False
        '
        'cbDSN
        '
        Me.cbDSN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDSN.Enabled = False
        Me.cbDSN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDSN.Location = New System.Drawing.Point(96, 68)
        Me.cbDSN.Name = "cbDSN"
        Me.cbDSN.Size = New System.Drawing.Size(181, 21)
        Me.cbDSN.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbDSN.TabIndex = 3
        '
        'txNomeFonte
        '
        Me.txNomeFonte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNomeFonte.Location = New System.Drawing.Point(96, 92)
        Me.txNomeFonte.MaxLength = 25
        Me.txNomeFonte.Name = "txNomeFonte"
        Me.txNomeFonte.Size = New System.Drawing.Size(153, 20)
        Me.txNomeFonte.TabIndex = 4
        '
        'lblTipoBD
        '
        Me.lblTipoBD.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.lblTipoBD.AutoSize = True
        Me.lblTipoBD.BackColor = System.Drawing.SystemColors.Window
        Me.lblTipoBD.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblTipoBD.Enabled = False
        Me.lblTipoBD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipoBD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTipoBD.Location = New System.Drawing.Point(15, 19)
        Me.lblTipoBD.Name = "lblTipoBD"
        Me.lblTipoBD.Size = New System.Drawing.Size(75, 13)
        Me.lblTipoBD.TabIndex = 23
        Me.lblTipoBD.Text = "Modelo do BD"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(12, 71)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(83, 13)
        Me.Label16.TabIndex = 22
        Me.Label16.Text = "Fonte de Dados"
        '
        'lblUsrPwd
        '
        Me.lblUsrPwd.AutoSize = True
        Me.lblUsrPwd.BackColor = System.Drawing.SystemColors.Control
        Me.lblUsrPwd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUsrPwd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUsrPwd.Location = New System.Drawing.Point(56, 143)
        Me.lblUsrPwd.Name = "lblUsrPwd"
        Me.lblUsrPwd.Size = New System.Drawing.Size(38, 13)
        Me.lblUsrPwd.TabIndex = 21
        Me.lblUsrPwd.Text = "Senha"
        '
        'lblUsrID
        '
        Me.lblUsrID.AutoSize = True
        Me.lblUsrID.BackColor = System.Drawing.SystemColors.Control
        Me.lblUsrID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUsrID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUsrID.Location = New System.Drawing.Point(26, 119)
        Me.lblUsrID.Name = "lblUsrID"
        Me.lblUsrID.Size = New System.Drawing.Size(68, 13)
        Me.lblUsrID.TabIndex = 20
        Me.lblUsrID.Text = "Identificação"
        '
        'Picture2
        '
        Me.Picture2.BackColor = System.Drawing.SystemColors.Window
        Me.Picture2.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture2.Controls.Add(Me.Label11)
        Me.Picture2.Controls.Add(Me.lblDescricao)
        Me.Picture2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture2.Location = New System.Drawing.Point(0, 0)
        Me.Picture2.Name = "Picture2"
        Me.Picture2.Size = New System.Drawing.Size(573, 49)
        Me.Picture2.TabIndex = 15
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(8, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(131, 13)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "Relação de Conexões"
        '
        'lblDescricao
        '
        Me.lblDescricao.AutoSize = True
        Me.lblDescricao.BackColor = System.Drawing.SystemColors.Control
        Me.lblDescricao.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblDescricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescricao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDescricao.Location = New System.Drawing.Point(12, 28)
        Me.lblDescricao.Name = "lblDescricao"
        Me.lblDescricao.Size = New System.Drawing.Size(300, 13)
        Me.lblDescricao.TabIndex = 16
        Me.lblDescricao.Text = "Relação de DSNs (ODBC) ou Conexões OLEDB cadastrados."
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(573, 39)
        Me.CRTBAR1.TabIndex = 18
        '
        'frACCEdita
        '
        Me.frACCEdita.BackColor = System.Drawing.SystemColors.Control
        Me.frACCEdita.Controls.Add(Me.txACCPath)
        Me.frACCEdita.Controls.Add(Me.Label15)
        Me.frACCEdita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frACCEdita.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frACCEdita.Location = New System.Drawing.Point(0, 4)
        Me.frACCEdita.Name = "frACCEdita"
        Me.frACCEdita.Size = New System.Drawing.Size(293, 61)
        Me.frACCEdita.TabIndex = 28
        Me.frACCEdita.TabStop = False
        Me.frACCEdita.Text = "MS Access(R)"
        Me.frACCEdita.Visible = False
        '
        'txACCPath
        '
        Me.txACCPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txACCPath.Location = New System.Drawing.Point(8, 35)
        Me.txACCPath.MaxLength = 256
        Me.txACCPath.Name = "txACCPath"
        Me.txACCPath.Size = New System.Drawing.Size(277, 20)
        Me.txACCPath.TabIndex = 14
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(8, 19)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(87, 13)
        Me.Label15.TabIndex = 29
        Me.Label15.Text = "Banco de Dados"
        '
        'frSQLEdita
        '
        Me.frSQLEdita.BackColor = System.Drawing.SystemColors.Control
        Me.frSQLEdita.Controls.Add(Me.txServer)
        Me.frSQLEdita.Controls.Add(Me.txISProtocolo)
        Me.frSQLEdita.Controls.Add(Me.chkUseSPAppRole)
        Me.frSQLEdita.Controls.Add(Me.chkPersisteSI)
        Me.frSQLEdita.Controls.Add(Me.Label9)
        Me.frSQLEdita.Controls.Add(Me.Label18)
        Me.frSQLEdita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frSQLEdita.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frSQLEdita.Location = New System.Drawing.Point(272, 309)
        Me.frSQLEdita.Name = "frSQLEdita"
        Me.frSQLEdita.Size = New System.Drawing.Size(293, 97)
        Me.frSQLEdita.TabIndex = 24
        Me.frSQLEdita.TabStop = False
        Me.frSQLEdita.Text = "SQL Server(R)"
        Me.frSQLEdita.Visible = False
        '
        'txServer
        '
        Me.txServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txServer.Location = New System.Drawing.Point(12, 32)
        Me.txServer.MaxLength = 40
        Me.txServer.Name = "txServer"
        Me.txServer.Size = New System.Drawing.Size(153, 20)
        Me.txServer.TabIndex = 9
        '
        'txISProtocolo
        '
        Me.txISProtocolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txISProtocolo.Location = New System.Drawing.Point(184, 32)
        Me.txISProtocolo.MaxLength = 15
        Me.txISProtocolo.Name = "txISProtocolo"
        Me.txISProtocolo.Size = New System.Drawing.Size(65, 20)
        Me.txISProtocolo.TabIndex = 10
        '
        'chkUseSPAppRole
        '
        Me.chkUseSPAppRole.BackColor = System.Drawing.SystemColors.Control
        Me.chkUseSPAppRole.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseSPAppRole.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUseSPAppRole.Location = New System.Drawing.Point(12, 72)
        Me.chkUseSPAppRole.Name = "chkUseSPAppRole"
        Me.chkUseSPAppRole.Size = New System.Drawing.Size(109, 17)
        Me.chkUseSPAppRole.TabIndex = 12
        Me.chkUseSPAppRole.Text = "Usa SPAppRole"
        Me.chkUseSPAppRole.UseVisualStyleBackColor = False
        '
        'chkPersisteSI
        '
        Me.chkPersisteSI.BackColor = System.Drawing.SystemColors.Control
        Me.chkPersisteSI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPersisteSI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPersisteSI.Location = New System.Drawing.Point(12, 56)
        Me.chkPersisteSI.Name = "chkPersisteSI"
        Me.chkPersisteSI.Size = New System.Drawing.Size(137, 17)
        Me.chkPersisteSI.TabIndex = 11
        Me.chkPersisteSI.Text = "Mantém Inf. Segurança"
        Me.chkPersisteSI.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(9, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(46, 13)
        Me.Label9.TabIndex = 26
        Me.Label9.Text = "Servidor"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(181, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(65, 13)
        Me.Label18.TabIndex = 25
        Me.Label18.Text = "Protocolo IS"
        '
        'frORAEdita
        '
        Me.frORAEdita.BackColor = System.Drawing.SystemColors.Control
        Me.frORAEdita.Controls.Add(Me.chkSetOLEDBNET)
        Me.frORAEdita.Controls.Add(Me.frACCEdita)
        Me.frORAEdita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frORAEdita.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frORAEdita.Location = New System.Drawing.Point(272, 296)
        Me.frORAEdita.Name = "frORAEdita"
        Me.frORAEdita.Size = New System.Drawing.Size(293, 61)
        Me.frORAEdita.TabIndex = 27
        Me.frORAEdita.TabStop = False
        Me.frORAEdita.Text = "Oracle(R)"
        Me.frORAEdita.Visible = False
        '
        'chkSetOLEDBNET
        '
        Me.chkSetOLEDBNET.BackColor = System.Drawing.SystemColors.Control
        Me.chkSetOLEDBNET.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSetOLEDBNET.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSetOLEDBNET.Location = New System.Drawing.Point(8, 24)
        Me.chkSetOLEDBNET.Name = "chkSetOLEDBNET"
        Me.chkSetOLEDBNET.Size = New System.Drawing.Size(85, 18)
        Me.chkSetOLEDBNET.TabIndex = 13
        Me.chkSetOLEDBNET.Text = "OleDB.NET"
        Me.chkSetOLEDBNET.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label1.Location = New System.Drawing.Point(8, 356)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(253, 33)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "A Fonte de Dados assinalada com o asterisco é a conexão Default."
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(5, 92)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(146, 13)
        Me.Label13.TabIndex = 30
        Me.Label13.Text = "Relação de Fontes de Dados"
        '
        'f77Conexao
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(573, 413)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture2)
        Me.Controls.Add(Me.List1)
        Me.Controls.Add(Me.frEdicao)
        Me.Controls.Add(Me.frSQLEdita)
        Me.Controls.Add(Me.frORAEdita)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label13)
        Me.HelpContextID = 90301100
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(131, 78)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77Conexao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Configuração"
        Me.frEdicao.ResumeLayout(False)
        Me.frEdicao.PerformLayout()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture2.ResumeLayout(False)
        Me.Picture2.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frACCEdita.ResumeLayout(False)
        Me.frACCEdita.PerformLayout()
        Me.frSQLEdita.ResumeLayout(False)
        Me.frSQLEdita.PerformLayout()
        Me.frORAEdita.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents List1 As VBLibrary.VB6ListBox
    Public WithEvents frEdicao As VBLibrary.VB6Frame
    Public WithEvents chkDefault As VBLibrary.VB6CheckBox
    Public WithEvents cmdODBCMgr As VBLibrary.VB6CommandButton
    Public WithEvents cbTipoBD As VBLibrary.VB6ComboBox
    Public WithEvents txUsrPWD As VBLibrary.VB6TextBox
    Public WithEvents txUsrID As VBLibrary.VB6TextBox
    Public WithEvents chkDSNCnxSegura As VBLibrary.VB6CheckBox
    Public WithEvents optMetodo_000 As VBLibrary.VB6OptionButton
    Public WithEvents optMetodo_001 As VBLibrary.VB6OptionButton
    Public WithEvents cbDSN As VBLibrary.VB6ComboBox
    Public WithEvents txNomeFonte As VBLibrary.VB6TextBox
    Public WithEvents lblTipoBD As VBLibrary.VB6Label
    Public WithEvents Label16 As VBLibrary.VB6Label
    Public WithEvents lblUsrPwd As VBLibrary.VB6Label
    Public WithEvents lblUsrID As VBLibrary.VB6Label
    Public WithEvents Picture2 As VBLibrary.VB6PictureBox
    Public WithEvents Label11 As VBLibrary.VB6Label
    Public WithEvents lblDescricao As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents frACCEdita As VBLibrary.VB6Frame
    Public WithEvents txACCPath As VBLibrary.VB6TextBox
    Public WithEvents Label15 As VBLibrary.VB6Label
    Public WithEvents frSQLEdita As VBLibrary.VB6Frame
    Public WithEvents txServer As VBLibrary.VB6TextBox
    Public WithEvents txISProtocolo As VBLibrary.VB6TextBox
    Public WithEvents chkUseSPAppRole As VBLibrary.VB6CheckBox
    Public WithEvents chkPersisteSI As VBLibrary.VB6CheckBox
    Public WithEvents Label9 As VBLibrary.VB6Label
    Public WithEvents Label18 As VBLibrary.VB6Label
    Public WithEvents frORAEdita As VBLibrary.VB6Frame
    Public WithEvents chkSetOLEDBNET As VBLibrary.VB6CheckBox
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label13 As VBLibrary.VB6Label
End Class
