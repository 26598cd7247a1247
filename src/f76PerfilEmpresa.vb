' Lists the companies linked to the current profile in a grid and lets the user link or unlink
' each one. Form_Load fills the grid from oPerfil and puts the picOK image on rows whose record
' code matches the profile code. That image then acts as the linked flag. A click stores the row's
' company in G_GEN and enables the branches button only for marked rows. A double click flips the
' mark, saves it through ProcessaVincEmpresa and writes an audit entry.
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Imports VBLibrary

Friend Class f76PerfilEmpresa
	Inherits VBLibrary.VB6Form
	
	''' <summary>
	''' Shared by the load loop and the double-click toggle, and released on unload.
	''' </summary>
	Private oPerfil As New CRSegMgr80.Perfil
	
    Private Sub cmdFiliais_Click() Handles cmdFiliais.Click
   
        On Error Resume Next
        ' The CST0049 custom build gets its own branch dialog, and both dialogs open modally.
        If Trim(HSIS.CustomID) = "CST0049" Then
            f76CstPerfilEmpFilial.Show(1)
        Else
            f76PerfilEmpFilial.Show(1)
        End If
    End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo L1

        Select Case button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub
        End Select

L0:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L1:
        Dim lResp As Short = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume L0
	End Sub
	
    Private Sub Form_Load() Handles MyBase.Load

        Dim lResp As Short
        Dim iNroLinha As Short

        setaHelpContextID(Me)

        On Error GoTo L1

        CR_s76CenterForm(Me)

        CRTBAR1.CR_SetBarra("00001")

        stBar.Panels(1).Text = G_GEN.G_sCodPerfil
        stBar.Panels(2).Text = G_GEN.G_sNomePerfil

        ' The row count follows the grid height at 230 per row, so a height of 2300 gives 10 rows,
        ' including the header.
        Grid1.Rows = CInt(Grid1.Height / 230)

        Grid1.Cols = 3

        Grid1.ColWidth(0) = 650
        Grid1.ColWidth(1) = 3670
        Grid1.ColWidth(2) = 450

        Grid1.FixedAlignment(0) = VBRUN.AlignmentConstants.vbCenter
        Grid1.FixedAlignment(1) = VBRUN.AlignmentConstants.vbCenter
        Grid1.FixedAlignment(2) = VBRUN.AlignmentConstants.vbCenter

        Grid1.Row = 0
        Grid1.Col = 0
        Grid1.Text = " # "
        Grid1.Col = 1
        Grid1.Text = "Empresa"
        Grid1.Col = 2
        Grid1.Text = " "

        '' Loop com Vinculo/Perfil/Empresa
        With oPerfil
            Call .BuscaVincEmpresa(G_GEN.G_sCodPerfil)
            iNroLinha = 1

            ' The loop keeps going while Retorno is 0 after each read call.
            Do While .Retorno = 0

                Grid1.Row = iNroLinha
                Grid1.Col = 0
                Grid1.Text = .PerfilCodEmpresa
                Grid1.Col = 1
                Grid1.Text = .PerfilNomeEmpresa
                Grid1.Col = 2
                If .Codigo = G_GEN.G_sCodPerfil Then
                    Grid1.CellPicture = picOK.Picture
                Else
                    Grid1.CellPicture = VB6Methods.LoadPicture6(Nothing, Nothing, Nothing, Nothing, Nothing)
                End If

                iNroLinha = iNroLinha + 1
                ' Keeps the grid one row ahead. With 10 rows, filling row 9 makes iNroLinha 10,
                ' which is more than 9, so Rows becomes 11 and a blank row always follows the last
                ' company.
                If iNroLinha > Grid1.Rows - 1 Then
                    Grid1.Rows = iNroLinha + 1
                End If

                '' Lê próximo vinculo
                Call .LeProximoVinculo(0)
            Loop
        End With

        CRTBAR1.CR_SetBarra("0")

L0:
        ' Reached after a normal load and also after an error is shown, so this counter goes up
        ' either way.
        G_GEN.G_iUsrTlAtiva = G_GEN.G_iUsrTlAtiva + 2

        Me.Grid1.Row = 1
        Me.Grid1.Col = 1

        Exit Sub
L1:
        lResp = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume L0

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        oPerfil = Nothing
        VB6Methods.Unload6(f76PerfilEmpFilial)
    End Sub
	
	Private Sub Grid1_Click() Handles Grid1.Click
		
		cmdFiliais.Enabled = False
		
		With Grid1
			.Col = 0
			If .Text <> "" Then
				G_GEN.G_sCodEmp = .Text
				.Col = 1
				G_GEN.G_sNomeEmp = Grid1.Text
				.Col = 2
				' Is compares object references, so a cell counts as marked only when it holds the
				' same picture object that the load and double-click code assign.
				If .CellPicture Is picOK.Picture Then
					cmdFiliais.Enabled = True
				End If
			End If
		End With
		
	End Sub
	
	Private Sub Grid1_DblClick() Handles Grid1.DblClick
		
		Dim sEmpresa As String
		
		sEmpresa = ""
		
		'Permite marcar/desmarcar empresas
		With Grid1
			.Col = 0
			' A blank row has no company, so it disables the branch button and returns before the
			' hourglass is set.
			If .Text = "" Then
				cmdFiliais.Enabled = False
				Exit Sub
			Else
				G_GEN.G_sCodEmp = .Text
				.Col = 1
				sEmpresa = .Text
				.Col = 2
                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
				If .CellPicture Is picOK.Picture Then
                    ' Declining jumps to L0, which restores the pointer and leaves the mark and
                    ' the stored link unchanged.
                    If oErr.CR_Msg(553, 36, "Confirmação") <> vbYes Then GoTo L0
                    .CellPicture = VB6Methods.LoadPicture6(Nothing, Nothing, Nothing, Nothing, Nothing)
                    ' Called with 0 when unmarking and with 1 when marking, right after the grid
                    ' image changes.
                    Call oPerfil.ProcessaVincEmpresa(G_GEN.G_sCodPerfil, G_GEN.G_sCodEmp, 0)
                    cmdFiliais.Enabled = False
                    oAudit.CR_aNroModulo = HSIS.NroModulo
                    oAudit.CR_Registra("Perfil/Empresa/Exclui: " & G_GEN.G_sCodPerfil & "-" & G_GEN.G_sCodEmp & "-" & sEmpresa)
                Else
                    Grid1.CellPicture = picOK.Picture
                    Call oPerfil.ProcessaVincEmpresa(G_GEN.G_sCodPerfil, G_GEN.G_sCodEmp, 1)
                    cmdFiliais.Enabled = True
                    oAudit.CR_aNroModulo = HSIS.NroModulo
                    oAudit.CR_Registra("Perfil/Empresa/Inclui: " & G_GEN.G_sCodPerfil & "-" & G_GEN.G_sCodEmp & "-" & sEmpresa)
                End If
                ' Set after either change, but not when the user declines.
                G_GEN.G_fPrivAlterado = True
            End If
        End With

L0:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        ' Leaves column 0 current, the column both click handlers read first.
        Grid1.Col = 0

    End Sub

End Class
