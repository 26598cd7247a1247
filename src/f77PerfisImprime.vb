' Prints or exports access-profile reports for the profiles picked in lstPerfis, through one
' shared report manager (Report1). Form_Load and sMostraList fill the company combo and the
' profile list, and the option and check controls decide which report runs and which filters
' apply. sImprime builds a list of the chosen profile codes. For the matrix reports it first calls
' fCarregaInicial or fCarregaRecursos, which rebuild this station's rows in
' SIS_PERFIL_VINCULOS_TMP: one row per company, module, person type or resource, with up to 20
' profile columns. Then it sets the report file, the selection formula and the output (screen, or
' a text file when exporting).
Option Explicit On

Imports VB6 = VBLibrary.VB6Methods


Partial Friend Class f77PerfisImprime

    ''' <summary>
    ''' Replaced by a new instance in Form_Load before the form is used, and reused by every report
    ''' in sImprime, so formulas and file names set for one report stay on it until they are
    ''' overwritten.
    ''' </summary>
    Private Report1 As CRRelMgr80.CRGerenciadorRelatorios = New CRRelMgr80.CRGerenciadorRelatorios

    Private liModoEdicao As Short
    Private lfLoading As Boolean
    Private sCodPerfil As String = ""
    ''' <summary>
    ''' Shared cursor over profiles: sMostraList walks it with Busca(True)/LeProximo, and the load
    ''' functions repoint it with Codigo/Busca(False) and its link searches, so each user of it
    ''' restarts its own search.
    ''' </summary>
    Private oPerfil As CRSegMgr80.Perfil = New CRSegMgr80.Perfil
    ''' <summary>
    ''' Module cursor walked with BuscaRecurso(3)/BuscaProximo(3) by both fCarregaInicial and
    ''' fCarregaRecursos; each restarts it before its loop.
    ''' </summary>
    Private oRecurso As CRSegMgr80.RecursoSistema = New CRSegMgr80.RecursoSistema
    ''' <summary>
    ''' Inner cursor in fCarregaRecursos over the resources of the module that oRecurso is currently
    ''' on.
    ''' </summary>
    Private oRecursoAux As CRSegMgr80.RecursoSistema = New CRSegMgr80.RecursoSistema
    ''' <summary>
    ''' Company cursor: filled into cbEmpresas at load, then scanned again by fCarregaInicial after
    ''' CR_BuscaEmpresas restarts it.
    ''' </summary>
    Private oEmpresa As CREmpMgr80.CRGerenciadorEmpresas = New CREmpMgr80.CRGerenciadorEmpresas
    ''' <summary>
    ''' Holds the TIPO_PESSOA rows while fCarregaInicial writes the person-type block of the temp
    ''' table.
    ''' </summary>
    Private dset As ADODB.Recordset

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        Me.chkSomenteAtivos = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CheckBox)(New VBLibrary.VB6CheckBox() {Me.chkSomenteAtivos_001, Me.chkSomenteAtivos_000})
        Me.optEmissao = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {Me.optEmissao_001, Me.optEmissao_000})
        Me.optUsuarios = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {Me.optUsuarios_002, Me.optUsuarios_001, Me.optUsuarios_000})
        Me.optRel = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {Me.optRel_006, Me.optRel_005, Me.optRel_004, Me.optRel_003, Me.optRel_002, Me.optRel_001, Me.optRel_000})
        Me.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Makes the two filter boxes mutually exclusive: checking one clears the other, and with both
    ''' clear the list shows every profile. The list is then rebuilt, so the visible profiles always
    ''' match the current filter state.
    ''' </summary>
    Private Sub chkSomenteAtivos_Click(ByRef Index As Short)

        If Index = 0 Then
            If chkSomenteAtivos(0).Value = System.Windows.Forms.CheckState.Checked Then
                chkSomenteAtivos(1).Value = System.Windows.Forms.CheckState.Unchecked
            End If
        Else
            If chkSomenteAtivos(1).Value = System.Windows.Forms.CheckState.Checked Then
                chkSomenteAtivos(0).Value = System.Windows.Forms.CheckState.Unchecked
            End If
        End If

        ' Rebuilding clears lstPerfis, so any profiles selected before the filter change are lost.
        Call sMostraList()

    End Sub

    ''' <summary>
    ''' Clears the selection on every list entry without reloading the list.
    ''' </summary>
    Private Sub cmdDesmarcaTodos_Click() Handles cmdDesmarcaTodos.Click

        Dim intI As Short

        For intI = 0 To lstPerfis.ListCount - 1
            lstPerfis.Selected(intI) = False
        Next
    End Sub

    Private Sub cmdIndice_Click() Handles cmdIndice.Click
        ' Opens the profile index form modelessly; this form stays usable.
        f77PerfisIndice.Show(0, Nothing)
    End Sub

    ''' <summary>
    ''' Selects every listed entry; for reports that need a selection sImprime still rejects more
    ''' than 15.
    ''' </summary>
    Private Sub cmdMarcaTodos_Click() Handles cmdMarcaTodos.Click

        Dim intI As Short

        For intI = 0 To lstPerfis.ListCount - 1
            lstPerfis.Selected(intI) = True
        Next
    End Sub

    ''' <summary>
    ''' Toolbar dispatcher: "SAI" unloads the form and "IMPRIME" runs sImprime. Any other key does
    ''' nothing except reset the pointer.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Trata_Erro

        Select Case button.Key

            Case "SAI"
                VB6.Unload6(Me)

            Case "IMPRIME"
                Call sImprime()

        End Select

' Shared exit path: the pointer goes back to default after normal completion and after an error
' alike.
Trata_Saída:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

' Errors from the unload or the print run are shown here and control returns to the exit label, so
' the form is never left with an hourglass.
Trata_Erro:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Operação", 0)
        Resume Trata_Saída
        Resume

    End Sub
    ''' <summary>
    ''' Validates the selection, collects the chosen profile codes, then runs either the whole
    ''' report set (optRel(0)) or a single report picked by optRel. Single reports share the output
    ''' step after the Select, and the full set prints each report inside its own branch.
    ''' </summary>
    Private Sub sImprime()

        On Error GoTo Trata_Erro

        Dim sFormula As String = ""
        Dim colPerfis As New Collection
        Dim intIExporta As Short
        Dim sArquivo As String = ""
        Dim sPerfisSelecionados As String = ""

        ' Select Case True runs the first case whose expression is True. These four reports build
        ' per-profile columns, so they need between 1 and 15 selected profiles; reports 1, 4 and 6
        ' can run with no selection.
        Select Case True
            Case optRel(0).Value, optRel(2).Value, optRel(3).Value, optRel(5).Value

                If Me.lstPerfis.SelCount = 0 Then
                    VB6.MsgBox6("Nenhum perfil foi selecionado!", MsgBoxStyle.OkOnly, Nothing)
                    Exit Sub
                End If

                ' The load functions write 20 profile columns per row, and this check keeps the
                ' selection at 15 or fewer.
                If Me.lstPerfis.SelCount > 15 Then
                    VB6.MsgBox6("No máximo 15 perfis podem ser selecionados!", MsgBoxStyle.OkOnly, Nothing)
                    Exit Sub
                End If

        End Select

        ' The hourglass is cleared at Trata_Saída, but the early Exit Sub returns after a failed
        ' load skip that label.
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        sPerfisSelecionados = ""
        ' intIExporta is borrowed as the loop index here and later holds return codes. Each list
        ' entry starts with the code padded to 8 characters (see sMostraList), so Left 8 plus Trim
        ' recovers it; e.g. "ADM      - Admin" gives "ADM;".
        For intIExporta = 0 To lstPerfis.ListCount - 1
            If lstPerfis.Selected(intIExporta) Then
                sPerfisSelecionados &= Trim(Strings.Left(lstPerfis.List(intIExporta), 8)) & ";"
            End If
        Next

        ' Sets the preview title before the report server logon and before any report is
        ' configured.
        Call CR_s77SetRPreviewDim(Me.Report1, "Relação de Perfis")

        ' Logs on with the shared connection credentials and clears any selection formula left
        ' from a previous run.
        Me.Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
        Me.Report1.SelectionFormula = ""

        ' The list is ordered so that optRel(0), the full set, is tested first even though its
        ' index also appears in the validation above.
        Select Case True
            ' Full set: six reports run in a fixed order, each printed with its own Action number
            ' or exported when chkExporta is checked. optRel_Click unchecks and disables
            ' chkExporta for this option.
            Case optRel(0).Value
                VB6.DoEvents6()
                ' Fills temp rows of types 1 to 3; a return of 1 means an error was already shown,
                ' so nothing is printed.
                intIExporta = fCarregaInicial(sPerfisSelecionados)
                If intIExporta = 1 Then Exit Sub

                ' Each report reuses the same settings block: report file, output file in the temp
                ' directory, Destination 1, PrintFormatType 8, and the iExportar formula carrying
                ' the chkExporta state.
                Me.Report1.ReportFileName = CR_f76MontaNomeExterno("rgpevi", False, 0)
                sArquivo = HSIS.DiretorioTemp & "RPerfilEmpModTipoPessoa.txt"

                Me.Report1.Destination = 1
                Me.Report1.PrintFileName = sArquivo
                Me.Report1.PrintFormatType = 8
                ' chkExporta.Value is concatenated as its numeric check state, so the report gets
                ' "iExportar = 0" or "iExportar = 1".
                Me.Report1.SetFormula("iExportar = " & Me.chkExporta.Value, 0)

                ' When exporting, the result of Exporta is not acted on; only the Action path
                ' reports a failure through CR_ExibeErros.
                If Me.chkExporta.Value = System.Windows.Forms.CheckState.Checked Then
                    If Not Me.Report1.Exporta(False) Then

                    End If
                Else
                    If Not Me.Report1.Action(1) Then
                        intIExporta = CR77Lib.oErr.CR_ExibeErros(Me.Report1.CodErro, Me.Report1.MsgErro, MsgBoxStyle.Critical, "Impressão", 0)
                    End If
                End If

                ' The index report needs no temp rows, so it runs straight after the first report.
                Me.Report1.ReportFileName = CR_f76MontaNomeExterno("rgpein", False, 0)
                sArquivo = HSIS.DiretorioTemp & "RPerfilIndice.txt"

                Me.Report1.Destination = 1
                Me.Report1.PrintFileName = sArquivo
                Me.Report1.PrintFormatType = 8
                Me.Report1.SetFormula("iExportar = " & Me.chkExporta.Value, 0)

                If Me.chkExporta.Value = System.Windows.Forms.CheckState.Checked Then
                    If Not Me.Report1.Exporta(False) Then

                    End If
                Else
                    If Not Me.Report1.Action(2) Then
                        intIExporta = CR77Lib.oErr.CR_ExibeErros(Me.Report1.CodErro, Me.Report1.MsgErro, MsgBoxStyle.Critical, "Impressão", 0)
                    End If
                End If

                ' Rebuilds the type 4 rows (profile × resource) only after the first two reports
                ' are done, because that load clears and refills its own rows.
                intIExporta = fCarregaRecursos(sPerfisSelecionados)
                If intIExporta = 1 Then Exit Sub

                Me.Report1.ReportFileName = CR_f76MontaNomeExterno("rgpere", False, 0)
                sArquivo = HSIS.DiretorioTemp & "RPerfilRecursos.txt"

                Me.Report1.Destination = 1
                Me.Report1.PrintFileName = sArquivo
                Me.Report1.PrintFormatType = 8
                Me.Report1.SetFormula("iExportar = " & Me.chkExporta.Value, 0)

                If Me.chkExporta.Value = System.Windows.Forms.CheckState.Checked Then
                    If Not Me.Report1.Exporta(False) Then

                    End If
                Else
                    If Not Me.Report1.Action(3) Then
                        intIExporta = CR77Lib.oErr.CR_ExibeErros(Me.Report1.CodErro, Me.Report1.MsgErro, MsgBoxStyle.Critical, "Impressão", 0)
                    End If
                End If

                ' Profile status filter: checkbox 0 keeps enabled profiles (DESABILITADO = 0) and
                ' checkbox 1 keeps disabled ones; with neither checked there is no status term.
                sFormula = ""
                If Me.chkSomenteAtivos(0).Value = System.Windows.Forms.CheckState.Checked Then
                    sFormula = " {SIS_PERFIL.DESABILITADO} = 0 "
                ElseIf Me.chkSomenteAtivos(1).Value = System.Windows.Forms.CheckState.Checked Then
                    sFormula = " {SIS_PERFIL.DESABILITADO} = 1 "
                End If

                ' SelCount is at least 1 in this branch because of the earlier check, so the code
                ' filter is always added here.
                If Me.lstPerfis.SelCount > 0 Then
                    If Trim(sFormula) <> "" Then
                        sFormula = sFormula + " AND "
                    End If

                    ' Turns "ADM;FIN;" into {SIS_PERFIL.Codigo} IN ['ADM','FIN',''], where the
                    ' trailing separator yields a final empty code.
                    sFormula = sFormula & "{SIS_PERFIL.Codigo} IN ['" & Replace(sPerfisSelecionados, ";", "','") & "']"

                End If

                ' optUsuarios(0) and (1) add a user SITUACAO term of 0 or 1; optUsuarios(2) adds
                ' nothing.
                Select Case True
                    Case optUsuarios(0).Value
                        If Trim(sFormula) <> "" Then
                            sFormula = sFormula + " AND "
                        End If
                        sFormula = sFormula + " {SIS_USUARIO.SITUACAO}=0 "
                    Case optUsuarios(1).Value
                        If Trim(sFormula) <> "" Then
                            sFormula = sFormula + " AND "
                        End If
                        sFormula = sFormula + " {SIS_USUARIO.SITUACAO} = 1 "
                End Select

                ' This formula stays on Report1 for the company and description reports that
                ' follow in this branch, because nothing resets it.
                Me.Report1.SelectionFormula = sFormula

                ' Profile/employee report, the first report in the set that uses a selection
                ' formula.
                Me.Report1.ReportFileName = CR_f76MontaNomeExterno("rgpefp", False, 0)
                sArquivo = HSIS.DiretorioTemp & "RPerfilFuncionarios.txt"

                Me.Report1.Destination = 1
                Me.Report1.PrintFileName = sArquivo
                Me.Report1.PrintFormatType = 8
                Me.Report1.SetFormula("iExportar = " & Me.chkExporta.Value, 0)

                If Me.chkExporta.Value = System.Windows.Forms.CheckState.Checked Then
                    If Not Me.Report1.Exporta(False) Then

                    End If
                Else
                    If Not Me.Report1.Action(4) Then
                        intIExporta = CR77Lib.oErr.CR_ExibeErros(Me.Report1.CodErro, Me.Report1.MsgErro, MsgBoxStyle.Critical, "Impressão", 0)
                    End If
                End If

                ' chkModeloEP picks between two company report layouts, each with its own output
                ' file name.
                If Me.chkModeloEP.Value = System.Windows.Forms.CheckState.Unchecked Then
                    Me.Report1.ReportFileName = CR_f76MontaNomeExterno("rgpeep", False, 0)
                    sArquivo = HSIS.DiretorioTemp & "RPerfilEmpresas.txt"
                Else
                    Me.Report1.ReportFileName = CR_f76MontaNomeExterno("rgpeeu", False, 0)
                    sArquivo = HSIS.DiretorioTemp & "RPerfilEmpresaseu.txt"
                End If

                Me.Report1.Destination = 1
                Me.Report1.PrintFileName = sArquivo
                Me.Report1.PrintFormatType = 8
                Me.Report1.SetFormula("iExportar = " & Me.chkExporta.Value, 0)

                If Me.chkExporta.Value = System.Windows.Forms.CheckState.Checked Then
                    If Not Me.Report1.Exporta(False) Then

                    End If
                Else
                    If Not Me.Report1.Action(5) Then
                        intIExporta = CR77Lib.oErr.CR_ExibeErros(Me.Report1.CodErro, Me.Report1.MsgErro, MsgBoxStyle.Critical, "Impressão", 0)
                    End If
                End If

                ' Last report of the full set; after it, control skips the common output step
                ' because optRel(0) is set.
                Me.Report1.ReportFileName = CR_f76MontaNomeExterno("rgpedp", False, 0)
                sArquivo = HSIS.DiretorioTemp & "RPerfilDescricao.txt"

                Me.Report1.Destination = 1
                Me.Report1.PrintFileName = sArquivo
                Me.Report1.PrintFormatType = 8
                Me.Report1.SetFormula("iExportar = " & Me.chkExporta.Value, 0)

                If Me.chkExporta.Value = System.Windows.Forms.CheckState.Checked Then
                    If Not Me.Report1.Exporta(False) Then

                    End If
                Else
                    If Not Me.Report1.Action(6) Then
                        intIExporta = CR77Lib.oErr.CR_ExibeErros(Me.Report1.CodErro, Me.Report1.MsgErro, MsgBoxStyle.Critical, "Impressão", 0)
                    End If
                End If

            ' Single reports from here on only choose the report file, output file and formula;
            ' printing happens after the Select.
            Case optRel(1).Value
                Me.Report1.ReportFileName = CR_f76MontaNomeExterno("rgpein", False, 0)
                sArquivo = HSIS.DiretorioTemp & "RPerfilIndice.txt"

            ' Same temp-table load as the first report of the full set, run alone.
            Case optRel(2).Value
                VB6.DoEvents6()
                intIExporta = fCarregaInicial(sPerfisSelecionados)
                If intIExporta = 1 Then Exit Sub

                Me.Report1.ReportFileName = CR_f76MontaNomeExterno("rgpevi", False, 0)
                sArquivo = HSIS.DiretorioTemp & "RPerfilEmpModTipoPessoa.txt"

            ' Loads type 4 rows; a failed load ends the run before any report is configured.
            Case optRel(3).Value
                intIExporta = fCarregaRecursos(sPerfisSelecionados)
                If intIExporta = 1 Then Exit Sub

                Me.Report1.ReportFileName = CR_f76MontaNomeExterno("rgpere", False, 0)
                sArquivo = HSIS.DiretorioTemp & "RPerfilRecursos.txt"

            ' Builds the same status, code and user-situation formula as the profile/employee
            ' report in the full set.
            Case optRel(4).Value
                sFormula = ""
                If Me.chkSomenteAtivos(0).Value = System.Windows.Forms.CheckState.Checked Then
                    sFormula = " {SIS_PERFIL.DESABILITADO} = 0 "
                ElseIf Me.chkSomenteAtivos(1).Value = System.Windows.Forms.CheckState.Checked Then
                    sFormula = " {SIS_PERFIL.DESABILITADO} = 1 "
                End If

                If Me.lstPerfis.SelCount > 0 Then
                    If Trim(sFormula) <> "" Then
                        sFormula = sFormula + " AND "
                    End If

                    sFormula = sFormula & "{SIS_PERFIL.Codigo} IN ['" & Replace(sPerfisSelecionados, ";", "','") & "']"

                End If

                Select Case True
                    Case optUsuarios(0).Value
                        If Trim(sFormula) <> "" Then
                            sFormula = sFormula + " AND "
                        End If
                        sFormula = sFormula + " {SIS_USUARIO.SITUACAO}=0 "
                    Case optUsuarios(1).Value
                        If Trim(sFormula) <> "" Then
                            sFormula = sFormula + " AND "
                        End If
                        sFormula = sFormula + " {SIS_USUARIO.SITUACAO} = 1 "
                End Select

                Me.Report1.SelectionFormula = sFormula

                Me.Report1.ReportFileName = CR_f76MontaNomeExterno("rgpefp", False, 0)
                sArquivo = HSIS.DiretorioTemp & "RPerfilFuncionarios.txt"

            ' sFormula starts empty here, so the company term, when present, is the first clause.
            Case optRel(5).Value

                ' The company filter applies only when the emission frame is enabled and
                ' optEmissao(1) is set. The code is the first three characters of the combo
                ' entry, which Form_Load builds as code & " - " & name.
                If frmOptGer.Enabled And optEmissao(1).Value Then
                    sFormula = "{EMPRESA.EMPCODEMPRESA} = '" & Strings.Left(cbEmpresas.List(cbEmpresas.ListIndex), 3) & "'"
                End If
                ' This report filters on the user-profile link table's CODPERFIL column, not on
                ' SIS_PERFIL.Codigo.
                If Me.lstPerfis.SelCount > 0 Then
                    If Trim(sFormula) <> "" Then
                        sFormula = sFormula + " AND "
                    End If

                    ' Same conversion as above: "A;B;" becomes ['A','B',''].
                    sFormula = sFormula & "{SIS_USUARIO_PERFIL.CODPERFIL} IN ['" & Replace(sPerfisSelecionados, ";", "','") & "'] "
                End If
                Me.Report1.SelectionFormula = sFormula
                If Me.chkModeloEP.Value = System.Windows.Forms.CheckState.Unchecked Then
                    Me.Report1.ReportFileName = CR_f76MontaNomeExterno("rgpeep", False, 0)
                    sArquivo = HSIS.DiretorioTemp & "RPerfilEmpresas.txt"
                Else
                    Me.Report1.ReportFileName = CR_f76MontaNomeExterno("rgpeeu", False, 0)
                    sArquivo = HSIS.DiretorioTemp & "RPerfilEmpresaseu.txt"
                End If


            ' Only the code filter applies. sFormula was just cleared, so the AND check never adds
            ' a joiner here.
            Case optRel(6).Value
                sFormula = ""
                If Me.lstPerfis.SelCount > 0 Then
                    If Trim(sFormula) <> "" Then
                        sFormula = sFormula + " AND "
                    End If

                    sFormula = sFormula & "{SIS_PERFIL.Codigo} IN ['" & Replace(sPerfisSelecionados, ";", "','") & "']"

                End If
                Me.Report1.SelectionFormula = sFormula
                Me.Report1.ReportFileName = CR_f76MontaNomeExterno("rgpedp", False, 0)
                sArquivo = HSIS.DiretorioTemp & "RPerfilDescricao.txt"

        End Select

        ' Sets iExportar again for the single-report path, after the chosen report file has been
        ' assigned.
        Me.Report1.SetFormula("iExportar = " & Me.chkExporta.Value, 0)

        ' The full set has already printed everything, so only single reports reach this output
        ' step.
        If Not optRel(0).Value Then

            If Me.chkExporta.Value = System.Windows.Forms.CheckState.Checked Then
                Me.Report1.Destination = 1
                Me.Report1.PrintFileName = sArquivo
                Me.Report1.PrintFormatType = 8
                If Not Me.Report1.Exporta(False) Then

                End If
            Else
                ' Single reports print with Action(1), whichever report file was chosen.
                If Not Me.Report1.Action(1) Then
                    intIExporta = CR77Lib.oErr.CR_ExibeErros(Me.Report1.CodErro, Me.Report1.MsgErro, MsgBoxStyle.Critical, "Impressão", 0)
                End If
            End If
        End If

