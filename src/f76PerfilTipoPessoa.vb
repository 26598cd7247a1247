''' <summary>
''' Lists person types in a grid for the profile held in G_sCodPerfil, with a check picture in
''' column 2 on those the profile links to, and lets a double-click toggle each link. Form_Load
''' starts a search on oPerfil, then reads records with LeProximoVinculo until Retorno is not 0,
''' adding rows when needed. Each double-click saves the new link state through oPerfil, writes an
''' audit entry and sets G_fPrivAlterado. Closing the form releases oPerfil.
''' </summary>
Friend Class f76PerfilTipoPessoa
    Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Used by both loading and toggling, and released in Form_Unload.
    ''' </summary>
    Private oPerfil As New CRSegMgr80.Perfil
    ''' <summary>
    ''' Trimmed column-0 code of the row last clicked or double-clicked.
    ''' </summary>
    Private lsCdTipoPessoa As String = ""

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
        On Error GoTo L1

        ' Only "SAI" closes the form; any other key falls to L0 and only resets the pointer.
        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

        End Select

L0:
        Me.MousePointer = 0

        Exit Sub
' Shows the error under "Operação" and resumes at L0, so the pointer is reset even after a
' failure.
L1:
        Dim lResp As Short

        lResp = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume L0

    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        Dim lRow As Short

        CR77Lib.setaHelpContextID(Me)
        On Error GoTo L1

        Call CR77LibView.CR_s76CenterForm(Me)

        CRTBAR1.CR_SetBarra("00001")

        'Perfil
        stBar.Panels(1).Text = G_sCodPerfil
        stBar.Panels(2).Text = G_sNomePerfil

        ' Sizes the grid at 230 units per row, so a height of 2300 gives 10 rows including the
        ' header.
        Grid1.Rows = Me.Grid1.Height / 230
        Grid1.Cols = 3

        ' Tamanho das colunas do Grid
        Grid1.ColWidth(0) = 650
        Grid1.ColWidth(1) = 3670
        Grid1.ColWidth(2) = 450

        Grid1.FixedAlignment(0) = 2
        Grid1.FixedAlignment(1) = 2
        Grid1.FixedAlignment(2) = 2

        'Títulos
        Grid1.Row = 0
        Grid1.Col = 0
        Grid1.Text = " # "
        Grid1.Col = 1
        Grid1.Text = "Empresa"
        Grid1.Col = 2
        Grid1.Text = " "

        With oPerfil
            Call .BuscaVincTipoPessoa(G_sCodPerfil, "")

            lRow = 1
            ' A Retorno of 0 means a record was read; any other value ends the loop.
            Do While .Retorno = 0
                Grid1.Row = lRow
                Grid1.Col = 0
                Grid1.Text = .PerfilCodTipoPessoa.Trim()
                Grid1.Col = 1
                Grid1.Text = .PerfilNomeTipoPessoa.Trim()
                Grid1.Col = 2
                ' A row is checked only when the record's Codigo matches the current profile.
                If .Codigo = G_sCodPerfil Then
                    Grid1.CellPicture = picOK.Picture
                Else
                    Grid1.CellPicture = VBLibrary.VB6Methods.LoadPicture6(Nothing, Nothing, Nothing, Nothing, Nothing)
                End If

                lRow = lRow + 1
                ' With 10 rows, filling row 9 makes lRow 10, which is greater than 9, so Rows
                ' becomes 11 and a blank row is always ready.
                If lRow > Grid1.Rows - 1 Then
                    Grid1.Rows = lRow + 1
                End If
                Call .LeProximoVinculo(6)
            Loop
        End With

        CRTBAR1.CR_SetBarra("0")

' Also reached after an error, so the counter changes and the cursor moves to row 1 either way.
L0:
        G_iUsrTlAtiva = G_iUsrTlAtiva + 2
        Grid1.Row = 1
        Grid1.Col = 1

        Exit Sub
L1:
        Dim lResp As Short

        lResp = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)

        Resume L0

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next

        oPerfil = Nothing

    End Sub

    Private Sub Grid1_Click() Handles Grid1.Click

        With Grid1
            .Col = 0
            ' A blank code marks an empty filler row, which is ignored.
            If .Text = "" Then Exit Sub
            lsCdTipoPessoa = .Text.Trim()
            .Col = 0
            .ColSel = .Cols - 1

        End With


    End Sub

    Private Sub Grid1_DblClick() Handles Grid1.DblClick

        Dim lsDscTipoPessoa As String = ""

        With Grid1
            .Col = 0
            If (.Text = "") Then Exit Sub
            lsCdTipoPessoa = .Text.Trim()
            .Col = 1
            lsDscTipoPessoa = .Text.Trim()
            .Col = 2

            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

            ' This compares object references, so a cell counts as checked only if it holds
            ' picOK's own picture, as set here and in Form_Load.
            If .CellPicture Is picOK.Picture Then
                .CellPicture = VBLibrary.VB6Methods.LoadPicture6(Nothing, Nothing, Nothing, Nothing, Nothing)

                'Exclui Perfil x Tipo Pessoa
                Call oPerfil.ProcessaVincTipoPessoa(G_sCodPerfil, lsCdTipoPessoa, 0)

                'Auditagem Habilitada
                oAudit.CR_aNroModulo = HSIS.NroModulo
                oAudit.CR_Registra("Perfil/Tipo Pessoa/Exclui: " & G_sCodPerfil & "-" & lsCdTipoPessoa & "-" & lsDscTipoPessoa)
            Else
                .CellPicture = picOK.Picture

                'Inclui Perfil x Tipo Pessoa
                Call oPerfil.ProcessaVincTipoPessoa(G_sCodPerfil, lsCdTipoPessoa, 1)

                'Auditagem Habilitada
                oAudit.CR_aNroModulo = HSIS.NroModulo
                oAudit.CR_Registra("Perfil/Tipo Pessoa/Inclui: " & G_sCodPerfil & "-" & lsCdTipoPessoa & "-" & lsDscTipoPessoa)

            End If

            G_fPrivAlterado = True

        End With

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        ' Puts the cursor back on column 0 after the clicked cell was read.
        Grid1.Col = 0

    End Sub

End Class
