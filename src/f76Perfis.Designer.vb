Imports VBLibrary
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76Perfis
#Region "Windows Form Designer generated code "
	Inherits VBLibrary.VB6Form

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	
	Public opTpPerfil As VB6ControlArray(Of VB6OptionButton)
	Public chkPriv As VB6ControlArray(Of VB6CheckBox)
    Public WithEvents txFiltraCodPerfil As VB6TextBox
    Public WithEvents chkSomenteAtivos As VB6CheckBox
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Picture1 As VB6PictureBox
    Public WithEvents Label4 As VB6Label
    Public WithEvents Label3 As VB6Label
    Public WithEvents gdPerfil As VB6MSFlexGrid
    Public WithEvents frEdita As VB6Frame
    Public WithEvents frmDescricao As VB6FrameNoBorder
    Public WithEvents txDescricao As VB6TextBox
    Public WithEvents Label5 As VB6Label
    Public WithEvents chkDesabilitado As VB6CheckBox
    Public WithEvents chkPerfilBasico As VB6CheckBox
    Public WithEvents cmdCopiaPerfilBasico As VB6CommandButton
    Public WithEvents cmdRestrHorario As VB6CommandButton
    Public WithEvents frTipoPerfil As VB6Frame
    Public WithEvents opTpPerfil_001 As VB6OptionButton
    Public WithEvents opTpPerfil_000 As VB6OptionButton
    Public WithEvents cmdTpFolha As VB6CommandButton
    Public WithEvents cmdCopia As VB6CommandButton
    Public WithEvents cmdTpPessoas As VB6CommandButton
    Public WithEvents cmdRecursos As VB6CommandButton
    Public WithEvents cmdEmpresas As VB6CommandButton
    Public WithEvents cmdModulos As VB6CommandButton
    Public WithEvents chkSupervisor As VB6CheckBox
    Public WithEvents frPriv As VB6Frame
    Public WithEvents chkExecSP As VB6CheckBox
    Public WithEvents chkPriv_000 As VB6CheckBox
    Public WithEvents chkPriv_003 As VB6CheckBox
    Public WithEvents chkPriv_002 As VB6CheckBox
    Public WithEvents chkPriv_001 As VB6CheckBox
    Public WithEvents txCodPerfil As VB6TextBox
    Public WithEvents txDenom As VB6TextBox
    Public WithEvents Label1 As VB6Label
    Public WithEvents Label2 As VB6Label
    Public WithEvents Label6 As VB6Label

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76Perfis))
        Me.txFiltraCodPerfil = New VBLibrary.VB6TextBox()
        Me.chkSomenteAtivos = New VBLibrary.VB6CheckBox()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.gdPerfil = New VBLibrary.VB6MSFlexGrid()
        Me.frEdita = New VBLibrary.VB6Frame()
        Me.frmDescricao = New VBLibrary.VB6FrameNoBorder()
        Me.txDescricao = New VBLibrary.VB6TextBox()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.chkDesabilitado = New VBLibrary.VB6CheckBox()
        Me.chkPerfilBasico = New VBLibrary.VB6CheckBox()
        Me.cmdCopiaPerfilBasico = New VBLibrary.VB6CommandButton()
        Me.cmdRestrHorario = New VBLibrary.VB6CommandButton()
        Me.frTipoPerfil = New VBLibrary.VB6Frame()
        Me.opTpPerfil_001 = New VBLibrary.VB6OptionButton()
        Me.opTpPerfil_000 = New VBLibrary.VB6OptionButton()
        Me.cmdTpFolha = New VBLibrary.VB6CommandButton()
        Me.cmdCopia = New VBLibrary.VB6CommandButton()
        Me.cmdTpPessoas = New VBLibrary.VB6CommandButton()
        Me.cmdRecursos = New VBLibrary.VB6CommandButton()
        Me.cmdEmpresas = New VBLibrary.VB6CommandButton()
        Me.cmdModulos = New VBLibrary.VB6CommandButton()
        Me.chkSupervisor = New VBLibrary.VB6CheckBox()
        Me.frPriv = New VBLibrary.VB6Frame()
        Me.chkExecSP = New VBLibrary.VB6CheckBox()
        Me.chkPriv_000 = New VBLibrary.VB6CheckBox()
        Me.chkPriv_003 = New VBLibrary.VB6CheckBox()
        Me.chkPriv_002 = New VBLibrary.VB6CheckBox()
        Me.chkPriv_001 = New VBLibrary.VB6CheckBox()
        Me.txCodPerfil = New VBLibrary.VB6TextBox()
        Me.txDenom = New VBLibrary.VB6TextBox()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label6 = New VBLibrary.VB6Label()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.gdPerfil, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frEdita.SuspendLayout()
        Me.frmDescricao.SuspendLayout()
        Me.frTipoPerfil.SuspendLayout()
        Me.frPriv.SuspendLayout()
        Me.SuspendLayout()
        '
        'txFiltraCodPerfil
        '
        Me.txFiltraCodPerfil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txFiltraCodPerfil.Location = New System.Drawing.Point(100, 92)
        Me.txFiltraCodPerfil.Name = "txFiltraCodPerfil"
        Me.txFiltraCodPerfil.Size = New System.Drawing.Size(104, 20)
        Me.txFiltraCodPerfil.TabIndex = 34
        '
        'chkSomenteAtivos
        '
        Me.chkSomenteAtivos.BackColor = System.Drawing.SystemColors.Control
        Me.chkSomenteAtivos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSomenteAtivos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSomenteAtivos.Location = New System.Drawing.Point(533, 96)
        Me.chkSomenteAtivos.Name = "chkSomenteAtivos"
        Me.chkSomenteAtivos.Size = New System.Drawing.Size(104, 17)
        Me.chkSomenteAtivos.TabIndex = 30
        Me.chkSomenteAtivos.Text = "&Exibe somente ativos"
        Me.chkSomenteAtivos.UseVisualStyleBackColor = False
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(648, 39)
        Me.CRTBAR1.TabIndex = 14
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label3)
        Me.Picture1.Controls.Add(Me.Label4)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(648, 49)
        Me.Picture1.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(12, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Perfis"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(24, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(369, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Cadastro de Perfis de Acesso.Define os direitos e privilégios sobre o Sistema."
        '
        'gdPerfil
        '
        Me.gdPerfil.AllowBigSelection = False
        Me.gdPerfil.AllowUserResizing = MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.gdPerfil.Appearance = MSFlexGridLib.AppearanceSettings.flexFlat
        Me.gdPerfil.BackColorBkg = System.Drawing.Color.Empty
        Me.gdPerfil.BackColorFixed = System.Drawing.Color.Empty
        Me.gdPerfil.BackColorSel = System.Drawing.Color.Gray
        Me.gdPerfil.BorderStyle = MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.gdPerfil.Cols = 3
        Me.gdPerfil.FixedCols = 0
        Me.gdPerfil.FocusRect = MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.gdPerfil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gdPerfil.ForeColorFixed = System.Drawing.Color.Empty
        Me.gdPerfil.ForeColorSel = System.Drawing.Color.Red
        Me.gdPerfil.FormatString = Nothing
        Me.gdPerfil.GridColor = System.Drawing.Color.Empty
        Me.gdPerfil.GridColorFixed = System.Drawing.Color.Empty
        Me.gdPerfil.GridLines = MSFlexGridLib.GridLineSettings.flexGridNone
        Me.gdPerfil.GridLinesFixed = MSFlexGridLib.GridLineSettings.flexGridNone
        Me.gdPerfil.GridLineWidth = CType(0, Short)
        Me.gdPerfil.HighLight = MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.gdPerfil.Location = New System.Drawing.Point(5, 115)
        Me.gdPerfil.Name = "gdPerfil"
        Me.gdPerfil.Redraw = False
        Me.gdPerfil.ScrollBars = MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
        Me.gdPerfil.SelectionMode = MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.gdPerfil.Size = New System.Drawing.Size(635, 169)
        Me.gdPerfil.TabIndex = 10
        '
        'frEdita
        '
        Me.frEdita.BackColor = System.Drawing.SystemColors.Control
        Me.frEdita.Controls.Add(Me.frmDescricao)
        Me.frEdita.Controls.Add(Me.chkDesabilitado)
        Me.frEdita.Controls.Add(Me.chkPerfilBasico)
        Me.frEdita.Controls.Add(Me.cmdCopiaPerfilBasico)
        Me.frEdita.Controls.Add(Me.cmdRestrHorario)
        Me.frEdita.Controls.Add(Me.frTipoPerfil)
        Me.frEdita.Controls.Add(Me.cmdTpFolha)
        Me.frEdita.Controls.Add(Me.cmdCopia)
        Me.frEdita.Controls.Add(Me.cmdTpPessoas)
        Me.frEdita.Controls.Add(Me.cmdRecursos)
        Me.frEdita.Controls.Add(Me.cmdEmpresas)
        Me.frEdita.Controls.Add(Me.cmdModulos)
        Me.frEdita.Controls.Add(Me.chkSupervisor)
        Me.frEdita.Controls.Add(Me.frPriv)
        Me.frEdita.Controls.Add(Me.txCodPerfil)
        Me.frEdita.Controls.Add(Me.txDenom)
        Me.frEdita.Controls.Add(Me.Label1)
        Me.frEdita.Controls.Add(Me.Label2)
        Me.frEdita.Enabled = False
        Me.frEdita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEdita.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEdita.Location = New System.Drawing.Point(5, 286)
        Me.frEdita.Name = "frEdita"
        Me.frEdita.Size = New System.Drawing.Size(635, 285)
        Me.frEdita.TabIndex = 6
        Me.frEdita.TabStop = False
        Me.frEdita.Text = "<>"
        '
        'frmDescricao
        '
        Me.frmDescricao.BackColor = System.Drawing.SystemColors.Control
        Me.frmDescricao.Controls.Add(Me.txDescricao)
        Me.frmDescricao.Controls.Add(Me.Label5)
        Me.frmDescricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmDescricao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmDescricao.Location = New System.Drawing.Point(12, 192)
        Me.frmDescricao.Name = "frmDescricao"
        Me.frmDescricao.Size = New System.Drawing.Size(617, 88)
        Me.frmDescricao.TabIndex = 31
        '
        'txDescricao
        '
        Me.txDescricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDescricao.Location = New System.Drawing.Point(1, 17)
        Me.txDescricao.MaxLength = 2500
        Me.txDescricao.Multiline = True
        Me.txDescricao.Name = "txDescricao"
        Me.txDescricao.Size = New System.Drawing.Size(613, 65)
        Me.txDescricao.TabIndex = 32
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(-2, 1)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 13)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "Descrição"
        '
        'chkDesabilitado
        '
        Me.chkDesabilitado.BackColor = System.Drawing.SystemColors.Control
        Me.chkDesabilitado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDesabilitado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDesabilitado.Location = New System.Drawing.Point(120, 64)
        Me.chkDesabilitado.Name = "chkDesabilitado"
        Me.chkDesabilitado.Size = New System.Drawing.Size(85, 17)
        Me.chkDesabilitado.TabIndex = 29
        Me.chkDesabilitado.Text = "&Desabilitado"
        Me.chkDesabilitado.UseVisualStyleBackColor = False
        '
        'chkPerfilBasico
        '
        Me.chkPerfilBasico.BackColor = System.Drawing.SystemColors.Control
        Me.chkPerfilBasico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPerfilBasico.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPerfilBasico.Location = New System.Drawing.Point(544, 15)
        Me.chkPerfilBasico.Name = "chkPerfilBasico"
        Me.chkPerfilBasico.Size = New System.Drawing.Size(85, 16)
        Me.chkPerfilBasico.TabIndex = 28
        Me.chkPerfilBasico.Text = "Perfil Básico"
        Me.ToolTip1.SetToolTip(Me.chkPerfilBasico, "Identificação dos perfis utilizados para a geração dos perfis com restrição de ace" & _
        "sso por filial.")
        Me.chkPerfilBasico.UseVisualStyleBackColor = False
        '
        'cmdCopiaPerfilBasico
        '
        Me.cmdCopiaPerfilBasico.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCopiaPerfilBasico.Enabled = False
        Me.cmdCopiaPerfilBasico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopiaPerfilBasico.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCopiaPerfilBasico.Location = New System.Drawing.Point(496, 120)
        Me.cmdCopiaPerfilBasico.Name = "cmdCopiaPerfilBasico"
        Me.cmdCopiaPerfilBasico.Size = New System.Drawing.Size(129, 21)
        Me.cmdCopiaPerfilBasico.TabIndex = 27
        Me.cmdCopiaPerfilBasico.Text = "&Replica Perfis Básicos"
        Me.cmdCopiaPerfilBasico.UseVisualStyleBackColor = False
        Me.cmdCopiaPerfilBasico.Visible = False
        '
        'cmdRestrHorario
        '
        Me.cmdRestrHorario.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRestrHorario.Enabled = False
        Me.cmdRestrHorario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRestrHorario.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRestrHorario.Location = New System.Drawing.Point(496, 144)
        Me.cmdRestrHorario.Name = "cmdRestrHorario"
        Me.cmdRestrHorario.Size = New System.Drawing.Size(129, 21)
        Me.cmdRestrHorario.TabIndex = 26
        Me.cmdRestrHorario.Text = "Restrição de Horário"
        Me.ToolTip1.SetToolTip(Me.cmdRestrHorario, "Vincula os cálculos de folha ao perfil.")
        Me.cmdRestrHorario.UseVisualStyleBackColor = False
        '
        'frTipoPerfil
        '
        Me.frTipoPerfil.BackColor = System.Drawing.SystemColors.Control
        Me.frTipoPerfil.Controls.Add(Me.opTpPerfil_001)
        Me.frTipoPerfil.Controls.Add(Me.opTpPerfil_000)
        Me.frTipoPerfil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frTipoPerfil.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frTipoPerfil.Location = New System.Drawing.Point(361, 56)
        Me.frTipoPerfil.Name = "frTipoPerfil"
        Me.frTipoPerfil.Size = New System.Drawing.Size(264, 37)
        Me.frTipoPerfil.TabIndex = 23
        Me.frTipoPerfil.TabStop = False
        Me.frTipoPerfil.Text = "Tipo de Perfil"
        '
        'opTpPerfil_001
        '
        Me.opTpPerfil_001.BackColor = System.Drawing.SystemColors.Control
        Me.opTpPerfil_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTpPerfil_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpPerfil_001.Location = New System.Drawing.Point(144, 16)
        Me.opTpPerfil_001.Name = "opTpPerfil_001"
        Me.opTpPerfil_001.Size = New System.Drawing.Size(81, 16)
        Me.opTpPerfil_001.TabIndex = 25
        Me.opTpPerfil_001.TabStop = True
        Me.opTpPerfil_001.Text = "Controle"
        Me.opTpPerfil_001.UseVisualStyleBackColor = False
        '
        'opTpPerfil_000
        '
        Me.opTpPerfil_000.BackColor = System.Drawing.SystemColors.Control
        Me.opTpPerfil_000.Checked = True
        Me.opTpPerfil_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTpPerfil_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpPerfil_000.Location = New System.Drawing.Point(32, 16)
        Me.opTpPerfil_000.Name = "opTpPerfil_000"
        Me.opTpPerfil_000.Size = New System.Drawing.Size(81, 16)
        Me.opTpPerfil_000.TabIndex = 24
        Me.opTpPerfil_000.TabStop = True
        Me.opTpPerfil_000.Text = "Sistema"
        Me.opTpPerfil_000.UseVisualStyleBackColor = False
        '
        'cmdTpFolha
        '
        Me.cmdTpFolha.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTpFolha.Enabled = False
        Me.cmdTpFolha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTpFolha.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTpFolha.Location = New System.Drawing.Point(496, 168)
        Me.cmdTpFolha.Name = "cmdTpFolha"
        Me.cmdTpFolha.Size = New System.Drawing.Size(129, 21)
        Me.cmdTpFolha.TabIndex = 22
        Me.cmdTpFolha.Text = "&Tipos de Folhas"
        Me.ToolTip1.SetToolTip(Me.cmdTpFolha, "Vincula os cálculos de folha ao perfil.")
        Me.cmdTpFolha.UseVisualStyleBackColor = False
        '
        'cmdCopia
        '
        Me.cmdCopia.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCopia.Enabled = False
        Me.cmdCopia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCopia.Location = New System.Drawing.Point(496, 96)
        Me.cmdCopia.Name = "cmdCopia"
        Me.cmdCopia.Size = New System.Drawing.Size(129, 21)
        Me.cmdCopia.TabIndex = 20
        Me.cmdCopia.Text = "&Duplica Perfil"
        Me.cmdCopia.UseVisualStyleBackColor = False
        '
        'cmdTpPessoas
        '
        Me.cmdTpPessoas.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTpPessoas.Enabled = False
        Me.cmdTpPessoas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTpPessoas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTpPessoas.Location = New System.Drawing.Point(360, 168)
        Me.cmdTpPessoas.Name = "cmdTpPessoas"
        Me.cmdTpPessoas.Size = New System.Drawing.Size(129, 21)
        Me.cmdTpPessoas.TabIndex = 19
        Me.cmdTpPessoas.Text = "&Tipos de Pessoas"
        Me.ToolTip1.SetToolTip(Me.cmdTpPessoas, "Tipo de vinculação utilizada somente por usuários com restrição de acesso por fil" & _
        "ial ou filial/lotação.")
        Me.cmdTpPessoas.UseVisualStyleBackColor = False
        '
        'cmdRecursos
        '
        Me.cmdRecursos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRecursos.Enabled = False
        Me.cmdRecursos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRecursos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRecursos.Location = New System.Drawing.Point(360, 144)
        Me.cmdRecursos.Name = "cmdRecursos"
        Me.cmdRecursos.Size = New System.Drawing.Size(129, 21)
        Me.cmdRecursos.TabIndex = 18
        Me.cmdRecursos.Text = "&Recursos"
        Me.cmdRecursos.UseVisualStyleBackColor = False
        '
        'cmdEmpresas
        '
        Me.cmdEmpresas.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEmpresas.Enabled = False
        Me.cmdEmpresas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEmpresas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEmpresas.Location = New System.Drawing.Point(360, 120)
        Me.cmdEmpresas.Name = "cmdEmpresas"
        Me.cmdEmpresas.Size = New System.Drawing.Size(129, 21)
        Me.cmdEmpresas.TabIndex = 17
        Me.cmdEmpresas.Text = "&Empresas"
        Me.cmdEmpresas.UseVisualStyleBackColor = False
        '
        'cmdModulos
        '
        Me.cmdModulos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdModulos.Enabled = False
        Me.cmdModulos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdModulos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdModulos.Location = New System.Drawing.Point(360, 96)
        Me.cmdModulos.Name = "cmdModulos"
        Me.cmdModulos.Size = New System.Drawing.Size(129, 21)
        Me.cmdModulos.TabIndex = 16
        Me.cmdModulos.Text = "Módulos"
        Me.cmdModulos.UseVisualStyleBackColor = False
        '
        'chkSupervisor
        '
        Me.chkSupervisor.BackColor = System.Drawing.SystemColors.Control
        Me.chkSupervisor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSupervisor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSupervisor.Location = New System.Drawing.Point(12, 64)
        Me.chkSupervisor.Name = "chkSupervisor"
        Me.chkSupervisor.Size = New System.Drawing.Size(85, 17)
        Me.chkSupervisor.TabIndex = 15
        Me.chkSupervisor.Text = "&Supervisor"
        Me.chkSupervisor.UseVisualStyleBackColor = False
        '
        'frPriv
        '
        Me.frPriv.BackColor = System.Drawing.SystemColors.Control
        Me.frPriv.Controls.Add(Me.chkExecSP)
        Me.frPriv.Controls.Add(Me.chkPriv_000)
        Me.frPriv.Controls.Add(Me.chkPriv_003)
        Me.frPriv.Controls.Add(Me.chkPriv_002)
        Me.frPriv.Controls.Add(Me.chkPriv_001)
        Me.frPriv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frPriv.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frPriv.Location = New System.Drawing.Point(12, 86)
        Me.frPriv.Name = "frPriv"
        Me.frPriv.Size = New System.Drawing.Size(205, 101)
        Me.frPriv.TabIndex = 9
        Me.frPriv.TabStop = False
        Me.frPriv.Text = "Privilégios do Perfil"
        '
        'chkExecSP
        '
        Me.chkExecSP.BackColor = System.Drawing.SystemColors.Control
        Me.chkExecSP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkExecSP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkExecSP.Location = New System.Drawing.Point(12, 80)
        Me.chkExecSP.Name = "chkExecSP"
        Me.chkExecSP.Size = New System.Drawing.Size(182, 16)
        Me.chkExecSP.TabIndex = 21
        Me.chkExecSP.Text = "Atualização(SP) e Dicionário"
        Me.ToolTip1.SetToolTip(Me.chkExecSP, "Permite execução de atualizações e acesso ao Dicionário.")
        Me.chkExecSP.UseVisualStyleBackColor = False
        '
        'chkPriv_000
        '
        Me.chkPriv_000.BackColor = System.Drawing.SystemColors.Control
        Me.chkPriv_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPriv_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPriv_000.Location = New System.Drawing.Point(12, 16)
        Me.chkPriv_000.Name = "chkPriv_000"
        Me.chkPriv_000.Size = New System.Drawing.Size(158, 16)
        Me.chkPriv_000.TabIndex = 2
        Me.chkPriv_000.Text = "Acesso/Consulta"
        Me.chkPriv_000.UseVisualStyleBackColor = False
        '
        'chkPriv_003
        '
        Me.chkPriv_003.BackColor = System.Drawing.SystemColors.Control
        Me.chkPriv_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPriv_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPriv_003.Location = New System.Drawing.Point(12, 64)
        Me.chkPriv_003.Name = "chkPriv_003"
        Me.chkPriv_003.Size = New System.Drawing.Size(106, 16)
        Me.chkPriv_003.TabIndex = 5
        Me.chkPriv_003.Text = "Execução"
        Me.chkPriv_003.UseVisualStyleBackColor = False
        '
        'chkPriv_002
        '
        Me.chkPriv_002.BackColor = System.Drawing.SystemColors.Control
        Me.chkPriv_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPriv_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPriv_002.Location = New System.Drawing.Point(12, 48)
        Me.chkPriv_002.Name = "chkPriv_002"
        Me.chkPriv_002.Size = New System.Drawing.Size(106, 16)
        Me.chkPriv_002.TabIndex = 4
        Me.chkPriv_002.Text = "Exclusão"
        Me.chkPriv_002.UseVisualStyleBackColor = False
        '
        'chkPriv_001
        '
        Me.chkPriv_001.BackColor = System.Drawing.SystemColors.Control
        Me.chkPriv_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPriv_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPriv_001.Location = New System.Drawing.Point(12, 32)
        Me.chkPriv_001.Name = "chkPriv_001"
        Me.chkPriv_001.Size = New System.Drawing.Size(138, 16)
        Me.chkPriv_001.TabIndex = 3
        Me.chkPriv_001.Text = "Inclusão/Alteração"
        Me.chkPriv_001.UseVisualStyleBackColor = False
        '
        'txCodPerfil
        '
        Me.txCodPerfil.DataField = "nvlNroNvlAcesso"
        Me.txCodPerfil.Enabled = False
        Me.txCodPerfil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodPerfil.HelpContextID = 1600
        Me.txCodPerfil.Location = New System.Drawing.Point(12, 32)
        Me.txCodPerfil.MaxLength = 8
        Me.txCodPerfil.Name = "txCodPerfil"
        Me.txCodPerfil.Size = New System.Drawing.Size(69, 20)
        Me.txCodPerfil.TabIndex = 0
        '
        'txDenom
        '
        Me.txDenom.DataField = "nvlDenominacao"
        Me.txDenom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDenom.HelpContextID = 1510
        Me.txDenom.Location = New System.Drawing.Point(88, 32)
        Me.txDenom.MaxLength = 70
        Me.txDenom.Name = "txDenom"
        Me.txDenom.Size = New System.Drawing.Size(537, 20)
        Me.txDenom.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Window
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(11, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Código"
        '
        'Label2
        '
        Me.Label2.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Window
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(86, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Denominação"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(2, 94)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(94, 13)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "Busca por Código:"
        '
        'f76Perfis
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.FixedSingle
        Me.ClientSize = New System.Drawing.Size(648, 579)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.txFiltraCodPerfil)
        Me.Controls.Add(Me.chkSomenteAtivos)
        Me.Controls.Add(Me.gdPerfil)
        Me.Controls.Add(Me.frEdita)
        Me.Controls.Add(Me.Label6)
        Me.HelpContextID = 90203000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(138, 79)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f76Perfis"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Cadastros"
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.gdPerfil, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frEdita.ResumeLayout(False)
        Me.frEdita.PerformLayout()
        Me.frmDescricao.ResumeLayout(False)
        Me.frmDescricao.PerformLayout()
        Me.frTipoPerfil.ResumeLayout(False)
        Me.frPriv.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