' Also reached when the Select finds no matching option, in which case nothing is printed.
Trata_Saída:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

' Runtime errors in any report step end up here; the error is shown and the pointer is restored at
' Trata_Saída.
Trata_Erro:
        intIExporta = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Impressão", 0)
        Resume Trata_Saída
        Resume

    End Sub

    ''' <summary>
    ''' Rebuilds this station's temp rows for three matrices: type 1 companies, type 2 modules and
    ''' type 3 person types. For each item, every selected profile gets a code, a name and a link
    ''' flag. The flag is 1 when the profile has a link to the item, or has no link rows at all; it
    ''' is 0 when other links exist but not this one; empty slots get -1. Returns 0 on success or on
    ''' an early exit, and 1 after a runtime error.
    ''' </summary>
    Private Function fCarregaInicial(ByVal pPerfis As String) As Short


        On Error GoTo Trata_Erro

        Dim aParametros() As String
        Dim intJ As Short
        Dim sInsert As String = ""
        Dim sInsertNomes As String = ""
        Dim sInsertVinc As String = ""
        Dim intItem As Short
        Dim fVinculoEncontrado As Boolean
        Dim intMaxPerfis As Short
        Dim fFiltraEmpresa As Boolean = False
        Dim sFrom As String = ""
        Dim intTotalRecursos As Short
        Dim nProgInc As Double
        Dim nProgAtu As Short
        Dim oRecordset As ADODB.RecordsetClass
        Dim boPerfilAdmin As Boolean
        Dim sMsgAux As String = ""


        oRecordset = New ADODB.RecordsetClass

        ' Stays 0 on the early GoTo Trata_Saída paths (SQL translation failure or zero modules),
        ' so the caller goes on and prints.
        fCarregaInicial = 0

        ' A code list ending in ";" splits into one extra empty element, which is why the loops
        ' below stop at UBound - 1.
        aParametros = VB6.Split6(pPerfis, ";", -1, CompareMethod.Binary)

        ' Clears only this station's rows of types 1 to 3, so other stations and the type 4 rows
        ' from fCarregaRecursos are left alone.
        sInsert = "DELETE FROM SIS_PERFIL_VINCULOS_TMP "
        sInsert = sInsert & " WHERE PFLNROESTACAO = " & CStr(HSIS.NroEstacao)
        sInsert = sInsert & " AND PFLTIPOITEM IN (1,2,3)"

        HSIS.BDConexao.Execute(sInsert, System.Reflection.Missing.Value, ADODB.CommandTypeEnum.adCmdUnspecified)

        ' Restarts the company cursor, which Form_Load has already run to its end.
        Call oEmpresa.CR_BuscaEmpresas()

        ' The company filter here reads only optEmissao(1), while sImprime's formula also needs
        ' frmOptGer enabled.
        If optEmissao(1).Value Then
            fFiltraEmpresa = True
        End If
        ' The root-module count sets the progress step; the company pass uses this same count as
        ' its denominator.
        sFrom = "SELECT COUNT(*) AS C "
        sFrom = sFrom & " FROM SIS_RECURSO_SISTEMA"
        sFrom = sFrom & " WHERE RootKey=$[ROOT]"

        With CR77Lib.oSQL
            If .CR_Traduz(sFrom, False) Then
                oRecordset = HSIS.BDConexao.Execute(.CR_SQLGerado, System.Reflection.Missing.Value, 0)
            Else
                intJ = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & _
                                .CR_SQLGerado, MsgBoxStyle.Critical, "fCarregaInicial", 0)
                GoTo Trata_Saída
            End If
        End With

        ' Read into a Short, so a count above 32767 would overflow into the error handler.
        intTotalRecursos = oRecordset.Fields("c").Value

        ' With no modules the function shows error 289 and stops before writing any rows.
        If intTotalRecursos = 0 Then
            intJ = CR77Lib.oErr.CR_ExibeErros(289, "", MsgBoxStyle.Critical, "Crítica", 1)
            GoTo Trata_Saída
        End If

        ' Progress step in percent, e.g. 40 modules gives 2.5 per step.
        nProgInc = 100 / intTotalRecursos
        nProgAtu = 0

        ' Mode 2 opens the progress display; later calls with mode 1 update it.
        intJ = CR77LibView.CR_fSetProgresso("Gerando relatório...", 2, "Inicializando... ", "", 0)

        sMsgAux = "O erro ocorreu na rotina de Empresas"
        intItem = 1

        ' One row per company; when the company filter is on, companies that do not match skip the
        ' insert but still advance the cursor and progress.
        Do While oEmpresa.CR_Retorno = 0

            ' Compares against the first three characters of the selected combo entry, the code
            ' part of the "code - name" text.
            If fFiltraEmpresa Then
                If oEmpresa.CR_CodEmpresa <> Strings.Left(cbEmpresas.List(cbEmpresas.ListIndex), 3) Then
                    GoTo Trata_Próxima
                End If
            End If


            ' The column list is always the full 20 profile slots in each of three groups; the
            ' VALUES part must supply exactly 4 + 60 values in that order.
            sInsert = "INSERT INTO SIS_PERFIL_VINCULOS_TMP ("
            sInsert = sInsert & "PFLNROESTACAO, "
            sInsert = sInsert & "PFLTIPOITEM, "
            sInsert = sInsert & "PFLDESCRICAOITEM, "
            sInsert = sInsert & "PFLNROITEM, "
            sInsert = sInsert & "PFLCOD_01, "
            sInsert = sInsert & "PFLCOD_02, "
            sInsert = sInsert & "PFLCOD_03, "
            sInsert = sInsert & "PFLCOD_04, "
            sInsert = sInsert & "PFLCOD_05, "
            sInsert = sInsert & "PFLCOD_06, "
            sInsert = sInsert & "PFLCOD_07, "
            sInsert = sInsert & "PFLCOD_08, "
            sInsert = sInsert & "PFLCOD_09, "
            sInsert = sInsert & "PFLCOD_10, "
            sInsert = sInsert & "PFLCOD_11, "
            sInsert = sInsert & "PFLCOD_12, "
            sInsert = sInsert & "PFLCOD_13, "
            sInsert = sInsert & "PFLCOD_14, "
            sInsert = sInsert & "PFLCOD_15, "
            sInsert = sInsert & "PFLCOD_16, "
            sInsert = sInsert & "PFLCOD_17, "
            sInsert = sInsert & "PFLCOD_18, "
            sInsert = sInsert & "PFLCOD_19, "
            sInsert = sInsert & "PFLCOD_20, "
            sInsert = sInsert & "PFLDESC_01, "
            sInsert = sInsert & "PFLDESC_02, "
            sInsert = sInsert & "PFLDESC_03, "
            sInsert = sInsert & "PFLDESC_04, "
            sInsert = sInsert & "PFLDESC_05, "
            sInsert = sInsert & "PFLDESC_06, "
            sInsert = sInsert & "PFLDESC_07, "
            sInsert = sInsert & "PFLDESC_08, "
            sInsert = sInsert & "PFLDESC_09, "
            sInsert = sInsert & "PFLDESC_10, "
            sInsert = sInsert & "PFLDESC_11, "
            sInsert = sInsert & "PFLDESC_12, "
            sInsert = sInsert & "PFLDESC_13, "
            sInsert = sInsert & "PFLDESC_14, "
            sInsert = sInsert & "PFLDESC_15, "
            sInsert = sInsert & "PFLDESC_16, "
            sInsert = sInsert & "PFLDESC_17, "
            sInsert = sInsert & "PFLDESC_18, "
            sInsert = sInsert & "PFLDESC_19, "
            sInsert = sInsert & "PFLDESC_20, "
            sInsert = sInsert & "PFLVINC_01, "
            sInsert = sInsert & "PFLVINC_02, "
            sInsert = sInsert & "PFLVINC_03, "
            sInsert = sInsert & "PFLVINC_04, "
            sInsert = sInsert & "PFLVINC_05, "
            sInsert = sInsert & "PFLVINC_06, "
            sInsert = sInsert & "PFLVINC_07, "
            sInsert = sInsert & "PFLVINC_08, "
            sInsert = sInsert & "PFLVINC_09, "
            sInsert = sInsert & "PFLVINC_10, "
            sInsert = sInsert & "PFLVINC_11, "
            sInsert = sInsert & "PFLVINC_12, "
            sInsert = sInsert & "PFLVINC_13, "
            sInsert = sInsert & "PFLVINC_14, "
            sInsert = sInsert & "PFLVINC_15, "
            sInsert = sInsert & "PFLVINC_16, "
            sInsert = sInsert & "PFLVINC_17, "
            sInsert = sInsert & "PFLVINC_18, "
            sInsert = sInsert & "PFLVINC_19, "
            sInsert = sInsert & "PFLVINC_20 "
            sInsert = sInsert & " ) VALUES ("
            ' This statement is written in the notation that CR_Traduz turns into SQL, unlike the
            ' module and person-type inserts below, which are plain SQL run directly.
            sInsert = sInsert & "%" & CStr(HSIS.NroEstacao) & ","
            sInsert = sInsert & "%" & CStr(1) & ","
            ' The item label is "code - company name", and PFLNROITEM numbers the rows from 1 in
            ' insert order.
            sInsert = sInsert & "$[" & oEmpresa.CR_CodEmpresa & " - " & oEmpresa.CR_RazaoSocial & "],"
            sInsert = sInsert & "%" & CStr(intItem) & ","

            sInsertNomes = ""
            sInsertVinc = ""

            ' Codes are appended to sInsert right away, while names and flags gather in separate
            ' strings and are added after the padding, so the column groups line up.
            For intJ = 0 To VBLibrary.VB6ArrayMethods.UBound6(aParametros, 1) - 1

                sInsert = sInsert & "$[" & aParametros(intJ) & "],"

                ' Loads the profile so its name can fill the matching description column.
                oPerfil.Codigo = aParametros(intJ)
                oPerfil.Busca(False)

                sInsertNomes = sInsertNomes & "$[" & CR77Lib.oLib.CR_fCheckTexto(oPerfil.Denominacao) & "],"

                ' boPerfilAdmin starts True and becomes False as soon as any link row with a
                ' non-blank code appears; a profile with no company links is flagged 1 for every
                ' company.
                fVinculoEncontrado = False
                boPerfilAdmin = True


                ' Walks this profile's company links until one matches the current company or the
                ' links run out.
                oPerfil.BuscaVincEmpresa(oPerfil.Codigo)

                Do While oPerfil.Retorno = 0

                    ' Any non-blank link row shows the profile has explicit company links.
                    If Trim(oPerfil.Codigo) <> "" Then
                        boPerfilAdmin = False
                    End If

                    ' A match ends the scan; it counts as a link only when the code is non-blank.
                    If oPerfil.PerfilCodEmpresa = oEmpresa.CR_CodEmpresa Then
                        If Trim(oPerfil.Codigo) <> "" Then
                            fVinculoEncontrado = True
                        End If
                        Exit Do
                    End If

                    oPerfil.LeProximoVinculo(0)

                Loop

                ' E.g. profile A linked to companies 001 and 002 gives 1 for those rows and 0 for
                ' 003; a profile with no links gives 1 for all.
                If fVinculoEncontrado Or boPerfilAdmin Then
                    sInsertVinc = sInsertVinc & "%1,"
                Else
                    sInsertVinc = sInsertVinc & "%0,"
                End If

            Next intJ

            ' Pads to 20 slots: with 3 selected codes the split has UBound 3, so 3 real slots plus
            ' 17 empty ones.
            intMaxPerfis = 20 - VBLibrary.VB6ArrayMethods.UBound6(aParametros, 1)

            For intJ = 0 To intMaxPerfis - 1
                sInsert = sInsert & "$[],"
                sInsertNomes = sInsertNomes & "$[],"
                sInsertVinc = sInsertVinc & "%-1,"
            Next intJ

            ' Removes the trailing comma; the flag string is the last group, so the statement
            ' closes with ")".
            If Trim(sInsertVinc) <> "" Then
                sInsertVinc = Strings.Left(sInsertVinc, VB6.Len6(sInsertVinc) - 1)
            End If

            sInsert = sInsert & sInsertNomes & sInsertVinc & ")"

            ' A translation failure shows the error and jumps to the exit, leaving the rows
            ' written so far in the temp table.
            With CR77Lib.oSQL
                If .CR_Traduz(sInsert, False) Then
                    HSIS.BDConexao.Execute(.CR_SQLGerado, System.Reflection.Missing.Value, 0)
                Else
                    intJ = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & _
                                         .CR_SQLGerado, MsgBoxStyle.Critical, "fCarregaInicial", 0)
                    GoTo Trata_Saída
                End If
            End With

            ' sMsgAux gathers context that is added to the runtime error message in Trata_Erro.
            intItem = intItem + 1
            sMsgAux &= vbNewLine & " mas fez alguns inserts - pfl (" & aParametros(19 - intJ) & ") emp. " & oEmpresa.CR_CodEmpresa

Trata_Próxima:
            'Esse comando foi movido para depois do inserts
            'Pois no While o oEmpresa.CR_CodEmpresa é utilizado para fazer comparação

            nProgAtu = nProgAtu + 1

            ' nProgAtu × nProgInc is cast to Short for the percent shown, e.g. step 3 of 2.5 gives
            ' 8 (7.5 rounded).
            intJ = CR77LibView.CR_fSetProgresso("Gerando relatório...", 1, "Processando...", "", CShort(nProgAtu * nProgInc))

            ' Advancing at the end of the loop keeps CR_CodEmpresa valid for the filter check and
            ' the inserts above.
            oEmpresa.CR_LeProximo()
        Loop
        ' Counts the root modules again and restarts the progress for the module pass.
        sMsgAux = "O erro ocorreu na rotina de Modulos antes do insert"
        sFrom = "SELECT COUNT(*) AS C "
        sFrom = sFrom & " FROM SIS_RECURSO_SISTEMA"
        sFrom = sFrom & " WHERE RootKey=$[ROOT]"

        With CR77Lib.oSQL
            If .CR_Traduz(sFrom, False) Then
                oRecordset = HSIS.BDConexao.Execute(.CR_SQLGerado, System.Reflection.Missing.Value, 0)
            Else
                intJ = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & _
                                    .CR_SQLGerado, MsgBoxStyle.Critical, "fCarregaInicial", 0)
                GoTo Trata_Saída
            End If
        End With

        intTotalRecursos = oRecordset.Fields("c").Value

        If intTotalRecursos = 0 Then
            intJ = CR77Lib.oErr.CR_ExibeErros(289, "", MsgBoxStyle.Critical, "Crítica", 1)
            GoTo Trata_Saída
        End If

        nProgInc = 100 / intTotalRecursos
        nProgAtu = 0

        intJ = CR77LibView.CR_fSetProgresso("Gerando relatório...", 2, "Inicializando... ", "", 0)

        sMsgAux = "O erro ocorreu na rotina de Modulos"
        intItem = 1

        ' Positions oRecurso on the first module; the loop below stops when Retorno is nonzero.
        oRecurso.BuscaRecurso(3)

        ' One type 2 row per module, with the same 20-slot layout as the company rows.
        Do While oRecurso.Retorno = 0 'Módulos
            sInsert = "INSERT INTO SIS_PERFIL_VINCULOS_TMP ("
            sInsert = sInsert & "PFLNROESTACAO, "
            sInsert = sInsert & "PFLTIPOITEM, "
            sInsert = sInsert & "PFLDESCRICAOITEM, "
            sInsert = sInsert & "PFLNROITEM, "
            sInsert = sInsert & "PFLCOD_01, "
            sInsert = sInsert & "PFLCOD_02, "
            sInsert = sInsert & "PFLCOD_03, "
            sInsert = sInsert & "PFLCOD_04, "
            sInsert = sInsert & "PFLCOD_05, "
            sInsert = sInsert & "PFLCOD_06, "
            sInsert = sInsert & "PFLCOD_07, "
            sInsert = sInsert & "PFLCOD_08, "
            sInsert = sInsert & "PFLCOD_09, "
            sInsert = sInsert & "PFLCOD_10, "
            sInsert = sInsert & "PFLCOD_11, "
            sInsert = sInsert & "PFLCOD_12, "
            sInsert = sInsert & "PFLCOD_13, "
            sInsert = sInsert & "PFLCOD_14, "
            sInsert = sInsert & "PFLCOD_15, "
            sInsert = sInsert & "PFLCOD_16, "
            sInsert = sInsert & "PFLCOD_17, "
            sInsert = sInsert & "PFLCOD_18, "
            sInsert = sInsert & "PFLCOD_19, "
            sInsert = sInsert & "PFLCOD_20, "
            sInsert = sInsert & "PFLDESC_01, "
            sInsert = sInsert & "PFLDESC_02, "
            sInsert = sInsert & "PFLDESC_03, "
            sInsert = sInsert & "PFLDESC_04, "
            sInsert = sInsert & "PFLDESC_05, "
            sInsert = sInsert & "PFLDESC_06, "
            sInsert = sInsert & "PFLDESC_07, "
            sInsert = sInsert & "PFLDESC_08, "
            sInsert = sInsert & "PFLDESC_09, "
            sInsert = sInsert & "PFLDESC_10, "
            sInsert = sInsert & "PFLDESC_11, "
            sInsert = sInsert & "PFLDESC_12, "
            sInsert = sInsert & "PFLDESC_13, "
            sInsert = sInsert & "PFLDESC_14, "
            sInsert = sInsert & "PFLDESC_15, "
            sInsert = sInsert & "PFLDESC_16, "
            sInsert = sInsert & "PFLDESC_17, "
            sInsert = sInsert & "PFLDESC_18, "
            sInsert = sInsert & "PFLDESC_19, "
            sInsert = sInsert & "PFLDESC_20, "
            sInsert = sInsert & "PFLVINC_01, "
            sInsert = sInsert & "PFLVINC_02, "
            sInsert = sInsert & "PFLVINC_03, "
            sInsert = sInsert & "PFLVINC_04, "
            sInsert = sInsert & "PFLVINC_05, "
            sInsert = sInsert & "PFLVINC_06, "
            sInsert = sInsert & "PFLVINC_07, "
            sInsert = sInsert & "PFLVINC_08, "
            sInsert = sInsert & "PFLVINC_09, "
            sInsert = sInsert & "PFLVINC_10, "
            sInsert = sInsert & "PFLVINC_11, "
            sInsert = sInsert & "PFLVINC_12, "
            sInsert = sInsert & "PFLVINC_13, "
            sInsert = sInsert & "PFLVINC_14, "
            sInsert = sInsert & "PFLVINC_15, "
            sInsert = sInsert & "PFLVINC_16, "
            sInsert = sInsert & "PFLVINC_17, "
            sInsert = sInsert & "PFLVINC_18, "
            sInsert = sInsert & "PFLVINC_19, "
            sInsert = sInsert & "PFLVINC_20 "
            sInsert = sInsert & " ) VALUES ("
            ' Plain SQL: numbers go in unquoted and text goes between single quotes, escaped
            ' through fTextoSQL.
            sInsert = sInsert & CStr(HSIS.NroEstacao) & ","
            sInsert = sInsert & CStr(2) & ","
            ' Label "module number - description".
            sInsert = sInsert & "'" & CStr(oRecurso.NroModulo) & " - " & fTextoSQL(oRecurso.Descricao) & "',"
            sInsert = sInsert & CStr(intItem) & ","

            sInsertNomes = ""
            sInsertVinc = ""

            ' Same per-profile pattern as the company pass, but it scans module links and advances
            ' them with LeProximoVinculo(1).
            For intJ = 0 To VBLibrary.VB6ArrayMethods.UBound6(aParametros, 1) - 1

                sInsert = sInsert & "'" & fTextoSQL(aParametros(intJ)) & "',"

                oPerfil.Codigo = aParametros(intJ)
                oPerfil.Busca(False)

                sInsertNomes = sInsertNomes & "'" & CR77Lib.oLib.CR_fCheckTexto(oPerfil.Denominacao) & "',"

                fVinculoEncontrado = False
                boPerfilAdmin = True

                ' Scans this profile's module links until one matches the current module number.
                oPerfil.BuscaVincModulo(oPerfil.Codigo)

                ' This pass checks "<> ''" without Trim, unlike the company pass.
                Do While oPerfil.Retorno = 0
                    If oPerfil.Codigo <> "" Then
                        boPerfilAdmin = False
                    End If
                    If oPerfil.PerfilNroModulo = oRecurso.NroModulo Then
                        If Trim(oPerfil.Codigo) <> "" Then
                            fVinculoEncontrado = True
                        End If
                        Exit Do
                    End If
                    oPerfil.LeProximoVinculo(1)

                Loop

                If fVinculoEncontrado Or boPerfilAdmin Then
                    sInsertVinc = sInsertVinc & "1,"
                Else
                    sInsertVinc = sInsertVinc & "0,"
                End If

            Next intJ

            ' Same 20-slot padding as in the company pass.
            intMaxPerfis = 20 - VBLibrary.VB6ArrayMethods.UBound6(aParametros, 1)

            For intJ = 0 To intMaxPerfis - 1
                sInsert = sInsert & "'',"
                sInsertNomes = sInsertNomes & "'',"
                sInsertVinc = sInsertVinc & "-1,"
            Next intJ

            If Trim(sInsertVinc) <> "" Then
                sInsertVinc = Strings.Left(sInsertVinc, VB6.Len6(sInsertVinc) - 1)
            End If

            sInsert = sInsert & sInsertNomes & sInsertVinc & ")"

            ' Executed directly, without CR_Traduz; a database error goes to Trata_Erro, which
            ' sets the return value to 1.
            HSIS.BDConexao.Execute(sInsert, System.Reflection.Missing.Value, ADODB.CommandTypeEnum.adCmdUnspecified)
            intItem = intItem + 1
            sMsgAux &= vbNewLine & " mas fez alguns inserts - pfl (" & aParametros(19 - intJ) & ")"

            nProgAtu = nProgAtu + 1
            intJ = CR77LibView.CR_fSetProgresso("Gerando relatório...", 1, "Processando...", "", CShort(nProgAtu * nProgInc))
            oRecurso.BuscaProximo(3)
        Loop
        ' Fresh recordset for the person-type rows; dset is a field, so it keeps the last result
        ' after the function returns.
        Me.dset = Nothing
        Me.dset = New ADODB.RecordsetClass
        sMsgAux = "O erro ocorreu na rotina de Tipo Pessoa"
        intItem = 1
        ' Every TIPO_PESSOA row becomes one type 3 row; the query is passed through CR_Traduz
        ' before it runs.
        sInsert = "SELECT * FROM TIPO_PESSOA"

        With CR77Lib.oSQL
            If .CR_Traduz(sInsert, False) Then
                Me.dset = HSIS.BDConexao.Execute(.CR_SQLGerado, System.Reflection.Missing.Value, 0)
            Else
                intJ = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & _
                .CR_SQLGerado, MsgBoxStyle.Critical, "fCarregaInicial", 0)
                GoTo Trata_Saída
            End If
        End With

        ' One type 3 row per person type, built in the same layout as the module rows.
        While Not dset.EOF
            sInsert = "INSERT INTO SIS_PERFIL_VINCULOS_TMP ("
            sInsert = sInsert & "PFLNROESTACAO, "
            sInsert = sInsert & "PFLTIPOITEM, "
            sInsert = sInsert & "PFLDESCRICAOITEM, "
            sInsert = sInsert & "PFLNROITEM, "
            sInsert = sInsert & "PFLCOD_01, "
            sInsert = sInsert & "PFLCOD_02, "
            sInsert = sInsert & "PFLCOD_03, "
            sInsert = sInsert & "PFLCOD_04, "
            sInsert = sInsert & "PFLCOD_05, "
            sInsert = sInsert & "PFLCOD_06, "
            sInsert = sInsert & "PFLCOD_07, "
            sInsert = sInsert & "PFLCOD_08, "
            sInsert = sInsert & "PFLCOD_09, "
            sInsert = sInsert & "PFLCOD_10, "
            sInsert = sInsert & "PFLCOD_11, "
            sInsert = sInsert & "PFLCOD_12, "
            sInsert = sInsert & "PFLCOD_13, "
            sInsert = sInsert & "PFLCOD_14, "
            sInsert = sInsert & "PFLCOD_15, "
            sInsert = sInsert & "PFLCOD_16, "
            sInsert = sInsert & "PFLCOD_17, "
            sInsert = sInsert & "PFLCOD_18, "
            sInsert = sInsert & "PFLCOD_19, "
            sInsert = sInsert & "PFLCOD_20, "
            sInsert = sInsert & "PFLDESC_01, "
            sInsert = sInsert & "PFLDESC_02, "
            sInsert = sInsert & "PFLDESC_03, "
            sInsert = sInsert & "PFLDESC_04, "
            sInsert = sInsert & "PFLDESC_05, "
            sInsert = sInsert & "PFLDESC_06, "
            sInsert = sInsert & "PFLDESC_07, "
            sInsert = sInsert & "PFLDESC_08, "
            sInsert = sInsert & "PFLDESC_09, "
            sInsert = sInsert & "PFLDESC_10, "
            sInsert = sInsert & "PFLDESC_11, "
            sInsert = sInsert & "PFLDESC_12, "
            sInsert = sInsert & "PFLDESC_13, "
            sInsert = sInsert & "PFLDESC_14, "
            sInsert = sInsert & "PFLDESC_15, "
            sInsert = sInsert & "PFLDESC_16, "
            sInsert = sInsert & "PFLDESC_17, "
            sInsert = sInsert & "PFLDESC_18, "
            sInsert = sInsert & "PFLDESC_19, "
            sInsert = sInsert & "PFLDESC_20, "
            sInsert = sInsert & "PFLVINC_01, "
            sInsert = sInsert & "PFLVINC_02, "
            sInsert = sInsert & "PFLVINC_03, "
            sInsert = sInsert & "PFLVINC_04, "
            sInsert = sInsert & "PFLVINC_05, "
            sInsert = sInsert & "PFLVINC_06, "
            sInsert = sInsert & "PFLVINC_07, "
            sInsert = sInsert & "PFLVINC_08, "
            sInsert = sInsert & "PFLVINC_09, "
            sInsert = sInsert & "PFLVINC_10, "
            sInsert = sInsert & "PFLVINC_11, "
            sInsert = sInsert & "PFLVINC_12, "
            sInsert = sInsert & "PFLVINC_13, "
            sInsert = sInsert & "PFLVINC_14, "
            sInsert = sInsert & "PFLVINC_15, "
            sInsert = sInsert & "PFLVINC_16, "
            sInsert = sInsert & "PFLVINC_17, "
            sInsert = sInsert & "PFLVINC_18, "
            sInsert = sInsert & "PFLVINC_19, "
            sInsert = sInsert & "PFLVINC_20 "
            sInsert = sInsert & " ) VALUES ("
            sInsert = sInsert & CStr(HSIS.NroEstacao) & ","
            sInsert = sInsert & CStr(3) & ","
            ' Label "code - name" from the TIPO_PESSOA fields, both escaped.
            sInsert = sInsert & "'" & fTextoSQL(dset.Fields("tppCodTipoPessoa").Value) & " - " & fTextoSQL(dset.Fields("tppDenominacao").Value) & "',"
            sInsert = sInsert & CStr(intItem) & ","

            sInsertNomes = ""
            sInsertVinc = ""

            For intJ = 0 To VBLibrary.VB6ArrayMethods.UBound6(aParametros, 1) - 1

                sInsert = sInsert & "'" & fTextoSQL(aParametros(intJ)) & "',"

                oPerfil.Codigo = aParametros(intJ)
                oPerfil.Busca(False)

                sInsertNomes = sInsertNomes & "'" & CR77Lib.oLib.CR_fCheckTexto(oPerfil.Denominacao) & "',"

                ' Loads this profile's person-type links; the empty second argument is passed as
                ' shown.
                oPerfil.BuscaVincTipoPessoa(oPerfil.Codigo, "")

                fVinculoEncontrado = False
                boPerfilAdmin = True

                ' Scans links with LeProximoVinculo(6) until a matching type with a non-blank code
                ' is found.
                Do While oPerfil.Retorno = 0

                    If oPerfil.Codigo <> "" Then
                        boPerfilAdmin = False
                    End If
                    ' Unlike the other passes, a match with a blank code does not stop the scan
                    ' here; the loop goes on to the next link.
                    If oPerfil.PerfilCodTipoPessoa = Me.dset.Fields("tppCodTipoPessoa").Value Then
                        If Trim(oPerfil.Codigo) <> "" Then
                            fVinculoEncontrado = True
                            Exit Do
                        End If
                    End If
                    oPerfil.LeProximoVinculo(6)

                Loop

                If fVinculoEncontrado Or boPerfilAdmin Then
                    sInsertVinc = sInsertVinc & "1,"
                Else
                    sInsertVinc = sInsertVinc & "0,"
                End If

            Next intJ

            ' Same 20-slot padding; the flag string gets -1 for unused slots.
            intMaxPerfis = 20 - VBLibrary.VB6ArrayMethods.UBound6(aParametros, 1)

            For intJ = 0 To intMaxPerfis - 1
                sInsert = sInsert & "'',"
                sInsertNomes = sInsertNomes & "'',"
                sInsertVinc = sInsertVinc & "-1,"
            Next intJ

            If Trim(sInsertVinc) <> "" Then
                sInsertVinc = Strings.Left(sInsertVinc, VB6.Len6(sInsertVinc) - 1)
            End If

            sInsert = sInsert & sInsertNomes & sInsertVinc & ")"

            HSIS.BDConexao.Execute(sInsert, System.Reflection.Missing.Value, ADODB.CommandTypeEnum.adCmdUnspecified)
            intItem = intItem + 1
            sMsgAux &= vbNewLine & " mas fez alguns inserts - pfl (" & aParametros(19 - intJ) & ")"

            ' Moves to the next person type; the While ends at EOF.
            dset.MoveNext()
        End While

' Resets the progress display and the pointer on every exit, normal, early or after an error.
Trata_Saída:
        Call CR77Lib.CR_sResetProgresso()
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Function

' Marks failure so sImprime stops, and shows the error with sMsgAux naming the pass in which it
' happened.
Trata_Erro:
        fCarregaInicial = 1
        intJ = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description & vbNewLine & sMsgAux, MsgBoxStyle.Critical, "Impressão", 0)
        Resume Trata_Saída
        Resume
    End Function
    ''' <summary>
    ''' Rebuilds this station's type 4 rows: for each module, one row per resource, with each
    ''' selected profile's privilege on it coded as a number. Returns 0 on success or an early exit,
    ''' and 1 after a runtime error.
    ''' </summary>
    Private Function fCarregaRecursos(ByVal pPerfis As String) As Short

        On Error GoTo Trata_Erro

        Dim aParametros() As String
        Dim intJ As Short
        Dim sInsert As String = ""
        Dim sInsertNomes As String = ""
        Dim sInsertVinc As String = ""
        Dim intItem As Short
        Dim fVinculoEncontrado As Boolean
        Dim intMaxPerfis As Short
        Dim sFrom As String = ""
        Dim intTotalRecursos As Short
        Dim nProgInc As Double
        Dim nProgAtu As Short
        Dim oRecordset As ADODB.RecordsetClass = New ADODB.RecordsetClass

        ' Tracks the last module number for which fVinculoEncontrado was set; it starts at 0.
        Dim nModuloClasseAnterior As Short = 0

        fCarregaRecursos = 0

        aParametros = VB6.Split6(pPerfis, ";", -1, CompareMethod.Binary)

        ' Clears only type 4 rows for this station, leaving the rows written by fCarregaInicial.
        sInsert = "DELETE FROM SIS_PERFIL_VINCULOS_TMP "
        sInsert = sInsert & " WHERE PFLNROESTACAO = " & CStr(HSIS.NroEstacao)
        sInsert = sInsert & " AND PFLTIPOITEM = 4"

        HSIS.BDConexao.Execute(sInsert, System.Reflection.Missing.Value, ADODB.CommandTypeEnum.adCmdUnspecified)

        ' Item numbering runs across all modules, not per module.
        intItem = 1

        '_____________________________________________________________

        'vai fazendo aos poucos - PERFIL X RECURSOS

        'FAZ EM PARTES DEVIDO AOS RELATÓRIOS SUPORTAR APENAS 20 POSIÇÕES

        'pPerfis possui os perfis selecionados (STRING)
        'aParametros possui em um vetor os perfis selecionados

        '_____________________________________________________________

        ' aqui vai montar o sFrom em uma consulta SQL para retornar a
        ' quantidade de módulos, usada no progresso

        oRecurso.BuscaRecurso(3)

        ' The module count drives progress; a zero count exits with return 0 and no rows written.
        sFrom = "SELECT COUNT(*) AS C "
        sFrom = sFrom & " FROM SIS_RECURSO_SISTEMA"
        sFrom = sFrom & " WHERE RootKey=$[ROOT]"

        With CR77Lib.oSQL
            If .CR_Traduz(sFrom, False) Then
                oRecordset = HSIS.BDConexao.Execute(.CR_SQLGerado, System.Reflection.Missing.Value, 0)
            Else
                intJ = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & _
                                .CR_SQLGerado, MsgBoxStyle.Critical, "fCarregaRecursos", 0)
                GoTo Trata_Saída
            End If
        End With

        intTotalRecursos = oRecordset.Fields("c").Value

        If intTotalRecursos = 0 Then
            intJ = CR77Lib.oErr.CR_ExibeErros(289, "", MsgBoxStyle.Critical, "Crítica", 1)
            GoTo Trata_Saída
        End If

        ' One progress step per module, e.g. 20 modules gives 5% per step.
        nProgInc = 100 / intTotalRecursos
        nProgAtu = 0

        intJ = CR77LibView.CR_fSetProgresso("Gerando relatório...", 2, "Inicializando... ", "", 0)

        ' Outer loop over modules; oRecurso was positioned by BuscaRecurso(3) above.
        Do While oRecurso.Retorno = 0 'Módulos

            ' Points the inner cursor at the current module before starting its search.
            oRecursoAux.NroModulo = oRecurso.NroModulo

            ' BuscaRecurso(1) starts the resource list of the module; BuscaProximo(2) below moves
            ' through it.
            oRecursoAux.BuscaRecurso(1)

            ' One type 4 row per resource of the current module.
            Do While oRecursoAux.Retorno = 0

                ' Per-resource text update; the percent only moves forward once per module.
                intJ = CR77LibView.CR_fSetProgresso("Gerando relatório...", 1, "Processando recurso: " & CStr(oRecursoAux.NroModulo) & " - " & oRecursoAux.Descricao, "", CShort(nProgAtu * nProgInc))

                sInsert = "INSERT INTO SIS_PERFIL_VINCULOS_TMP ("
                sInsert = sInsert & "PFLNROESTACAO, "
                sInsert = sInsert & "PFLTIPOITEM, "
                sInsert = sInsert & "PFLDESCRICAOITEM, "
                sInsert = sInsert & "PFLNROITEM, "
                sInsert = sInsert & "PFLCOD_01, "
                sInsert = sInsert & "PFLCOD_02, "
                sInsert = sInsert & "PFLCOD_03, "
                sInsert = sInsert & "PFLCOD_04, "
                sInsert = sInsert & "PFLCOD_05, "
                sInsert = sInsert & "PFLCOD_06, "
                sInsert = sInsert & "PFLCOD_07, "
                sInsert = sInsert & "PFLCOD_08, "
                sInsert = sInsert & "PFLCOD_09, "
                sInsert = sInsert & "PFLCOD_10, "
                sInsert = sInsert & "PFLCOD_11, "
                sInsert = sInsert & "PFLCOD_12, "
                sInsert = sInsert & "PFLCOD_13, "
                sInsert = sInsert & "PFLCOD_14, "
                sInsert = sInsert & "PFLCOD_15, "
                sInsert = sInsert & "PFLCOD_16, "
                sInsert = sInsert & "PFLCOD_17, "
                sInsert = sInsert & "PFLCOD_18, "
                sInsert = sInsert & "PFLCOD_19, "
                sInsert = sInsert & "PFLCOD_20, "
                sInsert = sInsert & "PFLDESC_01, "
                sInsert = sInsert & "PFLDESC_02, "
                sInsert = sInsert & "PFLDESC_03, "
                sInsert = sInsert & "PFLDESC_04, "
                sInsert = sInsert & "PFLDESC_05, "
                sInsert = sInsert & "PFLDESC_06, "
                sInsert = sInsert & "PFLDESC_07, "
                sInsert = sInsert & "PFLDESC_08, "
                sInsert = sInsert & "PFLDESC_09, "
                sInsert = sInsert & "PFLDESC_10, "
                sInsert = sInsert & "PFLDESC_11, "
                sInsert = sInsert & "PFLDESC_12, "
                sInsert = sInsert & "PFLDESC_13, "
                sInsert = sInsert & "PFLDESC_14, "
                sInsert = sInsert & "PFLDESC_15, "
                sInsert = sInsert & "PFLDESC_16, "
                sInsert = sInsert & "PFLDESC_17, "
                sInsert = sInsert & "PFLDESC_18, "
                sInsert = sInsert & "PFLDESC_19, "
                sInsert = sInsert & "PFLDESC_20, "
                sInsert = sInsert & "PFLVINC_01, "
                sInsert = sInsert & "PFLVINC_02, "
                sInsert = sInsert & "PFLVINC_03, "
                sInsert = sInsert & "PFLVINC_04, "
                sInsert = sInsert & "PFLVINC_05, "
                sInsert = sInsert & "PFLVINC_06, "
                sInsert = sInsert & "PFLVINC_07, "
                sInsert = sInsert & "PFLVINC_08, "
                sInsert = sInsert & "PFLVINC_09, "
                sInsert = sInsert & "PFLVINC_10, "
                sInsert = sInsert & "PFLVINC_11, "
                sInsert = sInsert & "PFLVINC_12, "
                sInsert = sInsert & "PFLVINC_13, "
                sInsert = sInsert & "PFLVINC_14, "
                sInsert = sInsert & "PFLVINC_15, "
                sInsert = sInsert & "PFLVINC_16, "
                sInsert = sInsert & "PFLVINC_17, "
                sInsert = sInsert & "PFLVINC_18, "
                sInsert = sInsert & "PFLVINC_19, "
                sInsert = sInsert & "PFLVINC_20 "
                sInsert = sInsert & " ) VALUES ( "
                sInsert = sInsert & CStr(HSIS.NroEstacao) & ","
                sInsert = sInsert & CStr(4) & ","
                ' Label "module - description-item key".
                sInsert = sInsert & "'" & CStr(oRecurso.NroModulo) & " - " & fTextoSQL(oRecursoAux.Descricao) & "-" & fTextoSQL(oRecursoAux.ItemKey) & "',"
                sInsert = sInsert & CStr(intItem) & ","

                sInsertNomes = ""
                sInsertVinc = ""

                ' For each profile this looks up the link for the module and item key, then codes
                ' the privilege into the flag list.
                For intJ = 0 To VBLibrary.VB6ArrayMethods.UBound6(aParametros, 1) - 1

                    sInsert = sInsert & "'" & fTextoSQL(aParametros(intJ)) & "',"

                    oPerfil.Codigo = aParametros(intJ)
                    oPerfil.Busca(False)

                    ' Here the name uses fTextoSQL for escaping, where fCarregaInicial used
                    ' CR_fCheckTexto.
                    sInsertNomes = sInsertNomes & "'" & fTextoSQL(oPerfil.Denominacao) & "',"

                    ' Sets oPerfil.Retorno and PerfilPrivRecurso for the link between the profile
                    ' and this resource.
                    oPerfil.BuscaVincRecurso(oPerfil.Codigo, oRecurso.NroModulo, oRecursoAux.ItemKey)

                    ' fVinculoEncontrado is set here only on a ROOT resource of a new module whose
                    ' lookup left the profile code blank, and nothing in this function sets it
                    ' back to False.
                    If nModuloClasseAnterior <> oRecurso.NroModulo Then
                        'Novo modulo, novo perfil
                        If oRecursoAux.RootKey = "ROOT" Then
                            If oPerfil.Codigo = "" Then
                                fVinculoEncontrado = True
                                nModuloClasseAnterior = oRecurso.NroModulo
                            End If
                        End If

                    End If
                    ' With no link row the flag is 0; with a link but fVinculoEncontrado still
                    ' False it is also 0.
                    If oPerfil.Retorno = 0 Then
                        'ENCONTROU O VÍNCULO

                        If fVinculoEncontrado Then

                            ' Maps the privilege string to a flag: "1000"→1 (3 for the listed calc
                            ' items in module 6), "0100"→2, "0010"→4, "0001"→5, "0" or blank→-1 on
                            ' a ROOT resource and 0 otherwise, anything else→0.
                            Select Case oPerfil.PerfilPrivRecurso

                                ' The special case needs both a matching ItemID and module number
                                ' 6; the same items in other modules get 1.
                                Case "1000"
                                    If oRecursoAux.ItemID = "FERCALC" Or oRecursoAux.ItemID = "FOLCALC" Or _
                                        oRecursoAux.ItemID = "RSCCALC" Then
                                        If oRecurso.NroModulo = 6 Then
                                            sInsertVinc = sInsertVinc & "3,"
                                        Else
                                            sInsertVinc = sInsertVinc & "1,"
                                        End If
                                    Else
                                        sInsertVinc = sInsertVinc & "1,"
                                    End If

                                Case "0100"
                                    sInsertVinc = sInsertVinc & "2,"

                                Case "0010"
                                    sInsertVinc = sInsertVinc & "4,"

                                Case "0001"
                                    sInsertVinc = sInsertVinc & "5,"

                                ' A ROOT resource with no privilege string gets -1, the same value
                                ' used for unused slots.
                                Case "0", ""
                                    If oRecursoAux.RootKey = "ROOT" Then
                                        sInsertVinc = sInsertVinc & "-1,"
                                    Else
                                        sInsertVinc = sInsertVinc & "0,"
                                    End If

                                Case Else
                                    sInsertVinc = sInsertVinc & "0,"

                            End Select

                        Else
                            ' Link found but not yet enabled by the ROOT check above.
                            sInsertVinc = sInsertVinc & "0,"
                        End If

                    Else
                        ' No link between this profile and resource.
                        sInsertVinc = sInsertVinc & "0,"
                    End If

                Next intJ

                ' Pads to 20 slots as in fCarregaInicial, with -1 flags.
                intMaxPerfis = 20 - VBLibrary.VB6ArrayMethods.UBound6(aParametros, 1)

                For intJ = 0 To intMaxPerfis - 1
                    sInsert = sInsert & "'',"
                    sInsertNomes = sInsertNomes & "'',"
                    sInsertVinc = sInsertVinc & "-1,"
                Next intJ

                If Trim(sInsertVinc) <> "" Then
                    sInsertVinc = Strings.Left(sInsertVinc, VB6.Len6(sInsertVinc) - 1)
                End If

                sInsert = sInsert & sInsertNomes & sInsertVinc & ")"

                ' Executed directly; a database error goes to Trata_Erro and the function returns
                ' 1.
                HSIS.BDConexao.Execute(sInsert, System.Reflection.Missing.Value, ADODB.CommandTypeEnum.adCmdUnspecified)
                intItem = intItem + 1

                'SE ESTÀ DA MESMA CLASSE E TEM MENOR NOMBRESISTEMA FAZ - RootKey
                oRecursoAux.BuscaProximo(2)

            Loop

            ' Progress advances only after all resources of a module are written.
            nProgAtu = nProgAtu + 1

            intJ = CR77LibView.CR_fSetProgresso("Gerando relatório...", 1, "Processando...", "", CShort(nProgAtu * nProgInc))

            oRecurso.BuscaProximo(3)

        Loop

