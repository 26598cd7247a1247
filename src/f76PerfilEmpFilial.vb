' Lets a user link or unlink the current company's branches (filiais) to the current profile,
' shown as a grid with three columns: number, name and a checkmark picture. sMontaTela rebuilds
' the grid from oPerfil's BuscaVincFilial/LeProximoVinculo cursor, using the global profile and
' company codes. Each change goes through oPerfil.ProcessaVincFilial. Double-clicking a row
' toggles one branch and writes an audit entry, while cmdTodas applies the chkSetReset state to
' every listed row and then reloads. Selecting a linked row stores its number and name in globals
' and enables cmdLotacoes, which opens f76PerfilLotacao modally.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic
Friend Class f76PerfilEmpFilial
	Inherits VBLibrary.VB6Form
	'UPGRADE_NOTE: DefInt A-Z statement was removed. Variables were explicitly declared as type Short. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="92AFD2D3-5B1E-47EB-9D1D-EB43C50B57D8"'

	'Constantes deste form ...
	
	Private Const Busca As Short = 0
	Private Const LIMPA As Short = 1
	
	''' <summary>
	''' These are the fourth argument to ProcessaVincFilial: Filial (0) is passed when a linked
	''' branch is unlinked, and LOTACAO (1) when an unlinked branch is linked.
	''' </summary>
	Private Const Filial As Short = 0
	Private Const LOTACAO As Short = 1
	
	'Variável deste form ...
	
	Private fLoading As Boolean
	Private fFlip As Boolean
	''' <summary>
	''' Kept for the form's lifetime and released in Form_Unload.
	''' </summary>
	Private oPerfil As New CRSegMgr80.Perfil
	
	
    Private Sub chkSetReset_Click() Handles chkSetReset.Click
        ' The caption follows the checkbox: value 1 shows "&Marca", and any other value shows
        ' "&Desmarca".
        If chkSetReset.Value = 1 Then
            chkSetReset.Caption = "&Marca"
        Else
            chkSetReset.Caption = "&Desmarca"
        End If
    End Sub
	
    Private Sub cmdLotacoes_Click() Handles cmdLotacoes.Click
        On Error Resume Next

        Call f76PerfilLotacao.Show(1, Nothing)
    End Sub

    Private Sub cmdTodas_Click() Handles cmdTodas.Click

        Dim i, x As Short

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' Walks the data rows from row 1 and stops at the first row with no branch number, which
        ' sMontaTela always leaves after the data. With the box at 0, only checked rows are sent
        ' with Filial; otherwise only unchecked rows are sent with LOTACAO. Cells are not touched
        ' here, because the grid is rebuilt from oPerfil afterwards.
        For i = 1 To Grid1.Rows - 1
            Grid1.Row = i : Grid1.Col = 0
            If Grid1.Text = "" Then Exit For
            x = CShort(Grid1.Text)
            Grid1.Col = 2
            If chkSetReset.Value = 0 Then
                If Grid1.CellPicture Is picOK.Picture Then
                    Call oPerfil.ProcessaVincFilial(G_sCodPerfil, G_sCodEmp, x, Filial)
                End If
            Else  'Marcando Todas
                If Not (Grid1.CellPicture Is picOK.Picture) Then
                    Call oPerfil.ProcessaVincFilial(G_sCodPerfil, G_sCodEmp, x, LOTACAO)
                End If
            End If
            ' Set for every visited row, whether or not a call was made for it.
            G_fPrivAlterado = True
        Next i
        Call sMontaTela()
        ' After unlinking, no row carries the checkmark, so the lotações button is turned off.
        If chkSetReset.Value = 0 Then cmdLotacoes.Enabled = False

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
	
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo L1

        Dim sKey As String

        sKey = button.Key

        Select Case sKey
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
        End Select

L0:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub
L1:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume L0
    End Sub
	

    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)

        On Error Resume Next

        Call CR_s76CenterForm(Me)

        Call CRTBAR1.CR_SetBarra("00001")
        stBar.Panels.Item(1).Text = G_sCodPerfil
        stBar.Panels.Item(2).Text = G_sNomePerfil
        txEmpresa.Text = G_sCodEmp & "-" & G_sNomeEmp

        ' The row count follows the control height at 230 per row. For example, a height of 4600
        ' gives 20 rows, with row 0 as the header.
        Grid1.Rows = CInt(Grid1.Height / 230)
        Grid1.Cols = 3
        Grid1.ColWidth(0) = 650
        Grid1.ColWidth(1) = 4245
        Grid1.ColWidth(2) = 450
        Grid1.FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        Grid1.FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        Grid1.FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        Grid1.Row = 0 : Grid1.Col = 0 : Grid1.Text = " # "
        Grid1.Col = 1 : Grid1.Text = "Filial"
        Grid1.Col = 2 : Grid1.Text = " "

        Call sMontaTela()

        G_iUsrTlAtiva = G_iUsrTlAtiva + 2
    End Sub

    Private Sub sMontaTela()
        On Error GoTo L1

        Dim i, y As Short

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        fLoading = True
        ' Shrinking to the header row discards the previous listing before the grid is resized to
        ' fill the control again.
        Grid1.Rows = 1

        Grid1.Rows = CInt(Grid1.Height / 230)

        With oPerfil
            Call .BuscaVincFilial(G_sCodPerfil, G_sCodEmp)
            i = 1 : y = 0
            ' Retorno 0 means a current record is available, and LeProximoVinculo(2) advances to
            ' the next one. A row gets the checkmark when the record's Codigo equals the current
            ' profile code.
            Do While .Retorno = 0
                Grid1.Row = i : Grid1.Col = 0 : Grid1.Text = CStr(.PerfilNroFilial)
                Grid1.Col = 1 : Grid1.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom : Grid1.Text = .PerfilNomeFilial
                Grid1.Col = 2
                If .Codigo = G_sCodPerfil Then
                    Grid1.CellPicture = picOK.Picture : y = y + 1
                Else
                    Grid1.CellPicture = VBLibrary.VB6Methods.LoadPicture6(Nothing, Nothing, Nothing, Nothing, Nothing)
                End If

                i = i + 1
                ' Keeps one empty row after the last branch. For example, with 20 rows, filling
                ' row 19 makes i 20, so Rows becomes 21.
                If i > Grid1.Rows - 1 Then Grid1.Rows = i + 1

                Call .LeProximoVinculo(2)
            Loop
        End With

L0:
        ' Reached both on success and after an error is shown, through Resume L0.
        Call CRTBAR1.CR_SetBarra("0")

        fLoading = False

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub
L1:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume L0
    End Sub
	
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next

        oPerfil = Nothing
        ' Also closes the lotações form, which this form opens.
        VBLibrary.VB6Methods.Unload6(f76PerfilLotacao)
    End Sub
	
    Private Sub Grid1_Click() Handles Grid1.Click
        With Grid1
            .Col = 0 : cmdLotacoes.Enabled = False
            If .Text <> "" Then
                ' The selected branch is kept in globals for use outside this form. The button is
                ' enabled only when the row carries the checkmark.
                G_iCodFilial = CShort(.Text)
                .Col = 1 : G_sNomeFilial = .Text
                .Col = 2
                If .CellPicture Is picOK.Picture Then cmdLotacoes.Enabled = True
            End If
        End With
    End Sub

    Private Sub Grid1_DblClick() Handles Grid1.DblClick
        Dim sStr As String
        sStr = ""


        With Grid1
            .Col = 0
            ' Double-clicking the blank rows below the data only disables the button.
            If .Text = "" Then cmdLotacoes.Enabled = False : Exit Sub
            G_iCodFilial = CShort(.Text)
            .Col = 1 : sStr = .Text
            .Col = 2
            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
            If .CellPicture Is picOK.Picture Then
                ' Unlinking needs confirmation, and only reply 6 goes ahead. Declining jumps to
                ' L0, so G_fPrivAlterado is left as it was.
                If oErr.CR_Msg(554, 36, "Confirmação") = 6 Then  '6=VbYes=Sim ...
                    .CellPicture = VBLibrary.VB6Methods.LoadPicture6(Nothing, Nothing, Nothing, Nothing, Nothing)
                    Call oPerfil.ProcessaVincFilial(G_sCodPerfil, G_sCodEmp, G_iCodFilial, Filial)
                    cmdLotacoes.Enabled = False
                    oAudit.CR_aNroModulo = HSIS.NroModulo
                    Call oAudit.CR_Registra("Perfil/Empresa/Filial/Exclui: " & G_sCodPerfil & "-" & G_sCodEmp & "-" & CStr(G_iCodFilial) & "-" & sStr)
                Else
                    GoTo L0
                End If
            Else
                ' Linking needs no confirmation. The cell is updated in place instead of reloading
                ' the grid.
                .CellPicture = picOK.Picture
                Call oPerfil.ProcessaVincFilial(G_sCodPerfil, G_sCodEmp, G_iCodFilial, LOTACAO)
                cmdLotacoes.Enabled = True
                oAudit.CR_aNroModulo = HSIS.NroModulo
                Call oAudit.CR_Registra("Perfil/Empresa/Filial/Inclui: " & G_sCodPerfil & "-" & G_sCodEmp & "-" & CStr(G_iCodFilial) & "-" & sStr)
            End If
            G_fPrivAlterado = True
        End With

L0:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        ' Leaves column 0 current, the column Grid1_Click reads first.
        Grid1.Col = 0
    End Sub
	
	
End Class
