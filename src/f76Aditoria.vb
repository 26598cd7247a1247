' Lets the user search the audit trail table SIS_AUDITORIA by company, user, module and period,
' show the matching rows in grLog and print the same selection as a report. Form_Load fills the
' company selector, the user and module combos and the grid headers. cmdBusca checks the dates and
' stores the user and period in the form fields sUsr, dDataI and dDataF, then sMostraLog runs a
' parameterized query with them. Printing from the toolbar reads those stored fields, so it
' repeats the last search, not what is currently typed. Changing the user or a date calls
' sLimpaTela, which empties the grid until the next search.
Partial Friend Class f76Aditoria
	Inherits VBLibrary.VB6Form
	
    ''' <summary>
    ''' Enumerated once in Form_Load to fill cbUsuario and released in Form_Unload.
    ''' </summary>
    Dim oUsr As New CRSegMgr80.Usuario
	Dim fLoading As Boolean
	''' <summary>
	''' An empty value means no user filter; only cmdBusca sets it, so printing uses the user of the
	''' last search.
	''' </summary>
	Dim sUsr As String = "" ' guarda o codigo do usuario a pesquisar
	''' <summary>
	''' Each holds either "" or the text of a valid date; cmdBusca only lets both be empty or both
	''' be set, so later code tests dDataI alone.
	''' </summary>
	Dim dDataI As Object
	Dim dDataF As Object
	''' <summary>
	''' Form_Load replaces this instance and passes it to CR_s77SetRPreviewDim before any printing.
	''' </summary>
	Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
        AddHandler CRTBAR1.Clicado, AddressOf CRTBAR1_Clicado
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        Me.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Picking another user invalidates the grid, and the OperUsuario report option is offered only
    ''' for SYSADMIN.
    ''' </summary>
    Private Sub cbUsuario_Click() Handles cbUsuario.Click

        sLimpaTela()
        If cbUsuario.Text = "SYSADMIN" Then
            chkOperUsuario.Enabled = True
        Else
            ' Unchecking before disabling keeps a hidden checked value from reaching the
            ' OperUsuario formula when printing.
            chkOperUsuario.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
            chkOperUsuario.Enabled = False
        End If
    End Sub
	
	''' <summary>
	''' Called when the user or a date changes, so the grid never shows results that no longer
	''' match them.
	''' </summary>
	Private Sub sLimpaTela()

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		' The same toolbar setting is applied in Form_Load.
		CRTBAR1.CR_SetBarra("0000001")

		' It is re-enabled only at the end of a successful sMostraLog.
		chkImprimeEmpresas.Enabled = False
		' Setting Rows to 1 drops every data row; the height then sets how many blank rows return,
		' e.g. a height of 4600 gives 20 rows (header plus 19 empty).
		grLog.Rows = 1
		grLog.Rows = grLog.Height / 230
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	
    ''' <summary>
    ''' Validates the criteria, stores them in the form fields and fills the grid; any failure shows
    ''' a message and leaves the previous grid untouched.
    ''' </summary>
    Private Sub cmdBusca_Click() Handles cmdBusca.Click

        On Error GoTo L1
		
        If cbUsuario.Text = "TODOS" Then
            sUsr = ""
        Else
            sUsr = cbUsuario.Text
        End If

        ' Both fields are reset first, so an empty date box leaves its field "" while a non-empty
        ' but invalid date stops the search.
        dDataI = ""
        dDataF = ""
        ' verifica se as datas sao validas
        If CR77Lib.oLib.CR_fIsDate(txeDataInicial.FormattedText) Then
            dDataI = txeDataInicial.FormattedText
        ElseIf CRLib80.CRBiblioteca.GetTextBoxValue(txeDataInicial) <> "" Then
            CR77Lib.oErr.CR_Msg(22, 64, "Crítica")
            txeDataInicial.SetFocus()
            Exit Sub
        End If
        If CR77Lib.oLib.CR_fIsDate(txeDataFinal.FormattedText) Then
            dDataF = txeDataFinal.FormattedText
        ElseIf CRLib80.CRBiblioteca.GetTextBoxValue(txeDataFinal) <> "" Then
            CR77Lib.oErr.CR_Msg(22, 64, "Crítica")
            txeDataFinal.SetFocus()
            Exit Sub
        End If

        ' A period needs both ends; giving only one is rejected with the same message as an
        ' invalid date.
        If dDataI = "" And dDataF <> "" Then
            CR77Lib.oErr.CR_Msg(22, 64, "Crítica")
            txeDataInicial.SetFocus()
            Exit Sub
        End If

        If dDataI <> "" And dDataF = "" Then
            CR77Lib.oErr.CR_Msg(22, 64, "Crítica")
            txeDataFinal.SetFocus()
            Exit Sub
        End If

        ' A negative day difference means the final date is before the initial one.
        If CRLib80.CRBiblioteca.GetTextBoxValue(txeDataInicial) <> "" Then
            If VBLibrary.VB6VariantMethods.DateDiff6("d", txeDataInicial.FormattedText, txeDataFinal.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 0 Then
                CR77Lib.oErr.CR_Msg(238, 64, "Crítica")
                txeDataInicial.SetFocus()
                Exit Sub
            End If

        End If

        ' The query itself is written to the audit trail before the rows are read.
        CR77Lib.oAudit.CR_aNroModulo = CR77LibLogin.HSIS.NroModulo
        CR77Lib.oAudit.CR_Registra("Consulta à trilha de auditoria")
        sMostraLog()

L0:
        Exit Sub
L1:
        ' Errors anywhere above land here; Resume L0 leaves through the normal exit.
        Dim rRetorno As Short = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Busca", 0)
        Resume L0
    End Sub

    Private Sub CREMP1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String, ByVal Tipo As Short) Handles CREMP1.Erro
        Dim rRetorno As Short = CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, OndeOcorreu, Tipo)

    End Sub

    ''' <summary>
    ''' Runs when the company selector answers; pModo False leaves the session company unchanged.
    ''' </summary>
    Private Sub CREMP1_Resposta(ByVal pModo As Boolean) Handles CREMP1.Resposta

        ' retorno: caso pModo<>0, uma empresa foi selecionada e retorna seu codigo e nome
        If pModo Then
            CR77LibLogin.HSIS.CodEmpresa = CREMP1.CR_CodEmpresa
            CR77LibLogin.HSIS.NomeEmpresa = CREMP1.CR_RazaoSocial

            ' monta o nome da empresa para ser impresso nos relatorios,
            ' usando a funcao que insere aspas na frente e no final
            CR77LibLogin.HSIS.NomeEmpresa = CR77Lib.oLib.CR_fQuoteEmpNome(CR77LibLogin.HSIS.NomeEmpresa)

            ' Later audit entries from this session are recorded under the chosen company.
            CR77Lib.oAudit.CR_aCodEmpresa = CR77LibLogin.HSIS.CodEmpresa
        End If
    End Sub

    ''' <summary>
    ''' Toolbar dispatcher; keys other than SAI and IMPRIME do nothing beyond resetting the pointer.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button)

        Dim sFormula As String = ""
        Dim iModulo As Short

        On Error GoTo L1

        Select Case Button.Key

            Case "SAI"

                ' Exits directly, skipping L0, since the form is being unloaded.
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "IMPRIME"

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                ' The criteria of the last search (user and period), the module and company on
                ' screen, and the text and options that only the report takes.
                If CREMP1.CR_CodEmpresa <> "" And chkImprimeEmpresas.Value <> VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                    ' Checking chkImprimeEmpresas drops only the company clause, so the report
                    ' covers all companies while the grid stays filtered by the selected one.
                    sFormula = sFormula & " and {SIS_AUDITORIA.CodEmpresa} = '" & Replace(CREMP1.CR_CodEmpresa, "'", "''") & "'"
                End If
                ' Every clause starts with " and " so the leading one can be cut off once at the
                ' end.
                If sUsr <> "" Then
                    sFormula = sFormula & " and {SIS_AUDITORIA.CodUsuario} = '" & Replace(sUsr, "'", "''") & "'"
                End If
                iModulo = cbModulo.ItemData(cbModulo.ListIndex)
                If iModulo <> 0 Then
                    sFormula = sFormula & " and {SIS_AUDITORIA.NroModulo} = " & iModulo
                End If
                ' The end is exclusive at midnight after dDataF, e.g. a period ending on the 5th
                ' takes times before 00:00:00 of the 6th, so the whole final day is included.
                If dDataI <> "" Then
                    sFormula = sFormula & " and {SIS_AUDITORIA.DataHora} >= DateTime(" & Format(CDate(dDataI), "yyyy,M,d") & ",0,0,0)"
                    sFormula = sFormula & " and {SIS_AUDITORIA.DataHora} < DateTime(" & Format(DateAdd("d", 1, CDate(dDataF)), "yyyy,M,d") & ",0,0,0)"
                End If
                If Trim(txSelTexto.Text) <> "" Then
                    ' The asterisks make the report's like test match the text anywhere in the
                    ' operation.
                    sFormula = sFormula & " and {SIS_AUDITORIA.Operacao} like '*" & Replace(Trim(txSelTexto.Text), "'", "''") & "*'"
                End If

                Report1.Connect = CR77LibLogin.HSIS.BDCnxStrRelat
                ' Mid from position 6 removes the five characters of the first " and "; with no
                ' clauses it yields an empty formula and no selection.
                Report1.SelectionFormula = Mid(sFormula, 6)
                ' Single quotes in the company name are doubled so they stay inside the formula
                ' string.
                Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 1)
                Report1.SetFormula("OperUsuario= '" & IIf(chkOperUsuario.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked, "S", "N") & "'", 2)
                Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rgaudi", False, 0)
                ' A False result means the report failed, and its own code and message are shown.
                If Not Report1.Action(1) Then
                    CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
                End If
                CR77Lib.oAudit.CR_aNroModulo = CR77LibLogin.HSIS.NroModulo
                CR77Lib.oAudit.CR_Registra("Auditoria/Impressão")

        End Select

' Both the normal and the error path restore the pointer here.
L0:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L1:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume L0
    End Sub

    ''' <summary>
    ''' Fills grLog with the trail rows of the search criteria, oldest first: the company when one is
    ''' chosen, the user, the module and the period (the day of dDataF included). The text is for
    ''' the report only.
    ''' </summary>
    Private Sub sMostraLog()

        Dim sSQL As String
        Dim oCmd As ADODB.Command
        Dim oRst As ADODB.Recordset
        Dim iRow As Integer
        Dim iModulo As Short

        On Error GoTo L1

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        oCmd = New ADODB.Command
        oCmd.ActiveConnection = CR77LibLogin.HSIS.BDConexao
        ' The always-true condition lets each optional filter be appended with AND.
        sSQL = "SELECT CodUsuario, DataHora, NroModulo, NomeEstacao, Operacao FROM SIS_AUDITORIA WHERE 1 = 1"
        If CREMP1.CR_CodEmpresa <> "" Then
            sSQL = sSQL & " AND CodEmpresa = ?"
            ' Parameters are positional, so each Append must follow the order of its ? in the SQL;
            ' the size is the value length plus one.
            oCmd.Parameters.Append(oCmd.CreateParameter("CodEmpresa", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Len(CREMP1.CR_CodEmpresa) + 1, CREMP1.CR_CodEmpresa))
        End If
        If sUsr <> "" Then
            sSQL = sSQL & " AND CodUsuario = ?"
            oCmd.Parameters.Append(oCmd.CreateParameter("CodUsuario", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Len(sUsr) + 1, sUsr))
        End If
        iModulo = cbModulo.ItemData(cbModulo.ListIndex)
        If iModulo <> 0 Then
            sSQL = sSQL & " AND NroModulo = ?"
            oCmd.Parameters.Append(oCmd.CreateParameter("NroModulo", ADODB.DataTypeEnum.adSmallInt, ADODB.ParameterDirectionEnum.adParamInput, 0, iModulo))
        End If
        If dDataI <> "" Then
            ' The same exclusive next-midnight bound used by the report keeps grid and printout
            ' consistent.
            sSQL = sSQL & " AND DataHora >= ? AND DataHora < ?"
            oCmd.Parameters.Append(oCmd.CreateParameter("DataI", ADODB.DataTypeEnum.adDBTimeStamp, ADODB.ParameterDirectionEnum.adParamInput, 0, CDate(dDataI)))
            oCmd.Parameters.Append(oCmd.CreateParameter("DataF", ADODB.DataTypeEnum.adDBTimeStamp, ADODB.ParameterDirectionEnum.adParamInput, 0, DateAdd("d", 1, CDate(dDataF))))
        End If
        ' Ascending DataHora puts the oldest entries at the top of the grid.
        oCmd.CommandText = sSQL & " ORDER BY DataHora"
        oRst = oCmd.Execute()

        With grLog
            ' Clearing and refilling blank rows first means a search with no matches shows an
            ' empty grid.
            .Rows = 1
            .Rows = .Height / 230
            iRow = 1
            Do While Not oRst.EOF
                ' The grid grows one row at a time once the initial blank rows are used up.
                If iRow > .Rows - 1 Then .Rows = iRow + 1
                .Row = iRow
                .Col = 0
                .Text = "" & oRst.Fields("CodUsuario").Value
                .Col = 1
                .Text = Format(oRst.Fields("DataHora").Value, "dd/MM/yyyy HH:mm:ss")
                .Col = 2
                ' Only numbers 1 to 32 are looked up in CR_vModulo; any other value, including a
                ' null read as 0, is shown as a number.
                iModulo = CR77Lib.IsDBNullToDouble(oRst.Fields("NroModulo").Value)
                .Text = If(iModulo >= 1 And iModulo <= 32, CR77Lib.CR_vModulo(iModulo).Nome, CStr(iModulo))
                .Col = 3
                .Text = "" & oRst.Fields("NomeEstacao").Value
                .Col = 4
                .Text = "" & oRst.Fields("Operacao").Value
                iRow = iRow + 1
                oRst.MoveNext()
            Loop
        End With
        ' sLimpaTela disables it when the user or a date changes.
        chkImprimeEmpresas.Enabled = True