Trata_Saída:
        Call CR77Lib.CR_sResetProgresso()
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Function

' Marks failure so sImprime skips the report that needs these rows.
Trata_Erro:
        fCarregaRecursos = 1
        intJ = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Impressão", 0)
        Resume Trata_Saída
        Resume

    End Function

    ''' <summary>
    ''' Escapes text for a single-quoted SQL literal by doubling each quote, e.g. D'Agua becomes
    ''' D''Agua; the value is concatenated with "" before CStr.
    ''' </summary>
    Private Function fTextoSQL(ByVal vValor As Object) As String
        fTextoSQL = Replace(CStr(vValor & ""), "'", "''")
    End Function

    ''' <summary>
    ''' Sets position and toolbar, fills the company combo, enables the company and option frames
    ''' only when at least one company exists, then fills the profile list.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        CR77Lib.setaHelpContextID(Me)


        ' Fixed placement near the top-left of the parent area.
        Me.Top = 30
        Me.Left = 30
        Me.CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        Me.CRTBAR1.CR_SetBarra("0000001")

        ' Gives the company manager the shared connection and database class before any search;
        ' fCarregaInicial later reuses it with the same settings.
        With Me.oEmpresa

            .CR_BDConexao = HSIS.BDConexao
            .CR_BDClasse = HSIS.BDClasse
            .CR_BuscaEmpresas()

            ' Each entry is "code - company name"; the filters later take its first three
            ' characters as the code.
            Do While .CR_Retorno = 0
                cbEmpresas.AddItem(.CR_CodEmpresa & " - " & .CR_RazaoSocial, -1)
                .CR_LeProximo()
            Loop
        End With

        ' Both frames start disabled and stay so when there are no companies, so the company-based
        ' options can't be used.
        Me.frmEmpresa.Enabled = False
        Me.frmOptRel.Enabled = False

        ' A nonzero ListCount counts as True; the first company is preselected so ListIndex is
        ' valid when a filter reads it.
        If Me.cbEmpresas.ListCount Then
            Me.cbEmpresas.ListIndex = 0
            Me.frmEmpresa.Enabled = True
            Me.frmOptRel.Enabled = True
        End If

        ' Fresh report manager for this form instance, replacing the one created with the field.
        Me.Report1 = New CRRelMgr80.CRGerenciadorRelatorios

        Call CR_s77SetRPreviewDim(Me.Report1, Me.Caption)

        ' Fills the profile list under the default filter state.
        Call sMostraList()

    End Sub

    ''' <summary>
    ''' Closing the window while the exit button is active asks first; when CR_Msg returns 6, the
    ''' close is cancelled and the exit button is clicked, so the form unloads through
    ''' CRTBAR1_Clicado's SAI path.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload

        ' When the exit button is inactive the close goes ahead without asking.
        If Me.CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crTBSair) Then
            If CR77Lib.oErr.CR_Msg(1, 36, "Saída") = 6 Then
                Cancel = True
                Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBSair)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only resets the pointer; errors are ignored so the unload cannot fail here.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
    ''' <summary>
    ''' Reloads lstPerfis from every profile, filtered by the chkSomenteAtivos state, showing each
    ''' as code padded or cut to 8 characters, then " - ", then the name.
    ''' </summary>
    Private Sub sMostraList()
        On Error GoTo Trata_Erro

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' The list is always rebuilt from scratch, so selections are lost.
        Me.lstPerfis.Clear()

        With Me.oPerfil

            ' Busca(True) starts the full profile scan; each branch below calls LeProximo so the
            ' loop always advances.
            .Busca(True)

            ' Ends when the profile cursor reports a nonzero Retorno.
            Do While .Retorno = 0
                ' Checkbox 0 keeps only profiles with Desabilitado = 0.
                If Me.chkSomenteAtivos(0).Value = System.Windows.Forms.CheckState.Checked Then
                    If .Desabilitado = 0 Then
                        If G_UsuarioControle = eNivelControleUsuario.Geral Then
                            ' Under the Geral control level there is no tag; otherwise "(S)" marks
                            ' system profiles and "(C)" the rest. E.g. code "ADM" gives "ADM
                            ' - (S) name".
                            Me.lstPerfis.AddItem(Strings.Left(.Codigo & Space(8), 8) & " - " & .Denominacao, -1)
                        ElseIf .TipoPerfil = ePerfilTipo.Sistema Then
                            Me.lstPerfis.AddItem(Strings.Left(.Codigo & Space(8), 8) & " - (S) " & .Denominacao, -1)
                        Else
                            Me.lstPerfis.AddItem(Strings.Left(.Codigo & Space(8), 8) & " - (C) " & .Denominacao, -1)
                        End If
                    End If
                    .LeProximo()
                ElseIf Me.chkSomenteAtivos(1).Value = System.Windows.Forms.CheckState.Checked Then
                    ' Checkbox 1 keeps only profiles with Desabilitado = 1.
                    If .Desabilitado = 1 Then
                        If G_UsuarioControle = eNivelControleUsuario.Geral Then
                            Me.lstPerfis.AddItem(Strings.Left(.Codigo & Space(8), 8) & " - " & .Denominacao, -1)
                        ElseIf .TipoPerfil = ePerfilTipo.Sistema Then
                            Me.lstPerfis.AddItem(Strings.Left(.Codigo & Space(8), 8) & " - (S) " & .Denominacao, -1)
                        Else
                            Me.lstPerfis.AddItem(Strings.Left(.Codigo & Space(8), 8) & " - (C) " & .Denominacao, -1)
                        End If
                    End If
                    .LeProximo()
                Else
                    ' Neither box checked: every profile is listed.
                    If G_UsuarioControle = eNivelControleUsuario.Geral Then
                        Me.lstPerfis.AddItem(Strings.Left(.Codigo & Space(8), 8) & " - " & .Denominacao, -1)
                    ElseIf .TipoPerfil = ePerfilTipo.Sistema Then
                        Me.lstPerfis.AddItem(Strings.Left(.Codigo & Space(8), 8) & " - (S) " & .Denominacao, -1)
                    Else
                        Me.lstPerfis.AddItem(Strings.Left(.Codigo & Space(8), 8) & " - (C) " & .Denominacao, -1)
                    End If
                    .LeProximo()
                End If
            Loop
        End With

Trata_Saída:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Exibição da Tela", 0)
        Resume Trata_Saída
    End Sub

    ''' <summary>
    ''' Index 0 resets the company combo to its first entry and locks it; index 1 unlocks it so one
    ''' company can be chosen for the filters.
    ''' </summary>
    Private Sub optEmissao_Click(ByRef Index As Short)
        Select Case Index

            ' Assumes the combo has at least one entry; Form_Load only sets ListIndex 0 when one
            ' exists.
            Case 0
                Me.cbEmpresas.ListIndex = 0
                Me.cbEmpresas.Enabled = False

            ' Enabling only; the chosen entry is read later by sImprime and fCarregaInicial.
            Case Is = 1
                Me.cbEmpresas.Enabled = True

        End Select
    End Sub
    ''' <summary>
    ''' Sets which controls are usable for the chosen report. The enabled states of frmOptGer and
    ''' frmEmpresa matter later, because sImprime checks frmOptGer.Enabled before adding the company
    ''' filter.
    ''' </summary>
    Private Sub optRel_Click(ByRef Index As Short)

        Select Case Index
            ' The full set always prints, so export is unchecked and locked, and the layout choice
            ' is reset to the first company layout.
            Case 0 'Todos
                Me.chkExporta.Value = System.Windows.Forms.CheckState.Unchecked
                Me.chkExporta.Enabled = False
                Me.frmOptGer.Enabled = True
                Me.chkModeloEP.Enabled = False
                Me.chkModeloEP.Value = System.Windows.Forms.CheckState.Unchecked
            ' Profile/employee report: user-situation options on, company and emission options
            ' off, export allowed.
            Case Is = 4
                Me.frmOptRel.Enabled = True
                Me.frmEmpresa.Enabled = False
                Me.chkExporta.Enabled = True
                Me.frmOptGer.Enabled = False
                Me.chkModeloEP.Enabled = False
                Me.chkModeloEP.Value = System.Windows.Forms.CheckState.Unchecked
            ' Company report: all frames enabled and the layout choice allowed; chkModeloEP keeps
            ' its current value.
            Case Is = 5
                Me.frmOptRel.Enabled = True
                Me.frmEmpresa.Enabled = True
                Me.chkExporta.Enabled = True
                Me.frmOptGer.Enabled = True
                Me.chkModeloEP.Enabled = True
            ' Index and description reports: the user filter is reset to its third option (no
            ' situation term) and the frames are disabled.
            Case Is = 1, 6
                Me.optUsuarios(2).Value = True
                Me.frmOptRel.Enabled = False
                Me.frmOptGer.Enabled = False
                Me.frmEmpresa.Enabled = False
                Me.chkExporta.Enabled = True
                Me.chkModeloEP.Enabled = False
                Me.chkModeloEP.Value = System.Windows.Forms.CheckState.Unchecked
            ' Remaining indexes (2 and 3): user filter reset, company and emission frames enabled,
            ' the option frame disabled.
            Case Else
                Me.optUsuarios(2).Value = True
                Me.frmOptRel.Enabled = False
                Me.frmEmpresa.Enabled = True
                Me.chkExporta.Enabled = True
                Me.frmOptGer.Enabled = True
                Me.chkModeloEP.Enabled = False
                Me.chkModeloEP.Value = System.Windows.Forms.CheckState.Unchecked
        End Select

    End Sub
End Class
