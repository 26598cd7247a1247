Imports VBLibrary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MDIGen
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponents()
    End Sub
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        mnuCadOpc = New VB6ControlArray(Of VB6Menu)(New VB6Menu() {mnuCadOpc_000, mnuCadOpc_001, mnuCadOpc_003, mnuCadOpc_004})
        mnuConfigOpc = New VB6ControlArray(Of VB6Menu)(New VB6Menu() {mnuConfigOpc_000, mnuConfigOpc_002, mnuConfigOpc_004})
        mnuSegOpc = New VB6ControlArray(Of VB6Menu)(New VB6Menu() {mnuSegOpc_000, mnuSegOpc_002})
        mnuCustomOpc = New VB6ControlArray(Of VB6Menu)(New VB6Menu() {mnuCustomOpc_000})
        Me.ObjectIsInitializing = False
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
    ' VB6ControlArray Declarations
    Public mnuCadOpc As VB6ControlArray(Of VB6Menu)
    Public mnuConfigOpc As VB6ControlArray(Of VB6Menu)
    Public mnuSegOpc As VB6ControlArray(Of VB6Menu)
    Public mnuCustomOpc As VB6ControlArray(Of VB6Menu)
    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDIGen))
        Me.ImageList1 = New VB6ImageList
        Me.ImageList1_Control = New System.Windows.Forms.ImageList(Me.components)
        Me.Timer1 = New VB6Timer(Me.components)
        Me.Toolbar = New VB6Toolbar()
        Me.Toolbar_Control = New System.Windows.Forms.ToolStrip()
        Me.Toolbar_Button1 = New System.Windows.Forms.ToolStripButton()
        Me.Toolbar_Button2 = New System.Windows.Forms.ToolStripButton()
        Me.Toolbar_Button3 = New System.Windows.Forms.ToolStripButton()
        Me.Toolbar_Button4 = New System.Windows.Forms.ToolStripSeparator()
        Me.Toolbar_Button5 = New System.Windows.Forms.ToolStripButton()
        Me.Toolbar_Button6 = New System.Windows.Forms.ToolStripButton()
        Me.Toolbar_Button7 = New System.Windows.Forms.ToolStripButton()
        Me.Toolbar_Button8 = New System.Windows.Forms.ToolStripButton()
        Me.Toolbar_Button99 = New System.Windows.Forms.ToolStripButton()
        Me.stBar = New VB6StatusBar
        Me.stBar_Control = New System.Windows.Forms.StatusStrip()
        Me.stBar_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stBar_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stBar_Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1 = New VB6MainMenu
        Me.mnuArquivo = New VB6Menu
        Me.mnuArqLogin = New VB6Menu
        Me.mnuArqLogout = New VB6Menu
        Me.mnuArqHfn = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAltSenha = New VB6Menu
        Me.mnuArqHfnAltSenha = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuArqSair = New VB6Menu
        Me.mnuCadastros = New VB6Menu
        Me.mnuCadOpc_000 = New VB6Menu
        Me.mnuCadOpc_001 = New VB6Menu
        Me.mnuCadOpc_002 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCadOpc_003 = New VB6Menu
        Me.mnuCadOpc_004 = New VB6Menu
        Me.mnuConfig = New VB6Menu
        Me.mnuConfigOpc_000 = New VB6Menu
        Me.mnuConfigOpc_001 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuConfigOpc_002 = New VB6Menu
        Me.mnuConfigOpc_003 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuConfigOpc_004 = New VB6Menu
        Me.mnuSeguranca = New VB6Menu
        Me.mnuSegOpc_000 = New VB6Menu
        Me.mnuSegOpc_001 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSegOpc_002 = New VB6Menu
        Me.mnuCustom = New VB6Menu
        Me.mnuCustomOpc_000 = New VB6Menu
        Me.mnuOpcoes = New VB6Menu
        Me.mnuAjuda = New VB6Menu
        Me.mnuAjuConteudo = New VB6Menu
        Me.mnuAjuHfn = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAjuSobre = New VB6Menu
        Me.ImageList2 = New VB6ImageList
        Me.ImageList2_Control = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.ImageList1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Toolbar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Toolbar_Control.SuspendLayout()
        CType(Me.stBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.stBar_Control.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.ImageList2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageList = Me.ImageList1_Control
        Me.ImageList1.MaskColor = System.Drawing.Color.Silver
        Me.ImageList1.Name = "ImageList1"
        Me.ImageList1.Name6 = "ImageList1"
        Me.ImageList1.ParentForm = Me
        '
        'ImageList1_Control
        '
        Me.ImageList1_Control.ImageStream = CType(resources.GetObject("ImageList1_Control.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1_Control.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1_Control.Images.SetKeyName(0, "")
        Me.ImageList1_Control.Images.SetKeyName(1, "")
        Me.ImageList1_Control.Images.SetKeyName(2, "")
        Me.ImageList1_Control.Images.SetKeyName(3, "")
        Me.ImageList1_Control.Images.SetKeyName(4, "")
        Me.ImageList1_Control.Images.SetKeyName(5, "")
        Me.ImageList1_Control.Images.SetKeyName(6, "")
        Me.ImageList1_Control.Images.SetKeyName(7, "")
        Me.ImageList1_Control.Images.SetKeyName(8, "")
        Me.ImageList1_Control.Images.SetKeyName(9, "")
        Me.ImageList1_Control.Images.SetKeyName(10, "")
        Me.ImageList1_Control.Images.SetKeyName(11, "")
        Me.ImageList1_Control.Images.SetKeyName(12, "")
        Me.ImageList1_Control.Images.SetKeyName(13, "")
        Me.ImageList1_Control.Images.SetKeyName(14, "")
        Me.ImageList1_Control.Images.SetKeyName(15, "")
        Me.ImageList1_Control.Images.SetKeyName(16, "")
        '
        'Timer1
        '
        Me.Timer1.Name6 = "Timer1"
        Me.Timer1.ParentForm = Me
        '
        'Toolbar
        '
        Me.Toolbar.ButtonHeight = 329.7451!
        Me.Toolbar.ButtonWidth = 345.0425!
        Me.Toolbar.ImageList = Me.ImageList1
        Me.Toolbar.Location = New System.Drawing.Point(0, 24)
        Me.Toolbar.Name = "Toolbar"
        Me.Toolbar.Size = New System.Drawing.Size(2, 2)
        Me.Toolbar.ToolStrip = Toolbar_Control
        '
        'Toolbar_Control
        '
        Me.Toolbar_Control.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Toolbar_Control.ImageList = Me.ImageList1.ImageList()
        Me.Toolbar_Control.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Toolbar_Button1, Me.Toolbar_Button2, Me.Toolbar_Button3, Me.Toolbar_Button4, Me.Toolbar_Button5, Me.Toolbar_Button6, Me.Toolbar_Button7, Me.Toolbar_Button8, Me.Toolbar_Button99})
        Me.Toolbar_Control.Location = New System.Drawing.Point(0, 24)
        Me.Toolbar_Control.Name = "Toolbar_Control"
        Me.Toolbar_Control.Size = New System.Drawing.Size(620, 25)
        Me.Toolbar_Control.TabIndex = 1
        '
        'Toolbar_Button1
        '
        Me.Toolbar_Button1.AutoSize = False
        Me.Toolbar_Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Toolbar_Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Toolbar_Button1.ImageIndex = 0
        Me.Toolbar_Button1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Toolbar_Button1.ImageTransparentColor = System.Drawing.Color.Silver
        Me.Toolbar_Button1.Name = "Toolbar_Button1"
        Me.Toolbar_Button1.Size = New System.Drawing.Size(23, 22)
        Me.Toolbar_Button1.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "SAI" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Toolbar_Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Toolbar_Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Toolbar_Button1.ToolTipText = "Encerra o programa"
        '
        'Toolbar_Button2
        '
        Me.Toolbar_Button2.AutoSize = False
        Me.Toolbar_Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Toolbar_Button2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Toolbar_Button2.ImageIndex = 6
        Me.Toolbar_Button2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Toolbar_Button2.ImageTransparentColor = System.Drawing.Color.Silver
        Me.Toolbar_Button2.Name = "Toolbar_Button2"
        Me.Toolbar_Button2.Size = New System.Drawing.Size(23, 22)
        Me.Toolbar_Button2.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "LOGIN" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Toolbar_Button2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Toolbar_Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Toolbar_Button2.ToolTipText = "Efetua o login"
        '
        'Toolbar_Button3
        '
        Me.Toolbar_Button3.AutoSize = False
        Me.Toolbar_Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Toolbar_Button3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Toolbar_Button3.ImageIndex = 7
        Me.Toolbar_Button3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Toolbar_Button3.ImageTransparentColor = System.Drawing.Color.Silver
        Me.Toolbar_Button3.Name = "Toolbar_Button3"
        Me.Toolbar_Button3.Size = New System.Drawing.Size(23, 22)
        Me.Toolbar_Button3.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "LOGOUT" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Toolbar_Button3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Toolbar_Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Toolbar_Button3.ToolTipText = "Efetua o logout "
        '
        'Toolbar_Button4
        '
        Me.Toolbar_Button4.AutoSize = False
        Me.Toolbar_Button4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Toolbar_Button4.Name = "Toolbar_Button4"
        Me.Toolbar_Button4.Size = New System.Drawing.Size(7, 22)
        Me.Toolbar_Button4.Tag = "Style" & Global.Microsoft.VisualBasic.ChrW(13) & "3" & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Toolbar_Button5
        '
        Me.Toolbar_Button5.AutoSize = False
        Me.Toolbar_Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Toolbar_Button5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Toolbar_Button5.ImageIndex = 10
        Me.Toolbar_Button5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Toolbar_Button5.ImageTransparentColor = System.Drawing.Color.Silver
        Me.Toolbar_Button5.Name = "Toolbar_Button5"
        Me.Toolbar_Button5.Size = New System.Drawing.Size(23, 22)
        Me.Toolbar_Button5.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "PERFIL" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Toolbar_Button5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Toolbar_Button5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Toolbar_Button5.ToolTipText = "Cadastro de Perfis"
        '
        'Toolbar_Button6
        '
        Me.Toolbar_Button6.AutoSize = False
        Me.Toolbar_Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Toolbar_Button6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Toolbar_Button6.ImageIndex = 2
        Me.Toolbar_Button6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Toolbar_Button6.ImageTransparentColor = System.Drawing.Color.Silver
        Me.Toolbar_Button6.Name = "Toolbar_Button6"
        Me.Toolbar_Button6.Size = New System.Drawing.Size(23, 22)
        Me.Toolbar_Button6.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "USUARIOS" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Toolbar_Button6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Toolbar_Button6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Toolbar_Button6.ToolTipText = "Cadastro de Usuários"
        '
        'Toolbar_Button7
        '
        Me.Toolbar_Button7.AutoSize = False
        Me.Toolbar_Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Toolbar_Button7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Toolbar_Button7.ImageIndex = 3
        Me.Toolbar_Button7.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Toolbar_Button7.ImageTransparentColor = System.Drawing.Color.Silver
        Me.Toolbar_Button7.Name = "Toolbar_Button7"
        Me.Toolbar_Button7.Size = New System.Drawing.Size(23, 22)
        Me.Toolbar_Button7.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "RECURSOS" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Toolbar_Button7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Toolbar_Button7.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Toolbar_Button7.ToolTipText = "Recursos do Sistema"
        '
        'Toolbar_Button8
        '
        Me.Toolbar_Button8.AutoSize = False
        Me.Toolbar_Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Toolbar_Button8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Toolbar_Button8.ImageIndex = 9
        Me.Toolbar_Button8.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Toolbar_Button8.ImageTransparentColor = System.Drawing.Color.Silver
        Me.Toolbar_Button8.Name = "Toolbar_Button8"
        Me.Toolbar_Button8.Size = New System.Drawing.Size(23, 22)
        Me.Toolbar_Button8.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "AUDITORIA" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Toolbar_Button8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Toolbar_Button8.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Toolbar_Button8.ToolTipText = "Auditoria"
        '
        'Toolbar_Button99
        '
        Me.Toolbar_Button99.AutoSize = False
        Me.Toolbar_Button99.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Toolbar_Button99.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Toolbar_Button99.Image = CType(resources.GetObject("Toolbar_Button99.Image"), System.Drawing.Image)
        Me.Toolbar_Button99.ImageTransparentColor = System.Drawing.Color.Silver
        Me.Toolbar_Button99.Name = "Toolbar_Button99"
        Me.Toolbar_Button99.Size = New System.Drawing.Size(23, 22)
        Me.Toolbar_Button99.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "GRAVATELA" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Toolbar_Button99.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Toolbar_Button99.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Toolbar_Button99.ToolTipText = "Grava a tela"
        '
        'stBar
        '
        Me.stBar.Location = New System.Drawing.Point(0, 333)
        Me.stBar.Name = "stBar"
        Me.stBar.Size = New System.Drawing.Size(2, 2)
        Me.stBar.StatusStrip = stBar_Control
        '
        'stBar_Control
        '
        Me.stBar_Control.BackColor = System.Drawing.SystemColors.Control
        Me.stBar_Control.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Control.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stBar_Panel1, Me.stBar_Panel2, Me.stBar_Panel3})
        Me.stBar_Control.Location = New System.Drawing.Point(0, 333)
        Me.stBar_Control.Name = "stBar_Control"
        Me.stBar_Control.ShowItemToolTips = True
        Me.stBar_Control.Size = New System.Drawing.Size(620, 22)
        Me.stBar_Control.TabIndex = 0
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
        Me.stBar_Panel1.Tag = "AutoSize" & Global.Microsoft.VisualBasic.ChrW(13) & "1" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel1.ToolTipText = "DSN (BD) em uso"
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
        Me.stBar_Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel2.ToolTipText = "ID do usuário logado"
        '
        'stBar_Panel3
        '
        Me.stBar_Panel3.AutoSize = False
        Me.stBar_Panel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.stBar_Panel3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar_Panel3.DoubleClickEnabled = True
        Me.stBar_Panel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Panel3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar_Panel3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel3.Name = "stBar_Panel3"
        Me.stBar_Panel3.Size = New System.Drawing.Size(98, 17)
        Me.stBar_Panel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel3.ToolTipText = "Nível de acesso do usuário"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArquivo, Me.mnuCadastros, Me.mnuConfig, Me.mnuSeguranca, Me.mnuCustom, Me.mnuOpcoes, Me.mnuAjuda})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(620, 24)
        Me.MenuStrip1.TabIndex = 3
        '
        'mnuArquivo
        '
        Me.mnuArquivo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArqLogin, Me.mnuArqLogout, Me.mnuArqHfn, Me.mnuAltSenha, Me.mnuArqHfnAltSenha, Me.mnuArqSair})
        Me.mnuArquivo.HelpContextID = 90100000
        Me.mnuArquivo.Name = "mnuArquivo"
        Me.mnuArquivo.Size = New System.Drawing.Size(55, 20)
        Me.mnuArquivo.Text = "&Arquivo"
        '
        'mnuArqLogin
        '
        Me.mnuArqLogin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuArqLogin.Name = "mnuArqLogin"
        Me.mnuArqLogin.Size = New System.Drawing.Size(153, 22)
        Me.mnuArqLogin.Text = "Log&in..."
        '
        'mnuArqLogout
        '
        Me.mnuArqLogout.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuArqLogout.Name = "mnuArqLogout"
        Me.mnuArqLogout.Size = New System.Drawing.Size(153, 22)
        Me.mnuArqLogout.Text = "Log&out"
        '
        'mnuArqHfn
        '
        Me.mnuArqHfn.Name = "mnuArqHfn"
        Me.mnuArqHfn.Size = New System.Drawing.Size(150, 6)
        '
        'mnuAltSenha
        '
        Me.mnuAltSenha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuAltSenha.Name = "mnuAltSenha"
        Me.mnuAltSenha.Size = New System.Drawing.Size(153, 22)
        Me.mnuAltSenha.Text = "&Altera a Senha..."
        Me.mnuAltSenha.Visible = False
        '
        'mnuArqHfnAltSenha
        '
        Me.mnuArqHfnAltSenha.Name = "mnuArqHfnAltSenha"
        Me.mnuArqHfnAltSenha.Size = New System.Drawing.Size(150, 6)
        '
        'mnuArqSair
        '
        Me.mnuArqSair.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuArqSair.Name = "mnuArqSair"
        Me.mnuArqSair.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.mnuArqSair.Size = New System.Drawing.Size(153, 22)
        Me.mnuArqSair.Text = "&Sair"
        '
        'mnuCadastros
        '
        Me.mnuCadastros.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCadOpc_000, Me.mnuCadOpc_001, Me.mnuCadOpc_002, Me.mnuCadOpc_003, Me.mnuCadOpc_004})
        Me.mnuCadastros.HelpContextID = 90200000
        Me.mnuCadastros.Name = "mnuCadastros"
        Me.mnuCadastros.Size = New System.Drawing.Size(66, 20)
        Me.mnuCadastros.Text = "&Cadastros"
        '
        'mnuCadOpc_000
        '
        Me.mnuCadOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpc_000.Name = "mnuCadOpc_000"
        Me.mnuCadOpc_000.Size = New System.Drawing.Size(205, 22)
        Me.mnuCadOpc_000.Text = "&Perfis"
        '
        'mnuCadOpc_001
        '
        Me.mnuCadOpc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpc_001.Name = "mnuCadOpc_001"
        Me.mnuCadOpc_001.Size = New System.Drawing.Size(205, 22)
        Me.mnuCadOpc_001.Text = "&Usuários"
        '
        'mnuCadOpc_002
        '
        Me.mnuCadOpc_002.Name = "mnuCadOpc_002"
        Me.mnuCadOpc_002.Size = New System.Drawing.Size(202, 6)
        '
        'mnuCadOpc_003
        '
        Me.mnuCadOpc_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpc_003.Name = "mnuCadOpc_003"
        Me.mnuCadOpc_003.Size = New System.Drawing.Size(205, 22)
        Me.mnuCadOpc_003.Text = "&Recursos"
        '
        'mnuCadOpc_004
        '
        Me.mnuCadOpc_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpc_004.Name = "mnuCadOpc_004"
        Me.mnuCadOpc_004.Size = New System.Drawing.Size(205, 22)
        Me.mnuCadOpc_004.Text = "&Manutenção Menus (Portal)"
        '
        'mnuConfig
        '
        Me.mnuConfig.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuConfigOpc_000, Me.mnuConfigOpc_001, Me.mnuConfigOpc_002, Me.mnuConfigOpc_003, Me.mnuConfigOpc_004})
        Me.mnuConfig.HelpContextID = 90300000
        Me.mnuConfig.Name = "mnuConfig"
        Me.mnuConfig.Size = New System.Drawing.Size(87, 20)
        Me.mnuConfig.Text = "Con&figurações"
        '
        'mnuConfigOpc_000
        '
        Me.mnuConfigOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuConfigOpc_000.Name = "mnuConfigOpc_000"
        Me.mnuConfigOpc_000.Size = New System.Drawing.Size(192, 22)
        Me.mnuConfigOpc_000.Text = "Configuração do Sistema"
        '
        'mnuConfigOpc_001
        '
        Me.mnuConfigOpc_001.Name = "mnuConfigOpc_001"
        Me.mnuConfigOpc_001.Size = New System.Drawing.Size(189, 6)
        '
        'mnuConfigOpc_002
        '
        Me.mnuConfigOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuConfigOpc_002.Name = "mnuConfigOpc_002"
        Me.mnuConfigOpc_002.Size = New System.Drawing.Size(192, 22)
        Me.mnuConfigOpc_002.Text = "&Licença de Uso"
        '
        'mnuConfigOpc_003
        '
        Me.mnuConfigOpc_003.Name = "mnuConfigOpc_003"
        Me.mnuConfigOpc_003.Size = New System.Drawing.Size(189, 6)
        '
        'mnuConfigOpc_004
        '
        Me.mnuConfigOpc_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuConfigOpc_004.Name = "mnuConfigOpc_004"
        Me.mnuConfigOpc_004.Size = New System.Drawing.Size(192, 22)
        Me.mnuConfigOpc_004.Text = "Inicialização do Sistema"
        '
        'mnuSeguranca
        '
        Me.mnuSeguranca.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSegOpc_000, Me.mnuSegOpc_001, Me.mnuSegOpc_002})
        Me.mnuSeguranca.HelpContextID = 90400000
        Me.mnuSeguranca.Name = "mnuSeguranca"
        Me.mnuSeguranca.Size = New System.Drawing.Size(71, 20)
        Me.mnuSeguranca.Text = "&Segurança"
        '
        'mnuSegOpc_000
        '
        Me.mnuSegOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuSegOpc_000.Name = "mnuSegOpc_000"
        Me.mnuSegOpc_000.Size = New System.Drawing.Size(195, 22)
        Me.mnuSegOpc_000.Text = "&Auditoria"
        '
        'mnuSegOpc_001
        '
        Me.mnuSegOpc_001.Name = "mnuSegOpc_001"
        Me.mnuSegOpc_001.Size = New System.Drawing.Size(192, 6)
        '
        'mnuSegOpc_002
        '
        Me.mnuSegOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuSegOpc_002.Name = "mnuSegOpc_002"
        Me.mnuSegOpc_002.Size = New System.Drawing.Size(195, 22)
        Me.mnuSegOpc_002.Text = "&Senha do Administrador..."
        '
        'mnuCustom
        '
        Me.mnuCustom.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCustomOpc_000})
        Me.mnuCustom.HelpContextID = 90500000
        Me.mnuCustom.Name = "mnuCustom"
        Me.mnuCustom.Size = New System.Drawing.Size(85, 20)
        Me.mnuCustom.Text = "Customi&zação"
        '
        'mnuCustomOpc_000
        '
        Me.mnuCustomOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCustomOpc_000.Name = "mnuCustomOpc_000"
        Me.mnuCustomOpc_000.Size = New System.Drawing.Size(180, 22)
        Me.mnuCustomOpc_000.Text = "Registro"
        '
        'mnuOpcoes
        '
        Me.mnuOpcoes.HelpContextID = 90600000
        Me.mnuOpcoes.Name = "mnuOpcoes"
        Me.mnuOpcoes.Size = New System.Drawing.Size(56, 20)
        Me.mnuOpcoes.Text = "&Opções"
        '
        'mnuAjuda
        '
        Me.mnuAjuda.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAjuConteudo, Me.mnuAjuHfn, Me.mnuAjuSobre})
        Me.mnuAjuda.Name = "mnuAjuda"
        Me.mnuAjuda.Size = New System.Drawing.Size(46, 20)
        Me.mnuAjuda.Text = "Aj&uda"
        '
        'mnuAjuConteudo
        '
        Me.mnuAjuConteudo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuAjuConteudo.Name = "mnuAjuConteudo"
        Me.mnuAjuConteudo.Size = New System.Drawing.Size(181, 22)
        Me.mnuAjuConteudo.Text = "&Procurar ajuda sobre..."
        '
        'mnuAjuHfn
        '
        Me.mnuAjuHfn.Name = "mnuAjuHfn"
        Me.mnuAjuHfn.Size = New System.Drawing.Size(178, 6)
        '
        'mnuAjuSobre
        '
        Me.mnuAjuSobre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuAjuSobre.Name = "mnuAjuSobre"
        Me.mnuAjuSobre.Size = New System.Drawing.Size(181, 22)
        Me.mnuAjuSobre.Text = "&Sobre o Gerenciador..."
        '
        'ImageList2
        '
        Me.ImageList2.ImageList = Me.ImageList2_Control
        Me.ImageList2.MaskColor = System.Drawing.Color.Silver
        Me.ImageList2.Name = "ImageList2"
        Me.ImageList2.Name6 = "ImageList2"
        Me.ImageList2.ParentForm = Me
        '
        'ImageList2_Control
        '
        Me.ImageList2_Control.ImageStream = CType(resources.GetObject("ImageList2_Control.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2_Control.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2_Control.Images.SetKeyName(0, "")
        Me.ImageList2_Control.Images.SetKeyName(1, "")
        Me.ImageList2_Control.Images.SetKeyName(2, "")
        Me.ImageList2_Control.Images.SetKeyName(3, "")
        Me.ImageList2_Control.Images.SetKeyName(4, "")
        Me.ImageList2_Control.Images.SetKeyName(5, "")
        Me.ImageList2_Control.Images.SetKeyName(6, "")
        Me.ImageList2_Control.Images.SetKeyName(7, "")
        Me.ImageList2_Control.Images.SetKeyName(8, "")
        Me.ImageList2_Control.Images.SetKeyName(9, "")
        Me.ImageList2_Control.Images.SetKeyName(10, "")
        Me.ImageList2_Control.Images.SetKeyName(11, "")
        Me.ImageList2_Control.Images.SetKeyName(12, "")
        Me.ImageList2_Control.Images.SetKeyName(13, "")
        Me.ImageList2_Control.Images.SetKeyName(14, "")
        Me.ImageList2_Control.Images.SetKeyName(15, "")
        '
        'MDIGen
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(620, 355)
        Me.Controls.Add(Me.stBar)
        Me.Controls.Add(Me.Toolbar_Control)
        Me.Controls.Add(Me.Toolbar)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.stBar_Control)
        Me.HelpContextID = 90000000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.LinkMode = 1
        Me.LinkTopic = "System"
        Me.Location = New System.Drawing.Point(118, 167)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(636, 394)
        Me.Name = "MDIGen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "CR Gerenciador do Sistema V.8.0"
        Me.Controls.SetChildIndex(Me.stBar_Control, 0)
        Me.Controls.SetChildIndex(Me.MenuStrip1, 0)
        Me.Controls.SetChildIndex(Me.Toolbar, 0)
        Me.Controls.SetChildIndex(Me.Toolbar_Control, 0)
        Me.Controls.SetChildIndex(Me.stBar, 0)
        CType(Me.ImageList1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Toolbar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Toolbar_Control.ResumeLayout(False)
        Me.Toolbar_Control.PerformLayout()
        CType(Me.stBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.stBar_Control.ResumeLayout(False)
        Me.stBar_Control.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.ImageList2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents ImageList1 As VB6ImageList
    Public WithEvents Timer1 As VB6Timer
    Public WithEvents Toolbar As VB6Toolbar
    Public WithEvents stBar As VB6StatusBar
    Public WithEvents MenuStrip1 As VB6MainMenu
    Public WithEvents mnuArquivo As VB6Menu
    Public WithEvents mnuArqLogin As VB6Menu
    Public WithEvents mnuArqLogout As VB6Menu
    Public WithEvents mnuArqHfn As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuAltSenha As VB6Menu
    Public WithEvents mnuArqHfnAltSenha As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuArqSair As VB6Menu
    Public WithEvents mnuCadastros As VB6Menu
    Public WithEvents mnuCadOpc_000 As VB6Menu
    Public WithEvents mnuCadOpc_001 As VB6Menu
    Public WithEvents mnuCadOpc_002 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuCadOpc_003 As VB6Menu
    Public WithEvents mnuCadOpc_004 As VB6Menu
    Public WithEvents mnuConfig As VB6Menu
    Public WithEvents mnuConfigOpc_000 As VB6Menu
    Public WithEvents mnuConfigOpc_001 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuConfigOpc_002 As VB6Menu
    Public WithEvents mnuConfigOpc_003 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuConfigOpc_004 As VB6Menu
    Public WithEvents mnuSeguranca As VB6Menu
    Public WithEvents mnuSegOpc_000 As VB6Menu
    Public WithEvents mnuSegOpc_001 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuSegOpc_002 As VB6Menu
    Public WithEvents mnuCustom As VB6Menu
    Public WithEvents mnuCustomOpc_000 As VB6Menu
    Public WithEvents mnuOpcoes As VB6Menu
    Public WithEvents mnuAjuda As VB6Menu
    Public WithEvents mnuAjuConteudo As VB6Menu
    Public WithEvents mnuAjuHfn As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuAjuSobre As VB6Menu
    Public WithEvents Toolbar_Control As System.Windows.Forms.ToolStrip
    Public WithEvents Toolbar_Button1 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button2 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button3 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents Toolbar_Button5 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button6 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button7 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button8 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button99 As System.Windows.Forms.ToolStripButton
    Public WithEvents ImageList1_Control As System.Windows.Forms.ImageList
    Public WithEvents stBar_Control As System.Windows.Forms.StatusStrip
    Public WithEvents stBar_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar_Panel2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar_Panel3 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents ImageList2 As VB6ImageList
    Public WithEvents ImageList2_Control As System.Windows.Forms.ImageList
#End Region
End Class
