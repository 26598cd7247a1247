' Shows the system's initialization parameters in a grid, lets the user adjust them, and then
' stores them once as numeric codes. Form_Load sizes the shared G_GEN name and content tables,
' sets up the grid and calls sMostraGrid. sMostraGrid either loads default texts and enables
' generation, or lists the records already stored and disables it. Double-clicking a row edits its
' text through f76ParamInicialEdita, using G_GEN.P_ins* globals to pass values in and out.
' cmdGeraParametros_Click turns each text into a code, saves it through oParIni, builds the
' company descriptor and records an audit entry.
Option Explicit On

Imports ADODB



Friend Class f77ParamInicializacao
    Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' sMostraGrid uses this object to read the stored records and cmdGeraParametros_Click uses it
    ''' to save them; Form_Load gives it its connection before either runs.
    ''' </summary>
    Private oParIni As New o76ParametroInicializacao
    ''' <summary>
    ''' Set True when parameters exist or were just generated, and False when they are still missing
    ''' or generation failed.
    ''' </summary>
    Private InicOK As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        Me.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Walks G_GEN.TbNomParam from index 1 until it meets an empty name, saving one record per
    ''' parameter with a code converted from the matching TbContParam text.
    ''' </summary>
    Private Sub cmdGeraParametros_Click() Handles cmdGeraParametros.Click

        On Error GoTo TrataErro

        Dim A As Short
        Dim StatusOK As Short
        Dim Aux As Short

        A = 1
        Me.MousePointer = 11

        ' Parameter 14 set to Filial together with parameter 15 set to Global is rejected with
        ' message 731 before anything is saved.
        If G_GEN.TbContParam(14) = "Filial" And G_GEN.TbContParam(15) = "Global" Then

            StatusOK = CR77Lib.oErr.CR_ExibeErros(731, "", 16, "Crítica", 1)
            InicOK = False
            GoTo Saida
        End If

        While G_GEN.TbNomParam(A) <> ""

            With oParIni
                .NroParam = A
                .NomeParam = G_GEN.TbNomParam(A)

                ' Each range has its own text-to-code table. For example, parameter 11 gives
                ' Empresa 1, Filial 2 and any other text (such as Lotação) 3, while parameters
                ' 1–10, 12 and 13 give Global 1 and anything else 2.
                Select Case A

                    Case 1 To 10, 12, 13

                        If G_GEN.TbContParam(A) = "Global" Then

                            .Conteudo = 1
                        Else
                            .Conteudo = 2
                        End If

                    Case 11, 14

                        If G_GEN.TbContParam(A) = "Empresa" Then

                            .Conteudo = 1
                        ElseIf G_GEN.TbContParam(A) = "Filial" Then

                            .Conteudo = 2
                        Else
                            .Conteudo = 3
                        End If

                    ' Here 1 means Empresa and 2 means Global, which is the reverse of parameters
                    ' 1 to 10, 12 and 13.
                    Case 15

                        If G_GEN.TbContParam(A) = "Empresa" Then
                            .Conteudo = 1
                        Else
                            .Conteudo = 2
                        End If

                    ' Sim is stored as 1 and any other text as 2, which sMostraGrid shows back as
                    ' Não.
                    Case 16

                        If G_GEN.TbContParam(A) = "Sim" Then
                            .Conteudo = 1
                        Else
                            .Conteudo = 2
                        End If

                End Select

                .Salva()

                ' A failed Salva stops the loop, so parameters with higher numbers are not saved
                ' and the descriptor step is skipped.
                If .Retorno <> 0 Then GoTo TrataErro

            End With

            A = A + 1
            VBLibrary.VB6Methods.DoEvents6()
        End While

        ' Runs only after every parameter has been saved without error.
        Aux = G_GEN.G_f77GeraEmpDescritor()

        ' Disabling the button blocks a second generation in this session and also locks grid
        ' editing, because grCot_DblClick checks this flag.
        Me.cmdGeraParametros.Enabled = False
        InicOK = True

        CR77Lib.oAudit.CR_aNroModulo = CR77LibLogin.HSIS.NroModulo
        CR77Lib.oAudit.CR_Registra("Parâmetros Inicialização/Geração")

Saida:

        Me.MousePointer = 0
        Exit Sub


