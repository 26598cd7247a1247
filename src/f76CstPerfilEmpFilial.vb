' Shows the branches of the current company for the current profile in a grid and lets the user
' link or unlink each one. On load, the form connects the data object to the shared connection and
' sets up a three-column grid header. It then calls sMontaTela, which reads records through
' BuscaVincFilial and LeProximo and draws a check picture where a branch is linked. A click copies
' the row's branch code and name to globals. A double-click flips the picture, calls
' ProcessaVincFilial, writes an audit entry and sets G_fPrivAlterado.
Option Explicit On
Imports Microsoft.VisualBasic.Constants
Imports Microsoft.VisualBasic
Imports System.Diagnostics

Partial Friend Class f76CstPerfilEmpFilial
    Inherits VBLibrary.VB6Form

    Const Busca As Short = 0
    Const LIMPA As Short = 1

    ''' <summary>
    ''' Passed as the last argument of ProcessaVincFilial: Filial when removing a link, LOTACAO when
    ''' adding one.
    ''' </summary>
    Const Filial As Short = 0
    Const LOTACAO As Short = 1

    ''' <summary>
    ''' True only while sMontaTela is filling the grid.
    ''' </summary>
    Dim fLoading As Boolean
    Dim fFlip As Boolean

    ''' <summary>
    ''' Shared by loading and double-clicking; Form_Load must set BDConexao and BDClasse before any
    ''' query runs.
    ''' </summary>
    Private oCstPrfFil As New o76CstPerfilFilial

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
        ' Errors go to L1, which reports them through oErr and resumes at L0 so the mouse pointer
        ' is still reset.
        On Error GoTo L1

        Select Case button.Key
            ' Only the "SAI" key is acted on, and it unloads the form; other keys just reset the
            ' pointer.
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
        End Select

L0:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L1:
        Dim Resp As Short
        Resp = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume L0
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        ' Errors from here on are ignored, so a failed setup step does not stop the form from
        ' opening.
        On Error Resume Next
        With oCstPrfFil
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With

        CR_s76CenterForm(Me)

        CRTBAR1.CR_SetBarra("00001")

        stBar.Panels.Item(1).Text = G_sCodPerfil
        stBar.Panels.Item(2).Text = G_sNomePerfil

        txEmpresa.Text = G_sCodEmp & "-" & G_sNomeEmp

        ' Row count follows the grid height at 230 units per row; for example, a height of 2300
        ' gives 10 rows, of which row 0 is the header.
        Grid1.Rows = Grid1.Height / 230
        Grid1.Cols = 3
        Grid1.ColWidth(0) = 650
        Grid1.ColWidth(1) = 4245
        Grid1.ColWidth(2) = 450

        Grid1.FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        Grid1.FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        Grid1.FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter

        Grid1.Row = 0
        Grid1.Col = 0
        Grid1.Text = " # "

        Grid1.Col = 1
        Grid1.Text = "Filial"

        Grid1.Col = 2
        Grid1.Text = " "

        sMontaTela()


    End Sub

    Private Sub sMontaTela()
        On Error GoTo L1

        Dim sS As Short
        Dim iI As Short
        Dim iC As Short

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        fLoading = True

        ' Dropping to one row clears the old data rows before the visible row count is restored.
        Grid1.Rows = 1
        Grid1.Rows = Grid1.Height / 230

        With oCstPrfFil
            .BuscaVincFilial(G_sCodPerfil, G_sCodEmp)
            iI = 1
            sS = 0
            ' A Retorno of 0 means a current record is available; LeProximo advances, and any
            ' other value ends the loop.
            Do While .Retorno = 0
                Grid1.Row = iI
                Grid1.Col = 0
                Grid1.Text = .NroFilial
                Grid1.Col = 1
                Grid1.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                Grid1.Text = .NomeFilial
                Grid1.Col = 2
                ' A branch counts as linked when the record's profile code equals the current
                ' profile, and sS counts these.
                If .CodPerfil = G_sCodPerfil Then
                    Grid1.CellPicture = picOK.Picture
                    sS = sS + 1
                Else
                    Grid1.CellPicture = VBLibrary.VB6Methods.LoadPicture6(Nothing, Nothing, Nothing, Nothing, Nothing)
                End If
                iI = iI + 1
                ' The grid grows one row when full, so row iI always exists on the next pass; with
                ' 10 rows, filling row 9 makes iI 10 and Rows 11.
                If iI > Grid1.Rows - 1 Then
                    Grid1.Rows = iI + 1
                End If
                .LeProximo()
            Loop
        End With
L0:
        CRTBAR1.CR_SetBarra("0")
        fLoading = False
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L1:
        Dim Resp As Short
        Resp = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume L0


    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next

    End Sub

    Private Sub Grid1_Click() Handles Grid1.Click

        With Grid1
            .Col = 0
            ' An empty column 0 marks a filler row with no branch, so clicks there are ignored.
            If .Text <> "" Then
                G_iCodFilial = .Text
                .Col = 1
                G_sNomeFilial = .Text
                .Col = 2
            End If
        End With
    End Sub

    Private Sub Grid1_DblClick() Handles Grid1.DblClick
        Dim wNomFil As String

        wNomFil = ""

        With Grid1
            .Col = 0
            If .Text <> "" Then
                G_iCodFilial = .Text
                .Col = 1
                wNomFil = .Text
                .Col = 2

                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                ' The column 2 picture holds the link state: if it is picOK.Picture, the branch is
                ' linked and gets removed; otherwise it gets added.
                If .CellPicture Is picOK.Picture Then
                    .CellPicture = VBLibrary.VB6Methods.LoadPicture6(Nothing, Nothing, Nothing, Nothing, Nothing)
                    oCstPrfFil.ProcessaVincFilial(G_sCodPerfil, G_sCodEmp, G_iCodFilial, Filial)

                    oAudit.CR_aNroModulo = HSIS.NroModulo
                    ' The audit company is fixed to "000"; the real company code goes into the
                    ' message text.
                    oAudit.CR_aCodEmpresa = "000"
                    oAudit.CR_Registra("PerfilCst/Empresa/Filial/Exclui: " + G_sCodPerfil + "-" + G_sCodEmp + "-" + CStr(G_iCodFilial) + "-" + wNomFil)
                Else
                    .CellPicture = picOK.Picture
                    oCstPrfFil.ProcessaVincFilial(G_sCodPerfil, G_sCodEmp, G_iCodFilial, LOTACAO)

                    oAudit.CR_aNroModulo = HSIS.NroModulo
                    oAudit.CR_aCodEmpresa = "000"
                    oAudit.CR_Registra("PerfilCst/Empresa/Filial/Inclui: " + G_sCodPerfil + "-" + G_sCodEmp + "-" + CStr(G_iCodFilial) + "-" + wNomFil)
                End If
                G_fPrivAlterado = True
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                .Col = 0
            End If
        End With
    End Sub


End Class
