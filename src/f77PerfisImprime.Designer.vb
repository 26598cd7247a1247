<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class f77PerfisImprime
    Inherits VBLibrary.VB6Form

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

    Private components As System.ComponentModel.IContainer

    ' O código a seguir foi fornecido no Windows Forms Designer
    ' Pode ser modificado utilizando o Windows Forms Designer. 
    ' Não o modifique utilizando o editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77PerfisImprime))
        Me.cmdDialog = New VBLibrary.VB6CommonDialog()
        Me.lstPerfis = New VBLibrary.VB6ListBox()
        Me.chkSomenteAtivos_001 = New VBLibrary.VB6CheckBox()
        Me.cmdIndice = New VBLibrary.VB6CommandButton()
        Me.cmdDesmarcaTodos = New VBLibrary.VB6CommandButton()
        Me.cmdMarcaTodos = New VBLibrary.VB6CommandButton()
        Me.chkSomenteAtivos_000 = New VBLibrary.VB6CheckBox()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.frOpcoes = New VBLibrary.VB6Frame()
        Me.chkExporta = New VBLibrary.VB6CheckBox()
        Me.frmEmpresa = New VBLibrary.VB6Frame()
        Me.cbEmpresas = New VBLibrary.VB6ComboBox()
        Me.frmOptGer = New VBLibrary.VB6Frame()
        Me.optEmissao_001 = New VBLibrary.VB6OptionButton()
        Me.optEmissao_000 = New VBLibrary.VB6OptionButton()
        Me.frmOptRel = New VBLibrary.VB6Frame()
        Me.optUsuarios_002 = New VBLibrary.VB6OptionButton()
        Me.optUsuarios_001 = New VBLibrary.VB6OptionButton()
        Me.optUsuarios_000 = New VBLibrary.VB6OptionButton()
        Me.frSelecRel = New VBLibrary.VB6Frame()
        Me.chkModeloEP = New VBLibrary.VB6CheckBox()
        Me.optRel_006 = New VBLibrary.VB6OptionButton()
        Me.optRel_005 = New VBLibrary.VB6OptionButton()
        Me.optRel_004 = New VBLibrary.VB6OptionButton()
        Me.optRel_003 = New VBLibrary.VB6OptionButton()
        Me.optRel_002 = New VBLibrary.VB6OptionButton()
        Me.optRel_001 = New VBLibrary.VB6OptionButton()
        Me.optRel_000 = New VBLibrary.VB6OptionButton()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.frOpcoes.SuspendLayout()
        Me.frmEmpresa.SuspendLayout()
        Me.frmOptGer.SuspendLayout()
        Me.frmOptRel.SuspendLayout()
        Me.frSelecRel.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdDialog
        '
        Me.cmdDialog.ColorDialog = Nothing
        Me.cmdDialog.FontDialog = Nothing
        Me.cmdDialog.FontSize = 8.0!
        Me.cmdDialog.Name = "cmdDialog"
        Me.cmdDialog.Name6 = "cmdDialog"
        Me.cmdDialog.OpenFileDialog = Nothing
        Me.cmdDialog.ParentForm = Me
        Me.cmdDialog.PrintDialog = Nothing
        Me.cmdDialog.SaveFileDialog = Nothing
        '
        'lstPerfis
        '
        Me.lstPerfis.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstPerfis.ItemHeight = 14
        Me.lstPerfis.Location = New System.Drawing.Point(8, 107)
        Me.lstPerfis.Name = "lstPerfis"
        Me.lstPerfis.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstPerfis.Size = New System.Drawing.Size(457, 158)
        Me.lstPerfis.TabIndex = 23
        '
        'chkSomenteAtivos_001
        '
        Me.chkSomenteAtivos_001.BackColor = System.Drawing.SystemColors.Control
        Me.chkSomenteAtivos_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSomenteAtivos_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSomenteAtivos_001.Location = New System.Drawing.Point(144, 88)
        Me.chkSomenteAtivos_001.Name = "chkSomenteAtivos_001"
        Me.chkSomenteAtivos_001.Size = New System.Drawing.Size(181, 17)
        Me.chkSomenteAtivos_001.TabIndex = 22
        Me.chkSomenteAtivos_001.Text = "&Exibe somente desabilitados"
        Me.chkSomenteAtivos_001.UseVisualStyleBackColor = False
        '
        'cmdIndice
        '
        Me.cmdIndice.BackColor = System.Drawing.SystemColors.Control
        Me.cmdIndice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdIndice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdIndice.Location = New System.Drawing.Point(456, 440)
        Me.cmdIndice.Name = "cmdIndice"
        Me.cmdIndice.Size = New System.Drawing.Size(120, 21)
        Me.cmdIndice.TabIndex = 17
        Me.cmdIndice.Text = "&Índice"
        Me.cmdIndice.UseVisualStyleBackColor = False
        '
        'cmdDesmarcaTodos
        '
        Me.cmdDesmarcaTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarcaTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarcaTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarcaTodos.Location = New System.Drawing.Point(472, 130)
        Me.cmdDesmarcaTodos.Name = "cmdDesmarcaTodos"
        Me.cmdDesmarcaTodos.Size = New System.Drawing.Size(113, 22)
        Me.cmdDesmarcaTodos.TabIndex = 16
        Me.cmdDesmarcaTodos.Text = "&Desmarca Todos"
        Me.cmdDesmarcaTodos.UseVisualStyleBackColor = False
        '
        'cmdMarcaTodos
        '
        Me.cmdMarcaTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarcaTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMarcaTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarcaTodos.Location = New System.Drawing.Point(472, 106)
        Me.cmdMarcaTodos.Name = "cmdMarcaTodos"
        Me.cmdMarcaTodos.Size = New System.Drawing.Size(113, 22)
        Me.cmdMarcaTodos.TabIndex = 15
        Me.cmdMarcaTodos.Text = "&Marca Todos"
        Me.cmdMarcaTodos.UseVisualStyleBackColor = False
        '
        'chkSomenteAtivos_000
        '
        Me.chkSomenteAtivos_000.BackColor = System.Drawing.SystemColors.Control
        Me.chkSomenteAtivos_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSomenteAtivos_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSomenteAtivos_000.Location = New System.Drawing.Point(8, 88)
        Me.chkSomenteAtivos_000.Name = "chkSomenteAtivos_000"
        Me.chkSomenteAtivos_000.Size = New System.Drawing.Size(125, 17)
        Me.chkSomenteAtivos_000.TabIndex = 6
        Me.chkSomenteAtivos_000.Text = "&Exibe somente ativos"
        Me.chkSomenteAtivos_000.UseVisualStyleBackColor = False
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(596, 39)
        Me.CRTBAR1.TabIndex = 5
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.Solid
        Me.Picture1.Controls.Add(Me.Label3)
        Me.Picture1.Controls.Add(Me.Label4)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(596, 49)
        Me.Picture1.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(12, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Emissão de Perfis"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(24, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(143, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Emissão de Perfis de Acesso"
        '
        'frOpcoes
        '
        Me.frOpcoes.BackColor = System.Drawing.SystemColors.Control
        Me.frOpcoes.Controls.Add(Me.chkExporta)
        Me.frOpcoes.Controls.Add(Me.frmEmpresa)
        Me.frOpcoes.Controls.Add(Me.frmOptGer)
        Me.frOpcoes.Controls.Add(Me.frmOptRel)
        Me.frOpcoes.Controls.Add(Me.frSelecRel)
        Me.frOpcoes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frOpcoes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frOpcoes.Location = New System.Drawing.Point(8, 272)
        Me.frOpcoes.Name = "frOpcoes"
        Me.frOpcoes.Size = New System.Drawing.Size(580, 277)
        Me.frOpcoes.TabIndex = 0
        Me.frOpcoes.TabStop = False
        Me.frOpcoes.Text = "<>"
        '
        'chkExporta
        '
        Me.chkExporta.BackColor = System.Drawing.SystemColors.Control
        Me.chkExporta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkExporta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkExporta.Location = New System.Drawing.Point(321, 168)
        Me.chkExporta.Name = "chkExporta"
        Me.chkExporta.Size = New System.Drawing.Size(126, 19)
        Me.chkExporta.TabIndex = 28
        Me.chkExporta.Text = "Exporta para Arquivo"
        Me.chkExporta.UseVisualStyleBackColor = False
        '
        'frmEmpresa
        '
        Me.frmEmpresa.BackColor = System.Drawing.SystemColors.Control
        Me.frmEmpresa.Controls.Add(Me.cbEmpresas)
        Me.frmEmpresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmEmpresa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmEmpresa.Location = New System.Drawing.Point(12, 200)
        Me.frmEmpresa.Name = "frmEmpresa"
        Me.frmEmpresa.Size = New System.Drawing.Size(556, 65)
        Me.frmEmpresa.TabIndex = 20
        Me.frmEmpresa.TabStop = False
        Me.frmEmpresa.Text = "Empresa Selecionada "
        '
        'cbEmpresas
        '
        Me.cbEmpresas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbEmpresas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbEmpresas.Location = New System.Drawing.Point(16, 24)
        Me.cbEmpresas.Name = "cbEmpresas"
        Me.cbEmpresas.Size = New System.Drawing.Size(526, 21)
        Me.cbEmpresas.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbEmpresas.TabIndex = 21
        '
        'frmOptGer
        '
        Me.frmOptGer.BackColor = System.Drawing.SystemColors.Control
        Me.frmOptGer.Controls.Add(Me.optEmissao_001)
        Me.frmOptGer.Controls.Add(Me.optEmissao_000)
        Me.frmOptGer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmOptGer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmOptGer.Location = New System.Drawing.Point(320, 16)
        Me.frmOptGer.Name = "frmOptGer"
        Me.frmOptGer.Size = New System.Drawing.Size(248, 49)
        Me.frmOptGer.TabIndex = 12
        Me.frmOptGer.TabStop = False
        Me.frmOptGer.Text = "Opções de Emissão"
        '
        'optEmissao_001
        '
        Me.optEmissao_001.BackColor = System.Drawing.SystemColors.Control
        Me.optEmissao_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optEmissao_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optEmissao_001.Location = New System.Drawing.Point(80, 24)
        Me.optEmissao_001.Name = "optEmissao_001"
        Me.optEmissao_001.Size = New System.Drawing.Size(70, 17)
        Me.optEmissao_001.TabIndex = 14
        Me.optEmissao_001.TabStop = True
        Me.optEmissao_001.Text = "Empresa"
        Me.optEmissao_001.UseVisualStyleBackColor = False
        '
        'optEmissao_000
        '
        Me.optEmissao_000.BackColor = System.Drawing.SystemColors.Control
        Me.optEmissao_000.Checked = True
        Me.optEmissao_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optEmissao_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optEmissao_000.Location = New System.Drawing.Point(16, 24)
        Me.optEmissao_000.Name = "optEmissao_000"
        Me.optEmissao_000.Size = New System.Drawing.Size(58, 17)
        Me.optEmissao_000.TabIndex = 13
        Me.optEmissao_000.TabStop = True
        Me.optEmissao_000.Text = "Geral"
        Me.optEmissao_000.UseVisualStyleBackColor = False
        '
        'frmOptRel
        '
        Me.frmOptRel.BackColor = System.Drawing.SystemColors.Control
        Me.frmOptRel.Controls.Add(Me.optUsuarios_002)
        Me.frmOptRel.Controls.Add(Me.optUsuarios_001)
        Me.frmOptRel.Controls.Add(Me.optUsuarios_000)
        Me.frmOptRel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmOptRel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmOptRel.Location = New System.Drawing.Point(320, 72)
        Me.frmOptRel.Name = "frmOptRel"
        Me.frmOptRel.Size = New System.Drawing.Size(248, 85)
        Me.frmOptRel.TabIndex = 11
        Me.frmOptRel.TabStop = False
        Me.frmOptRel.Text = "Opções do Relatório"
        '
        'optUsuarios_002
        '
        Me.optUsuarios_002.BackColor = System.Drawing.SystemColors.Control
        Me.optUsuarios_002.Checked = True
        Me.optUsuarios_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optUsuarios_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optUsuarios_002.Location = New System.Drawing.Point(16, 60)
        Me.optUsuarios_002.Name = "optUsuarios_002"
        Me.optUsuarios_002.Size = New System.Drawing.Size(217, 17)
        Me.optUsuarios_002.TabIndex = 26
        Me.optUsuarios_002.TabStop = True
        Me.optUsuarios_002.Text = "Todos usuários"
        Me.optUsuarios_002.UseVisualStyleBackColor = False
        '
        'optUsuarios_001
        '
        Me.optUsuarios_001.BackColor = System.Drawing.SystemColors.Control
        Me.optUsuarios_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optUsuarios_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optUsuarios_001.Location = New System.Drawing.Point(16, 42)
        Me.optUsuarios_001.Name = "optUsuarios_001"
        Me.optUsuarios_001.Size = New System.Drawing.Size(217, 17)
        Me.optUsuarios_001.TabIndex = 25
        Me.optUsuarios_001.TabStop = True
        Me.optUsuarios_001.Text = "Somente usuários desabilitados"
        Me.optUsuarios_001.UseVisualStyleBackColor = False
        '
        'optUsuarios_000
        '
        Me.optUsuarios_000.BackColor = System.Drawing.SystemColors.Control
        Me.optUsuarios_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optUsuarios_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optUsuarios_000.Location = New System.Drawing.Point(16, 24)
        Me.optUsuarios_000.Name = "optUsuarios_000"
        Me.optUsuarios_000.Size = New System.Drawing.Size(217, 17)
        Me.optUsuarios_000.TabIndex = 24
        Me.optUsuarios_000.TabStop = True
        Me.optUsuarios_000.Text = "Somente usuários ativos"
        Me.optUsuarios_000.UseVisualStyleBackColor = False
        '
        'frSelecRel
        '
        Me.frSelecRel.BackColor = System.Drawing.SystemColors.Control
        Me.frSelecRel.Controls.Add(Me.chkModeloEP)
        Me.frSelecRel.Controls.Add(Me.optRel_006)
        Me.frSelecRel.Controls.Add(Me.optRel_005)
        Me.frSelecRel.Controls.Add(Me.optRel_004)
        Me.frSelecRel.Controls.Add(Me.optRel_003)
        Me.frSelecRel.Controls.Add(Me.optRel_002)
        Me.frSelecRel.Controls.Add(Me.optRel_001)
        Me.frSelecRel.Controls.Add(Me.optRel_000)
        Me.frSelecRel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frSelecRel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frSelecRel.Location = New System.Drawing.Point(12, 16)
        Me.frSelecRel.Name = "frSelecRel"
        Me.frSelecRel.Size = New System.Drawing.Size(301, 181)
        Me.frSelecRel.TabIndex = 1
        Me.frSelecRel.TabStop = False
        Me.frSelecRel.Text = "Seleção de Relatórios"
        '
        'chkModeloEP
        '
        Me.chkModeloEP.BackColor = System.Drawing.SystemColors.Control
        Me.chkModeloEP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkModeloEP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkModeloEP.Location = New System.Drawing.Point(35, 138)
        Me.chkModeloEP.Name = "chkModeloEP"
        Me.chkModeloEP.Size = New System.Drawing.Size(121, 17)
        Me.chkModeloEP.TabIndex = 29
        Me.chkModeloEP.Text = "Modelo em pares"
        Me.chkModeloEP.UseVisualStyleBackColor = False
        '
        'optRel_006
        '
        Me.optRel_006.BackColor = System.Drawing.SystemColors.Control
        Me.optRel_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRel_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRel_006.Location = New System.Drawing.Point(16, 152)
        Me.optRel_006.Name = "optRel_006"
        Me.optRel_006.Size = New System.Drawing.Size(137, 25)
        Me.optRel_006.TabIndex = 27
        Me.optRel_006.TabStop = True
        Me.optRel_006.Text = "Descrição dos Perfis"
        Me.optRel_006.UseVisualStyleBackColor = False
        '
        'optRel_005
        '
        Me.optRel_005.BackColor = System.Drawing.SystemColors.Control
        Me.optRel_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRel_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRel_005.Location = New System.Drawing.Point(16, 116)
        Me.optRel_005.Name = "optRel_005"
        Me.optRel_005.Size = New System.Drawing.Size(241, 25)
        Me.optRel_005.TabIndex = 19
        Me.optRel_005.TabStop = True
        Me.optRel_005.Text = "Relação Empresa x Perfil"
        Me.optRel_005.UseVisualStyleBackColor = False
        '
        'optRel_004
        '
        Me.optRel_004.BackColor = System.Drawing.SystemColors.Control
        Me.optRel_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRel_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRel_004.Location = New System.Drawing.Point(16, 96)
        Me.optRel_004.Name = "optRel_004"
        Me.optRel_004.Size = New System.Drawing.Size(241, 25)
        Me.optRel_004.TabIndex = 18
        Me.optRel_004.TabStop = True
        Me.optRel_004.Text = "Relação Funcionário x Perfil"
        Me.optRel_004.UseVisualStyleBackColor = False
        '
        'optRel_003
        '
        Me.optRel_003.BackColor = System.Drawing.SystemColors.Control
        Me.optRel_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRel_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRel_003.Location = New System.Drawing.Point(16, 76)
        Me.optRel_003.Name = "optRel_003"
        Me.optRel_003.Size = New System.Drawing.Size(241, 25)
        Me.optRel_003.TabIndex = 10
        Me.optRel_003.TabStop = True
        Me.optRel_003.Text = "Recursos"
        Me.optRel_003.UseVisualStyleBackColor = False
        '
        'optRel_002
        '
        Me.optRel_002.BackColor = System.Drawing.SystemColors.Control
        Me.optRel_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRel_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRel_002.Location = New System.Drawing.Point(16, 56)
        Me.optRel_002.Name = "optRel_002"
        Me.optRel_002.Size = New System.Drawing.Size(241, 25)
        Me.optRel_002.TabIndex = 9
        Me.optRel_002.TabStop = True
        Me.optRel_002.Text = "Inicial (Módulos/Tipo de pessoa/Empresa)"
        Me.optRel_002.UseVisualStyleBackColor = False
        '
        'optRel_001
        '
        Me.optRel_001.BackColor = System.Drawing.SystemColors.Control
        Me.optRel_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRel_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRel_001.Location = New System.Drawing.Point(16, 36)
        Me.optRel_001.Name = "optRel_001"
        Me.optRel_001.Size = New System.Drawing.Size(241, 25)
        Me.optRel_001.TabIndex = 8
        Me.optRel_001.TabStop = True
        Me.optRel_001.Text = "Índice"
        Me.optRel_001.UseVisualStyleBackColor = False
        '
        'optRel_000
        '
        Me.optRel_000.BackColor = System.Drawing.SystemColors.Control
        Me.optRel_000.Checked = True
        Me.optRel_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRel_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRel_000.Location = New System.Drawing.Point(16, 16)
        Me.optRel_000.Name = "optRel_000"
        Me.optRel_000.Size = New System.Drawing.Size(241, 25)
        Me.optRel_000.TabIndex = 7
        Me.optRel_000.TabStop = True
        Me.optRel_000.Text = "Todos relatórios"
        Me.optRel_000.UseVisualStyleBackColor = False
        '
        'f77PerfisImprime
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(596, 557)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.lstPerfis)
        Me.Controls.Add(Me.chkSomenteAtivos_001)
        Me.Controls.Add(Me.cmdIndice)
        Me.Controls.Add(Me.cmdDesmarcaTodos)
        Me.Controls.Add(Me.cmdMarcaTodos)
        Me.Controls.Add(Me.chkSomenteAtivos_000)
        Me.Controls.Add(Me.frOpcoes)
        Me.HelpContextID = 90203000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(138, 79)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f77PerfisImprime"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Emissão"
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.frOpcoes.ResumeLayout(False)
        Me.frmEmpresa.ResumeLayout(False)
        Me.frmOptGer.ResumeLayout(False)
        Me.frmOptRel.ResumeLayout(False)
        Me.frSelecRel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public chkSomenteAtivos As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CheckBox)
    Public optEmissao As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optUsuarios As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optRel As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public WithEvents cmdDialog As VBLibrary.VB6CommonDialog
    Public WithEvents lstPerfis As VBLibrary.VB6ListBox
    Public WithEvents chkSomenteAtivos_001 As VBLibrary.VB6CheckBox
    Public WithEvents cmdIndice As VBLibrary.VB6CommandButton
    Public WithEvents cmdDesmarcaTodos As VBLibrary.VB6CommandButton
    Public WithEvents cmdMarcaTodos As VBLibrary.VB6CommandButton
    Public WithEvents chkSomenteAtivos_000 As VBLibrary.VB6CheckBox
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents frOpcoes As VBLibrary.VB6Frame
    Public WithEvents chkExporta As VBLibrary.VB6CheckBox
    Public WithEvents frmEmpresa As VBLibrary.VB6Frame
    Public WithEvents cbEmpresas As VBLibrary.VB6ComboBox
    Public WithEvents frmOptGer As VBLibrary.VB6Frame
    Public WithEvents optEmissao_001 As VBLibrary.VB6OptionButton
    Public WithEvents optEmissao_000 As VBLibrary.VB6OptionButton
    Public WithEvents frmOptRel As VBLibrary.VB6Frame
    Public WithEvents optUsuarios_002 As VBLibrary.VB6OptionButton
    Public WithEvents optUsuarios_001 As VBLibrary.VB6OptionButton
    Public WithEvents optUsuarios_000 As VBLibrary.VB6OptionButton
    Public WithEvents frSelecRel As VBLibrary.VB6Frame
    Public WithEvents chkModeloEP As VBLibrary.VB6CheckBox
    Public WithEvents optRel_006 As VBLibrary.VB6OptionButton
    Public WithEvents optRel_005 As VBLibrary.VB6OptionButton
    Public WithEvents optRel_004 As VBLibrary.VB6OptionButton
    Public WithEvents optRel_003 As VBLibrary.VB6OptionButton
    Public WithEvents optRel_002 As VBLibrary.VB6OptionButton
    Public WithEvents optRel_001 As VBLibrary.VB6OptionButton
    Public WithEvents optRel_000 As VBLibrary.VB6OptionButton
End Class