' On any error the button is still disabled, so the user cannot retry generation from this screen
' without reopening it.
TrataErro:

        Me.cmdGeraParametros.Enabled = False
        InicOK = False
        Resume Saida

    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error Resume Next


        Select Case button.Key
            Case "SAI", "CANCELA"

                VBLibrary.VB6Methods.Unload6(Me)

        End Select
    End Sub
    ''' <summary>
    ''' The tables must be sized before sMostraGrid writes to indexes 1 to 16.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        CR77Lib.setaHelpContextID(Me)

        Me.Left = 0
        Me.Top = 0

        CRTBAR1.CR_SetBarra("0000")

        oParIni.BDConexao = CR77LibLogin.HSIS.BDConexao

        ' An upper bound of 17 leaves slot 17 unfilled after the 16 defaults, and the loops stop
        ' at the first empty name.
        ReDim G_GEN.TbNomParam(17)
        ReDim G_GEN.TbContParam(17)

        grCot.Cols = 3

        ' Shows one row per 230 units of grid height. Row 0 is the fixed header.
        grCot.Rows = Me.grCot.Height / 230

        grCot.FixedAlignment(0) = 2
        grCot.FixedAlignment(1) = 2
        grCot.FixedAlignment(2) = 2

        grCot.ColWidth(0) = 750 'Nº
        grCot.ColWidth(1) = 3750 'Nome do Parâmetro
        grCot.ColWidth(2) = 3870 'Conteúdo do Parâmetro

        grCot.Row = 0
        grCot.Col = 0
        grCot.Text = "#"

        grCot.Col = 1
        grCot.Text = "Nome do Parâmetro"

        grCot.Col = 2
        grCot.Text = "Conteúdo do Parâmetro"

        sMostraGrid()

    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        On Error Resume Next

        Me.MousePointer = 11

        VBLibrary.VB6ArrayMethods.Erase6(G_GEN.TbNomParam)
        VBLibrary.VB6ArrayMethods.Erase6(G_GEN.TbContParam)

        oParIni = Nothing

        Me.MousePointer = 0

    End Sub

    ''' <summary>
    ''' Editing is only possible before generation, while the button is enabled. Parameters 7, 8 and
    ''' 9 just beep.
    ''' </summary>
    Private Sub grCot_DblClick() Handles grCot.DblClick

        If cmdGeraParametros.Enabled Then

            With grCot
                .Col = 0


                If Trim(.Text) <> "" Then


                    ' The row number doubles as the parameter index into TbContParam and is passed
                    ' on to the edit dialog.
                    G_GEN.P_insNroSeql = Val(.Text)

                    If G_GEN.P_insNroSeql = 7 Then

                        Beep()
                        Exit Sub
                    ElseIf G_GEN.P_insNroSeql = 8 Then

                        Beep()
                        Exit Sub


                    ElseIf G_GEN.P_insNroSeql = 9 Then

                        Beep()
                        Exit Sub
                    End If
                    .Col = 1
                    G_GEN.P_insNomeParam = .Text
                    .Col = 2
                    G_GEN.P_insContParam = .Text
                    G_GEN.P_insModoOperacao = 0
                    Call f76ParamInicialEdita.Show(1, Nothing)

                    ' Only a confirmed edit changes the grid and the table. For example, choosing
                    ' Filial on row 14 stores Filial in TbContParam(14), which is later saved as
                    ' code 2.
                    If G_GEN.P_insCodRetorno Then

                        grCot.Col = 2
                        grCot.Text = G_GEN.P_insContParam
                        G_GEN.TbContParam(G_GEN.P_insNroSeql) = G_GEN.P_insContParam
                    End If
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Fills the grid from oParIni. The Retorno value from Abre decides between showing defaults
    ''' for a first run and showing the stored records.
    ''' </summary>
    Private Sub sMostraGrid()

        On Error Resume Next

        Dim A As Short

        ' Setting Rows to 1 discards earlier contents before the grid is sized again from its
        ' height.
        grCot.Rows = 1
        grCot.Rows = Me.grCot.Height / 230

        With oParIni
            .Abre()
            ' A return of 1 leads to the default path: names and default texts are written into
            ' the G_GEN tables, and generation becomes available.
            If .Retorno = 1 Then


                cmdGeraParametros.Enabled = True
                InicOK = False
                G_GEN.TbNomParam(1) = "Tabela de Lotações"
                G_GEN.TbNomParam(2) = "Tabela de Centros de Custo"
                G_GEN.TbNomParam(3) = "Tabela de Cargos"
                G_GEN.TbNomParam(4) = "Tabela de Cursos (Trein.)"
                G_GEN.TbNomParam(5) = "Tabela de Prest. Benefícios"
                G_GEN.TbNomParam(6) = "Tabela Contas/Hist.Contábeis"
                G_GEN.TbNomParam(7) = "Tabela de Rubricas e Regras"
                G_GEN.TbNomParam(8) = "Tabela de Tipos de Folha"
                G_GEN.TbNomParam(9) = "Tabela de Horários"
                G_GEN.TbNomParam(10) = "Tabela de Benefícios"
                G_GEN.TbNomParam(11) = "Tabela de Integrantes da CIPA"
                G_GEN.TbNomParam(12) = "Tabela de Equipamentos"
                G_GEN.TbNomParam(13) = "Tabela de Exames Médicos"
                G_GEN.TbNomParam(14) = "Numeração de matrículas"
                G_GEN.TbNomParam(15) = "Controle de Matrículas"
                G_GEN.TbNomParam(16) = "Matrículas por Cód.Agrupamento"

                G_GEN.TbContParam(1) = "Global"
                G_GEN.TbContParam(2) = "Global"
                G_GEN.TbContParam(3) = "Global"
                G_GEN.TbContParam(4) = "Global"
                G_GEN.TbContParam(5) = "Global"
                G_GEN.TbContParam(6) = "Global"
                G_GEN.TbContParam(7) = "Global"
                G_GEN.TbContParam(8) = "Global"
                G_GEN.TbContParam(9) = "Global"
                G_GEN.TbContParam(10) = "Global"
                G_GEN.TbContParam(11) = "Empresa"
                G_GEN.TbContParam(12) = "Global"
                G_GEN.TbContParam(13) = "Global"
                G_GEN.TbContParam(14) = "Empresa"
                G_GEN.TbContParam(15) = "Empresa"
                G_GEN.TbContParam(16) = "Sim"

                A = 1

                Do While G_GEN.TbNomParam(A) <> ""

                    With Me.grCot

                        .Row = A
                        .Col = 0
                        .ColAlignment(0) = 2
                        .Text = A

                        .Col = 1
                        .ColAlignment(1) = 0
                        .Text = G_GEN.TbNomParam(A)

                        .Col = 2
                        .ColAlignment(2) = 0
                        .Text = G_GEN.TbContParam(A)
                        A = A + 1
                        ' The grid grows one row at a time when the next index would pass its last
                        ' row.
                        If A > .Rows - 1 Then

                            .Rows = A + 1
                        End If
                        VBLibrary.VB6Methods.DoEvents6()

                    End With
                Loop

            Else

                cmdGeraParametros.Enabled = False
                InicOK = True

                A = 1

                ' Reads records one by one; LeProximo moves to the next record and sets Retorno,
                ' and the loop ends when Retorno is no longer 0.
                Do While .Retorno = 0
                    With Me.grCot

                        .Row = A
                        .Col = 0
                        .ColAlignment(0) = 2
                        .Text = CStr(oParIni.NroParam)

                        .Col = 1
                        .ColAlignment(1) = 0
                        .Text = CStr(oParIni.NomeParam)

                        .Col = 2
                        .ColAlignment(2) = 0

                        ' Turns each stored code back into the text used on the generate side.
                        ' Parameter 14 shows any code other than 1 as Filial.
                        Select Case oParIni.NroParam

                            Case 1 To 10, 12, 13

                                If oParIni.Conteudo = 1 Then
                                    .Text = "Global"
                                Else
                                    .Text = "Empresa"
                                End If

                            Case 11

                                If oParIni.Conteudo = 1 Then
                                    .Text = "Empresa"
                                ElseIf oParIni.Conteudo = 2 Then
                                    .Text = "Filial"
                                Else
                                    .Text = "Lotação"
                                End If

                            Case 14

                                If oParIni.Conteudo = 1 Then
                                    .Text = "Empresa"
                                Else
                                    .Text = "Filial"
                                End If

                            Case 15

                                ' A blank code shows the default Empresa. Only code 2 shows
                                ' Global.
                                If Trim(oParIni.Conteudo) = "" Then
                                    .Text = "Empresa"
                                ElseIf oParIni.Conteudo = 2 Then
                                    .Text = "Global"
                                Else
                                    .Text = "Empresa"
                                End If

                            Case 16

                                ' A blank code shows Sim. Only code 2 shows Não.
                                If Trim(oParIni.Conteudo) = "" Then
                                    .Text = "Sim"
                                ElseIf oParIni.Conteudo = 2 Then
                                    .Text = "Não"
                                Else
                                    .Text = "Sim"
                                End If
                        End Select

                        A = A + 1
                        If A > .Rows - 1 Then

                            .Rows = A + 1
                        End If
                        oParIni.LeProximo()
                        VBLibrary.VB6Methods.DoEvents6()

                    End With

                Loop

            End If

        End With

    End Sub
End Class
