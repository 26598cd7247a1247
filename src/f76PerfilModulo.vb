''' <summary>
''' Shows which of the 32 modules are linked to the current profile and lets the user link or unlink
''' a module by clicking its row. Form_Load lays out the grid, clears every module's Ticado flag and
''' calls sMostraTela. sMostraTela reads the profile's links through oPerfil, marks those modules in
''' the shared CR77Lib.CR_vModulo array, and then fills one grid row per visible module. Grid1_Click
''' flips the clicked module's link, writes an audit entry, sets G_GEN.G_fPrivAlterado and redraws
''' the grid by calling sMostraTela again.
''' </summary>
Friend Class f76PerfilModulo
    Inherits VBLibrary.VB6Form
    '
    Private Const DELETA As Short = 0, Grava As Short = 1

    ''' <summary>
    ''' Number of the module in the last clicked row, read from column 0 of the grid and passed to
    ''' ProcessaVincModulo.
    ''' </summary>
    Private iModulo As Short
    ''' <summary>
    ''' Used to read links in sMostraTela and to change them in Grid1_Click; Form_Unload releases
    ''' it.
    ''' </summary>
    Private oPerfil As New CRSegMgr80.Perfil
    '
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub
    '
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub
    '
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        ' Any error shows a message, then resumes at Processa_Saida, which restores the default
        ' mouse pointer.
        On Error GoTo Trata_Erro
        '
        Select Case button.Key
            ' "SAI" unloads the form and returns at once; any other key only resets the pointer.
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
        End Select
Processa_Saida:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Trata_Erro:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Operação", 0)
        '
        Resume Processa_Saida
    End Sub
    '
    Private Sub Form_Load() Handles MyBase.Load
        Call CR77Lib.setaHelpContextID(Me)
        '
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        '
        Call CR77LibView.CR_s76CenterForm(Me)
        '
        CRTBAR1.CR_SetBarra("00001")
        'Aloja no stbar o parametro da rotina {Perfil}
        '
        stBar.Panels.Item(1).Text = G_GEN.G_sCodPerfil
        stBar.Panels.Item(2).Text = G_GEN.G_sNomePerfil
        '
        Me.Grid1.Rows = 16  ' na variável global, a variável com maior é o 15 
        Me.Grid1.Cols = 3
        '
        Me.Grid1.ColWidth(0) = 450
        ' The middle column takes what the two side columns leave; for example, a width of 5000
        ' gives 5000 - 1215 = 3785.
        Me.Grid1.ColWidth(1) = Me.Grid1.Width - (500 + 715)
        Me.Grid1.ColWidth(2) = 450

        Me.Grid1.FixedAlignment(0) = 2
        Me.Grid1.FixedAlignment(1) = 2
        Me.Grid1.FixedAlignment(2) = 2

        Me.Grid1.Row = 0
        Me.Grid1.Col = 0
        Me.Grid1.Text = " # "
        Me.Grid1.Col = 1
        Me.Grid1.Text = "Módulo"
        Me.Grid1.Col = 2
        Me.Grid1.Text = " "
        '
        Dim iCont As Short
        '
        For iCont = 1 To 32
            ' Flags are cleared first so that only modules returned by this profile's link query
            ' end up ticked.
            CR77Lib.CR_vModulo(iCont).Ticado = False
            VBLibrary.VB6Methods.DoEvents6()
        Next
        '
        Call sMostraTela()
    End Sub
    '
    Private Sub sMostraTela()
        On Error GoTo Trata_Erro
        '
        Dim iResp As Short
        '
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        '
        With Me.oPerfil
            .BuscaVincModulo(G_GEN.G_sCodPerfil)
            ' Each pass ticks the module of the current link, then LeProximoVinculo(1) advances;
            ' the loop stops once Retorno is no longer 0.
            While .Retorno = 0
                CR77Lib.CR_vModulo(.PerfilNroModulo).Ticado = True
                '
                .LeProximoVinculo(1)
                '
                VBLibrary.VB6Methods.DoEvents6()
            End While
        End With
        '

        Dim iNroModulo As Short
        Dim bExibe As Boolean, iLinhaGrid As Short

        iLinhaGrid = 0
        ' Row 0 is the header, with room for modules 1 to 32 below; rows after the last shown
        ' module stay blank.
        Me.Grid1.Rows = 33  'como começo do 1, o número de linhas (32) + 1

        iNroModulo = 1

        Do While iNroModulo <= 32 'Nro total dos Módulos do SELF MANAGER

            bExibe = True

            ' An optional module is hidden when CR_f76ExisteModulo returns an empty string for it.
            If CR77Lib.CR_vModulo(iNroModulo).Opcional Then
                '
                If CR77Lib.CR_f76ExisteModulo(iNroModulo) = "" Then
                    bExibe = False
                End If
            End If

            ' Module 14 is never shown, whatever the other rules decide.
            If iNroModulo = 14 Then
                bExibe = False
            End If

            ' For an end user, or when G_iTipoPerfil is 0, modules 9 and 21 are hidden; otherwise
            ' only 9 and 21 stay visible. For example, with G_UsuarioControle = 1 and
            ' G_iTipoPerfil = 1, module 5 is hidden and module 9 is shown.
            If G_GEN.G_UsuarioControle = 0 Then 'Se é usuário final (IDA ou IDS), exibe somente
                If iNroModulo = 9 Or iNroModulo = 21 Then
                    bExibe = False
                End If
            Else
                If G_GEN.G_iTipoPerfil = 0 Then
                    If iNroModulo = 9 Or iNroModulo = 21 Then
                        bExibe = False
                    End If 'Se é perfil do CM045, exibe somente
                Else
                    If Not (iNroModulo = 9) And Not (iNroModulo = 21) Then
                        bExibe = False
                    End If
                End If
            End If

            If bExibe Then
                ' Only shown modules take a row, so a row number need not equal the module number.
                ' Column 0 holds the real number for Grid1_Click.
                iLinhaGrid += 1
                Me.Grid1.Row = iLinhaGrid 'O Row do Grid e usado sempre correndo. E o que serve de índice páginas adiante
                Me.Grid1.Col = 0
                Me.Grid1.Text = iNroModulo
                Me.Grid1.Col = 1
                Me.Grid1.Text = CR77Lib.CR_vModulo(iNroModulo).Nome
                Me.Grid1.Col = 2
                '
                If CR77Lib.CR_vModulo(iNroModulo).Ticado Then
                    ' Grid1_Click treats a cell holding this exact picture object as a linked
                    ' module.
                    Me.Grid1.CellPicture = Me.picOK.Picture
                Else
                    Me.Grid1.CellPicture = VBLibrary.VB6Methods.LoadPicture6(Nothing, Nothing, Nothing, Nothing, Nothing)
                End If

                If Trim(CR77Lib.CR_vModulo(iNroModulo).Nome) = "" Then
                    ' A module with a blank name still takes a row, but the row is given zero
                    ' height.
                    Me.Grid1.RowHeight(iLinhaGrid) = 0
                End If
            End If

            VBLibrary.VB6Methods.DoEvents6()

            iNroModulo += 1
        Loop
