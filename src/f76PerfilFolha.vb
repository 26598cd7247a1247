' A form that lists the folha records returned for the current profile code in G_GEN and lets the
' user link or unlink each one by double-clicking it. On load, the form hands the login connection
' and class to oPrfFolha, builds the grid header and calls sMontaTela to fill the rows. A picture
' in column 2 marks a linked folha. Toggling that picture calls ProcessaVincFolha, writes an audit
' entry and raises the global privilege-changed flag.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Class f76PerfilFolha
  Inherits VBLibrary.VB6Form

  ''' <summary>
  ''' Set to True only while sMontaTela is filling the grid.
  ''' </summary>
  Private fLoading As Boolean
  ''' <summary>
  ''' Works as a cursor: BuscaVincFolha opens the read, Retorno 0 means a current record, and
  ''' LeProximo advances to the next one.
  ''' </summary>
  Private oPrfFolha As New o76PerfilFolha

  <System.Diagnostics.DebuggerNonUserCode()> _
  Public Sub New()
    MyBase.New()
    InitializeComponents()
  End Sub

  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub InitializeComponents()
    MyBase.ObjectIsInitializing = True
    InitializeComponent()
    MyBase.ObjectIsInitializing = False
  End Sub

  Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
    ' Any error shows a message and resumes at the exit label, which restores the mouse pointer.
    On Error GoTo Erro_CRTBAR1_Clicado

    Select Case button.Key
      Case "SAI"
        VBLibrary.VB6Methods.Unload6(Me)
    End Select

Sai_CRTBAR1_Clicado:
    MousePointer = 0
    Exit Sub

Erro_CRTBAR1_Clicado:
    Dim iRetorno As Short
    iRetorno = CR77Lib.oErr.CR_ExibeErros(VB.Err.Number, VB.Err.Description, vbCritical + vbOKOnly + vbDefaultButton1, "Operação", False)
    Resume Sai_CRTBAR1_Clicado
  End Sub

  Private Sub Form_Load() Handles MyBase.Load
    setaHelpContextID(Me)
    ' From here on, errors in the rest of Form_Load are skipped silently; sMontaTela uses its own
    ' handler.
    On Error Resume Next
    With oPrfFolha
      .BDConexao = CR77LibLogin.HSIS.BDConexao
      .BDClasse = CR77LibLogin.HSIS.BDClasse
    End With

    CR_s76CenterForm(Me)
    CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
    CRTBAR1.CR_SetBarra("00001")

    stBar.Panels.Item(1).Text = G_GEN.G_sCodPerfil
    stBar.Panels.Item(2).Text = G_GEN.G_sNomePerfil

    With Grid1
      ' Sizes the grid to its visible height at 230 per row, so a height of 2300 gives 10 rows,
      ' with row 0 as the fixed header.
      .Rows = .Height / 230
      .Cols = 3
      .ColWidth(0) = 650
      .ColWidth(1) = 4515
      .ColWidth(2) = 450

      .FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
      .FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
      .FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter

      .Row = 0
      .Col = 0
      .Text = " # "
      .Col = 1
      .Text = "Denominação da Folha"
      .Col = 2
      .Text = " "

    End With
    sMontaTela()
  End Sub

  Private Sub sMontaTela()
    On Error GoTo Erro_sMontaTela

    Dim iLinha As Short, iTotReg As Short

    MousePointer = 11
    fLoading = True
    With Grid1
      ' Dropping to 1 row first clears the earlier data rows before the grid is resized.
      .Rows = 1
      .Rows = .Height / 230
    End With

    With oPrfFolha
      .BuscaVincFolha(G_GEN.G_sCodPerfil)
      iLinha = 1
      iTotReg = 0
      ' Writes one row per record, starting at row 1 below the header.
      Do While .Retorno = 0
        Grid1.Row = iLinha
        Grid1.Col = 0
        Grid1.Text = .CodFolha
        Grid1.Col = 1
        Grid1.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
        Grid1.Text = .NomeFolha
        Grid1.Col = 2
        ' A record whose profile matches the current one is linked, so it gets the picOK mark.
        If .CodPerfil = G_GEN.G_sCodPerfil Then
          Grid1.CellPicture = picOK.Picture
          iTotReg = iTotReg + 1
        Else
          Grid1.CellPicture = VBLibrary.VB6Methods.LoadPicture6(Nothing, Nothing, Nothing, Nothing, Nothing)
        End If
        iLinha = iLinha + 1
        ' Grows the grid as needed: with 10 rows (0–9), after row 9 is written iLinha becomes 10,
        ' which is greater than 9, so Rows becomes 11.
        If iLinha > Grid1.Rows - 1 Then Grid1.Rows = iLinha + 1
        .LeProximo()
      Loop

    End With

Sai_sMontaTela:
    CRTBAR1.CR_SetBarra("0")
    fLoading = False
    MousePointer = 0
    Exit Sub

Erro_sMontaTela:
    Dim iRetorno As Short
    iRetorno = CR77Lib.oErr.CR_ExibeErros(VB.Err.Number, VB.Err.Description, vbCritical + vbOKOnly + vbDefaultButton1, "Exibição da Tela", False)
    Resume Sai_sMontaTela
  End Sub

  Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
    On Error Resume Next
    f76CstPerfilEmpFilial = Nothing
  End Sub

  Private Sub Grid1_Click() Handles Grid1.Click
    With Grid1
      .Col = 0
      ' An empty code column means a blank row, so there is nothing to act on.
      If .Text = "" Then Exit Sub
      .Col = 1
      .Col = 2
    End With

  End Sub

  Private Sub Grid1_DblClick() Handles Grid1.DblClick
    Dim sCodFolha As String = ""
    Dim sNomeFolha As String = ""

    With Grid1
      .Col = 0
      If .Text = "" Then Exit Sub
      sCodFolha = .Text
      .Col = 1
      sNomeFolha = .Text
      .Col = 2
      MousePointer = 11
      ' Is compares object references, so a cell counts as marked only when it holds the same
      ' picture object as picOK. The action flips the mark, calling with 0 to remove the link or 1
      ' to add it.
      If .CellPicture Is picOK.Picture Then
        .CellPicture = VBLibrary.VB6Methods.LoadPicture6(Nothing, Nothing, Nothing, Nothing, Nothing)
        oPrfFolha.ProcessaVincFolha(G_GEN.G_sCodPerfil, sCodFolha, 0)
        CR77Lib.oAudit.CR_aNroModulo = CR77LibLogin.HSIS.NroModulo
        CR77Lib.oAudit.CR_aCodEmpresa = "000"
        CR77Lib.oAudit.CR_Registra("Perfil/Folha/Exclui: " & G_GEN.G_sCodPerfil & "-" & sCodFolha & "-" & sNomeFolha)
      Else
        .CellPicture = picOK.Picture
        oPrfFolha.ProcessaVincFolha(G_GEN.G_sCodPerfil, sCodFolha, 1)
        CR77Lib.oAudit.CR_aNroModulo = CR77LibLogin.HSIS.NroModulo
        CR77Lib.oAudit.CR_aCodEmpresa = "000"
        CR77Lib.oAudit.CR_Registra("Perfil/Folha/Inclui: " & G_GEN.G_sCodPerfil & "-" & sCodFolha & "-" & sNomeFolha)
      End If
      ' Set after either branch so other code can tell that the profile's privileges changed.
      G_GEN.G_fPrivAlterado = True
      MousePointer = 0
      .Col = 0
    End With
  End Sub
End Class