' Reached after success or an error, so the pointer never stays as an hourglass.
L0:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L1:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Busca", 0)
        Resume L0
    End Sub

    ''' <summary>
    ''' Connects the company selector, fills the combos and builds the grid header before the user
    ''' can search.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        Me.Top = 10
        Me.Left = 50
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        Call CR_s77SetRPreviewDim(Report1, Me.Caption)

        CRTBAR1.CR_SetBarra("0000001")

        chkImprimeEmpresas.Enabled = True

        fLoading = True

        With CREMP1
            .CR_DBConexao = CR77LibLogin.HSIS.BDConexao
            .CR_DBClasse = CR77LibLogin.HSIS.BDClasse
            .CR_UserID = CR77LibLogin.HSIS.UsrNome
            .CR_UserNivel = CR77LibLogin.HSIS.UsrNivel
            .CR_Carrega(CREmp80.crEnumModoCargaDeEmpresa.crModoCargaPadrao)
        End With

        cbUsuario.AddItem("TODOS")
        cbUsuario.AddItem("SYSADMIN")
        With oUsr
            .Busca(True)
            ' A Retorno other than 0 ends the list, including when the first Busca finds no users.
            Do While .Retorno = 0
                cbUsuario.AddItem(.Codigo)
                .BuscaProximoUsuario()
            Loop
            cbUsuario.ListIndex = 0
        End With


        cbModulo.AddItem("TODOS")
        ' ItemData carries the module number stored in NroModulo, which the search and the report
        ' read back through ListIndex.
        cbModulo.ItemData(cbModulo.NewIndex) = 0
        cbModulo.AddItem("Cadastros Gerais")
        cbModulo.ItemData(cbModulo.NewIndex) = 1
        cbModulo.AddItem("Befícios Flexíveis")
        cbModulo.ItemData(cbModulo.NewIndex) = 2
        cbModulo.AddItem("Cargos, Salários e Benef. Básicos")
        cbModulo.ItemData(cbModulo.NewIndex) = 3
        cbModulo.AddItem("Registro de Pessoal")
        cbModulo.ItemData(cbModulo.NewIndex) = 4
        cbModulo.AddItem("Recrutamento e Seleção")
        cbModulo.ItemData(cbModulo.NewIndex) = 5
        cbModulo.AddItem("Remuneração")
        cbModulo.ItemData(cbModulo.NewIndex) = 6
        cbModulo.AddItem("Saúde Ocupacional")
        cbModulo.ItemData(cbModulo.NewIndex) = 7
        cbModulo.AddItem("Treinamento")
        cbModulo.ItemData(cbModulo.NewIndex) = 8
        cbModulo.AddItem("Gerenciador do Sistema")
        cbModulo.ItemData(cbModulo.NewIndex) = 9
        cbModulo.AddItem("Currículos")
        cbModulo.ItemData(cbModulo.NewIndex) = 10
        cbModulo.AddItem("Gerenciador de Regras")
        cbModulo.ItemData(cbModulo.NewIndex) = 11
        cbModulo.AddItem("Contabilização e Rateio")
        cbModulo.ItemData(cbModulo.NewIndex) = 12
        cbModulo.AddItem("Rotinas Anuais")
        cbModulo.ItemData(cbModulo.NewIndex) = 13
        cbModulo.AddItem("Navegador")
        cbModulo.ItemData(cbModulo.NewIndex) = 14
        cbModulo.AddItem("Administração Avançada de RH")
        cbModulo.ItemData(cbModulo.NewIndex) = 15
        cbModulo.AddItem("Gerador de Relatórios")
        cbModulo.ItemData(cbModulo.NewIndex) = 16
        cbModulo.AddItem("Processos Judiciais")
        cbModulo.ItemData(cbModulo.NewIndex) = 17
        cbModulo.AddItem("Avaliação de Desempenho")
        cbModulo.ItemData(cbModulo.NewIndex) = 18
        cbModulo.AddItem("Previdência Social")
        cbModulo.ItemData(cbModulo.NewIndex) = 19
        cbModulo.AddItem("Controle Eletrônico do Ponto")
        cbModulo.ItemData(cbModulo.NewIndex) = 20
        cbModulo.AddItem("Dicionário de Dados")
        cbModulo.ItemData(cbModulo.NewIndex) = 21

        cbModulo.ListIndex = 0

        With grLog
            .Cols = 5
            ' Row 0 is the fixed header row that the following lines fill.
            .Rows = .Height / 230
            ' o .Row comeca com zero.
            ' objetivo: para podermos executar grLog.row = grLog.row + 1
            ' sempre que for adicionar uma linha a mais sem o risco
            ' de .row ser maior que .rows
            .Row = 0
            ' alinhamento dos campos em relação à coluna
            .Col = 0
            .ColWidth(0) = 1215
            .FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Text = "Usuário"
            .Col = 1
            .ColWidth(1) = 1650
            .FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Text = "Data e Hora"
            .Col = 2
            .ColWidth(2) = 2000
            .FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Text = "Módulo"
            .Col = 3
            .ColWidth(3) = 2000
            .FixedAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Text = "Estação"
            .Col = 4
            .ColWidth(4) = 12000
            .FixedAlignment(4) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Text = "Operação"
        End With

        ' Shows whether trail recording is on for this session.
        lblTrilha.Caption = If(CR77LibLogin.HSIS.GeraTrilha, "Trilha ligada", "Trilha desligada")

        fLoading = False

    End Sub
	
	Private Sub Form_Resize() Handles MyBase.Resize
        On Error Resume Next
    End Sub
	
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        On Error Resume Next
        ' Releases the user lister filled in Form_Load; On Error Resume Next keeps the release
        ' from blocking the unload.
        oUsr = Nothing

    End Sub
	
	''' <summary>
	''' Changing either date invalidates the grid just as changing the user does.
	''' </summary>
	Private Sub txeDataFinal_Change() Handles txeDataFinal.Change
		
		sLimpaTela()
		
	End Sub
	
	
	Private Sub txeDataInicial_Change() Handles txeDataInicial.Change
		
		sLimpaTela()
		
	End Sub

End Class