' Reached both at normal end and after an error, so the toolbar and pointer are always reset.
Processa_Saida:
        '
        CRTBAR1.CR_SetBarra("00000")
        '
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        '
        Exit Sub
Trata_Erro:
        iResp = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Exibição da Tela", 0)
        '
        Resume Processa_Saida
    End Sub
    '
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        oPerfil = Nothing
    End Sub
    '
    Private Sub Grid1_Click() Handles Grid1.Click
        Dim sModulo As String = ""

        '
        With Me.Grid1
            ' Rows with an empty name cell, such as the unused rows at the bottom, do nothing when
            ' clicked.
            .Col = 1
            '
            If .Text <> "" Then
                .Col = 0
                ' The cell text is converted to Short, so column 0 must hold a number.
                Me.iModulo = .Text
                '
                .Col = 1
                sModulo = .Text
                '
                .Col = 2
                '
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                '
                If .CellPicture Is Me.picOK.Picture Then
                    ' A ticked cell means the link exists, so it is deleted; otherwise it is
                    ' recorded with Grava. Each path logs profile code, module number and name.
                    Me.oPerfil.ProcessaVincModulo(G_GEN.G_sCodPerfil, iModulo, DELETA)
                    CR77Lib.CR_vModulo(iModulo).Ticado = False
                    '
                    CR77Lib.oAudit.CR_aNroModulo = CR77LibLogin.HSIS.NroModulo
                    CR77Lib.oAudit.CR_Registra("Perfil/Módulos/Exclui: " & G_GEN.G_sCodPerfil & "-" & iModulo & "-" & sModulo)
                Else
                    Me.oPerfil.ProcessaVincModulo(G_GEN.G_sCodPerfil, iModulo, Grava)
                    CR77Lib.CR_vModulo(iModulo).Ticado = True
                    '
                    CR77Lib.oAudit.CR_aNroModulo = CR77LibLogin.HSIS.NroModulo
                    CR77Lib.oAudit.CR_Registra("Perfil/Módulos/Inclui: " & G_GEN.G_sCodPerfil & "-" & iModulo & "-" & sModulo)
                End If
                '
                G_GEN.G_fPrivAlterado = True
                '
                Call sMostraTela()
                '
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            End If
        End With
    End Sub


End Class
