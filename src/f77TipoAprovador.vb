' Keeps approver lists of up to three user codes per company, branch and lotação, shown in a tree
' built by walking oTipoAprov. Choosing a company sets sCodEmp, rebuilds the tree and refills the
' branch combo. Clicking a lotação node decodes its tag into sCodLotacao and iNroFilial, and
' sMostraTela then loads that record. The toolbar handler drives include, save, delete and cancel,
' with lfModoEdicao holding 0 while viewing, 1 for a new entry and 2 once a shown record is
' changed. Picklist PL1 fills the lotação and approver fields through PL1_Change, and lfLoading
' mutes the approver Change handlers while the code itself writes to the boxes.
Partial Friend Class f77TipoAprovador
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Single data object shared by the tree load, sMostraTela, save and delete; each of them sets
    ''' CodEmpresa and the other key properties it needs right before its call.
    ''' </summary>
    Private oTipoAprov As New o77TipoAprovador
    Private oEmpresa As New CREmpMgr80.CRGerenciadorEmpresas

    ''' <summary>
    ''' True while code fills controls: the approver Change handlers exit at once, and
    ''' sCarregaTipoAprovador skips SetFocus.
    ''' </summary>
    Private lfLoading As Boolean
    ''' <summary>
    ''' 0 view, 1 new entry (INCLUI), 2 edit of a shown record (set by the approver Change
    ''' handlers). SALVA passes it to Salva and demands a lotação only when it is 1.
    ''' </summary>
    Private lfModoEdicao As Short
    ''' <summary>
    ''' Key of the record on screen, with iNroFilial. Set by a node click, picklist 0 or the branch
    ''' combo, and read by save, delete and sMostraTela.
    ''' </summary>
    Private sCodLotacao As String = ""
    Private iNroFilial As Short
    Private iNivelHrq As Short
    Private sTipoPessoa As String = ""
    Private sCodAgrupMatr As String = ""
    Private lCodPessoa As Integer
    ''' <summary>
    ''' Parsed from cbEmpresa's text by cbEmpresa_Click; every query and data call of the form is
    ''' filtered by it.
    ''' </summary>
    Private sCodEmp As String = ""
    Private sNomEmp As String = ""
    Private mvarCn As ADODB.Connection
    Private mvarDset As ADODB.Recordset

    ''' <summary>
    ''' Rebuilds the tree from scratch: a root "Aprovadores", one node per branch under it and one
    ''' per lotação under its branch. TotalSet is True here, where every row of the company is
    ''' walked, and False in sMostraTela.
    ''' </summary>
    Private Sub sCarregaTipoAprovador()

        Dim iRet As Short
        Dim oNode1 As VBLibrary.VB6Node
        Dim sLotacao As String = ""
        Dim sSuperLotacao As String = ""

        On Error GoTo Trata_Erro

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        With TWUnidade
            .Nodes.Clear()
            .Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 2
            .LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual
            .ImageList = MDIGen.ImageList1

            oNode1 = .Nodes.Add(Nothing, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwNext, "Root", "Aprovadores", 0, 0)
            oNode1.Image = 14
            oNode1.Expanded = True

        End With

        With oTipoAprov

            .CodEmpresa = sCodEmp
            .TotalSet = True

            .MontaSet()

            Dim nFilialAnterior As Short = 0

            Do While .Retorno = 0

                ' Branch nodes are keyed "F" & number, and a new one is added only when the number
                ' differs from the previous row. This assumes rows arrive grouped by branch. A
                ' branch numbered 0 matches the initial nFilialAnterior and gets no node of its own.
                If .NroFilial <> nFilialAnterior Then

                    oNode1 = TWUnidade.Nodes.Add("Root", VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, "F" & .NroFilial, .NroFilial & " - " & CR_fGetNomeFilial(.NroFilial, sCodEmp), 0, 0)
                    oNode1.Tag = "F" & .NroFilial
                    oNode1.Image = 17
                    oNode1.Expanded = True

                    nFilialAnterior = .NroFilial

                End If

                ' A lotação key "F<branch>@<code>" keeps one code distinct across branches. Rows
                ' with an empty code add no node, and a row repeating the previous key is skipped.
                ' Branch 3, lotação "0101" gives key "F3@0101" and tag "@0101#3", which
                ' TWUnidade_NodeClick parses back.
                If .CodLotacao <> "" And sLotacao <> "F" & .NroFilial & "@" & .CodLotacao Then
                    sSuperLotacao = "F" & .NroFilial
                    sLotacao = sSuperLotacao & "@" & .CodLotacao
                    oNode1 = TWUnidade.Nodes.Add(sSuperLotacao, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, sLotacao, .CodLotacao & " - " & Trim(.LDenominacao), 0, 0)
                    oNode1.Tag = "@" & .CodLotacao & "#" & CStr(.NroFilial)
                    oNode1.Image = 7
                    oNode1.Expanded = True
                End If

                .LeProximo()

            Loop
        End With

        ' Item 1 is the root; it is selected only when at least one branch or lotação node was
        ' added.
        If TWUnidade.Nodes.Count > 1 Then
            TWUnidade.SelectedItem = TWUnidade.Nodes.Item(1)
        End If

        If Not lfLoading Then TWUnidade.SetFocus()

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

Trata_Erro:
        ' A return of 5 resumes at the statement after the failing one, so the load goes on; any
        ' other result restores the pointer and leaves.
        iRet = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), _
                                            0, _
                                            "Exibição da Tela")
        If iRet = 5 Then Resume Next
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Items look like "0003 - Matriz" (built by sCarregaFiliais); Val reads the leading digits,
    ''' giving 3. "TODAS" maps to branch 0.
    ''' </summary>
    Private Sub cbFilial_Click() Handles cbFilial.Click
        If cbFilial.Text = "TODAS" Then
            iNroFilial = 0
        Else
            iNroFilial = Val(cbFilial.Text)
        End If
    End Sub

    ''' <summary>
    ''' True enables Salva and Cancela and makes Histórico read-only; False reverses this and also
    ''' clears the screen, so every caller leaving edit mode loses the values shown.
    ''' </summary>
    Private Sub sSetBotoesEdit(ByVal pModo As Boolean)

        If pModo Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, _
                                CRToolBar80.crEnumTBBotaoStatus.crTBEnabled)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, _
                                CRToolBar80.crEnumTBBotaoStatus.crTBEnabled)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBHistorico, _
                                CRToolBar80.crEnumTBBotaoStatus.crTBReadOnly)
        Else
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, _
                                CRToolBar80.crEnumTBBotaoStatus.crTBReadOnly)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, _
                                CRToolBar80.crEnumTBBotaoStatus.crTBReadOnly)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBHistorico, _
                                CRToolBar80.crEnumTBBotaoStatus.crTBEnabled)
            '-- Limpa variáveis
            sLimpaTela()
        End If

    End Sub

    ''' <summary>
    ''' Raising lfLoading keeps the emptied approver boxes from firing Change handlers that would
    ''' put the form back into edit mode. The previous value is restored, so a call made during
    ''' loading leaves it True.
    ''' </summary>
    Private Sub sLimpaTela()

        Dim fLoadingAnt As Boolean = lfLoading
        lfLoading = True

        txCodLotacao.Text = ""
        lblNomeLotacao.Caption = ""
        lblNomeUsuario1.Caption = ""
        lblNomeUsuario2.Caption = ""
        lblNomeUsuario3.Caption = ""
        txCodAprovador1.Text = ""
        txCodAprovador2.Text = ""
        txCodAprovador3.Text = ""
        txfilial.Text = ""
        cbFilial.Enabled = False
        ' cmdPLst(i) is cmdPLst_00i: 0 picks the lotação, 1 to 3 the approvers.
        cmdPLst(0).Enabled = False
        cmdPLst(1).Enabled = False
        cmdPLst(2).Enabled = False
        cmdPLst(3).Enabled = False
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExclui, _
    CRToolBar80.crEnumTBBotaoStatus.crTBReadOnly)

        lfLoading = fLoadingAnt

    End Sub

    ''' <summary>
    ''' Sets up PL1 for the field given by Index and opens it; the chosen row comes back through
    ''' PL1_Change with the same index. The three approver cases differ only in title, all listing
    ''' SIS_USUARIO.
    ''' </summary>
    Private Sub cmdPlst_Click(ByRef Index As Short)

        Dim sFiltro As String = ""

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
        PL1.Indice = Index

        Select Case Index
            Case 0   ' Lotação
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLSql
                PL1.Titulo = "Lotação"
                PL1.Campo1 = "lotCodLotacao"
                PL1.Campo2 = "lotDenominacao"

                ' Lists lotações whose company matches the lotação company (dcrCodEmpLotac)
                ' recorded in EMPRESA_DESCRITOR for sCodEmp; single quotes in the code are doubled
                ' so the literal stays intact.
                sFiltro = "LOTACAO,EMPRESA_DESCRITOR "
                sFiltro = sFiltro & " WHERE lotCodEmpresa=dcrCodEmpLotac"
                sFiltro = sFiltro & " AND dcrCodEmpresa='" & Replace(sCodEmp, "'", "''") & "'"
                PL1.Sql = sFiltro

                PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
                PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"
            Case 1   ' Aprovador 1
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLSql
                PL1.Titulo = "Aprovador 1"
                PL1.Sql = "SIS_USUARIO"
                PL1.SqlOrdCod = "ORDER BY Codigo ASC"
                PL1.SqlOrdAlfa = "ORDER BY Nome ASC"
            Case 2   ' Aprovador 2
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLSql
                PL1.Titulo = "Aprovador 2"
                PL1.Sql = "SIS_USUARIO"
                PL1.SqlOrdCod = "ORDER BY Codigo ASC"
                PL1.SqlOrdAlfa = "ORDER BY Nome ASC"
            Case 3   ' Aprovador 3
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLSql
                PL1.Titulo = "Aprovador 3"
                PL1.Sql = "SIS_USUARIO"
                PL1.SqlOrdCod = "ORDER BY Codigo ASC"
                PL1.SqlOrdAlfa = "ORDER BY Nome ASC"

        End Select

        PL1.Ativa()

    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo Trata_Erro

        Select Case button.Key

            Case "SAI"

                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            ' Opens the branch combo and the pickers for lotação and approver 1; the pickers for
            ' approvers 2 and 3 are enabled later by the Change handlers once the box before them
            ' has text.
            Case "INCLUI"

                If Not CR77Lib.CR_f76ChecaUsrPriv(G_GEN.P_Priv.UsuariosSist, _
                                                  CRSegMgr80.crEnumPrivilegios.crPrivInclusao, _
                                                  1) Then Exit Sub

                cbFilial.Visible = True
                cbFilial.Enabled = True
                cmdPLst(0).Enabled = True
                cmdPLst(1).Enabled = True
                txfilial.Visible = False
                txCodLotacao.Text = ""
                lblNomeLotacao.Caption = ""
                txCodAprovador1.Text = ""
                txCodAprovador2.Text = ""
                txCodAprovador3.Text = ""
                lblNomeUsuario1.Caption = ""
                lblNomeUsuario2.Caption = ""
                lblNomeUsuario3.Caption = ""
                cbFilial.SetFocus()

                lfModoEdicao = 1
                sSetBotoesEdit(True)

            Case "EDITA"


            Case "SALVA"

                ' The inclusion privilege is checked here for edits as well as for new entries.
                If Not CR77Lib.CR_f76ChecaUsrPriv(G_GEN.P_Priv.UsuariosSist, _
                                                  CRSegMgr80.crEnumPrivilegios.crPrivInclusao, _
                                                  1) Then Exit Sub

                ' A lotação is required only for a new entry and approver 1 always; approver 3
                ' without approver 2 is refused, so the list fills from the top.
                If lfModoEdicao = 1 AndAlso Trim(txCodLotacao.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                    txCodLotacao.SetFocus()
                    Exit Sub
                End If

                If Trim(txCodAprovador1.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                    txCodAprovador1.SetFocus()
                    Exit Sub
                ElseIf Trim(txCodAprovador1.Text) = "" And Trim(txCodAprovador2.Text) <> "" Then
                    CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                    txCodAprovador1.SetFocus()
                    Exit Sub
                ElseIf Trim(txCodAprovador2.Text) = "" And Trim(txCodAprovador3.Text) <> "" Then
                    CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                    txCodAprovador2.SetFocus()
                    Exit Sub
                End If

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                With oTipoAprov

                    ' Approver codes come from the text boxes, but branch and lotação from
                    ' iNroFilial and sCodLotacao, set earlier by the combo, picklist or node
                    ' click.
                    .CodUsuario1 = txCodAprovador1.Text
                    .CodUsuario2 = txCodAprovador2.Text
                    .CodUsuario3 = txCodAprovador3.Text
                    .CodEmpresa = sCodEmp
                    .NroFilial = iNroFilial
                    .CodLotacao = sCodLotacao

                    .BuscaChave()
                    .Salva(lfModoEdicao)

                    ' A Retorno above 2 is shown as a message with that code. Only 0 writes the
                    ' audit entry and reloads tree and record; 1 or 2 do neither.
                    If .Retorno > 2 Then
                        CR77Lib.oErr.CR_Msg(.Retorno, 16, "Inclusão")
                    Else
                        If .Retorno = 0 Then
                            CR77Lib.oAudit.CR_Registra("Lista de Aprovadores: " & iNroFilial & " Lotação: " & sCodLotacao)
                            sCarregaTipoAprovador()
                            sMostraTela()
                        End If


                    End If
                End With

                ' Whatever Retorno was, the form leaves edit mode and is cleared, and the branch
                ' text box replaces the combo again.
                sSetBotoesEdit(False)
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                lfModoEdicao = 0

                cbFilial.Visible = False
                txfilial.Visible = True
                sLimpaTela()

            Case "EXCLUI"

                ' The Exclui button is made read-only before the confirmation, so answering no
                ' leaves it disabled until sMostraTela shows a record again. The delete key is the
                ' branch and lotação last loaded.
                If Not CR77Lib.CR_f76ChecaUsrPriv(G_GEN.P_Priv.UsuariosSist, _
                                                  CRSegMgr80.crEnumPrivilegios.crPrivExclusao, _
                                                  0) _
                                                    Then Exit Sub
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExclui, CRToolBar80.crEnumTBBotaoStatus.crTBReadOnly)

                If CR77Lib.oErr.CR_Msg(12, 292, "Confirmação") <> MsgBoxResult.Yes Then Exit Sub

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                With oTipoAprov

                    .CodEmpresa = sCodEmp
                    .NroFilial = iNroFilial
                    .CodLotacao = sCodLotacao

                    .Exclui()

                    If .Retorno = 0 Then


                        CR77Lib.oAudit.CR_Registra("Aprovadores: " & Val(cbFilial.Text) & " Lotação: " & sCodLotacao)
                        sCarregaTipoAprovador()
                        sLimpaTela()
                    End If
                End With

                cbFilial.Visible = False

            ' sSetBotoesEdit(False) clears the screen. Unless the entry was new, sMostraTela
            ' reloads the stored record for the current key, dropping the typed changes.
            Case "CANCELA"

                sSetBotoesEdit(False)

                If lfModoEdicao <> 1 Then
                    sMostraTela()
                Else
                    sLimpaTela()
                End If

                lfModoEdicao = 0
                txfilial.Visible = True

        End Select

Final:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

' Any error in a case is shown and control goes to Final, which restores the pointer.
Trata_Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, _
                                       16, _
                                  "Operação", 0)
        Resume Final
    End Sub
    ''' <summary>
    ''' Points oTipoAprov at the login connection and fills cbEmpresa with "code - razão social"
    ''' items. lfLoading stays True across the company fill and the tree load, so handlers run
    ''' meanwhile leave the mode alone and the tree doesn't take focus.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        CR77Lib.setaHelpContextID(Me)   '-- Inclusão de Help Online
        Me.Icon = CR77LibView.FMDI.Icon
        Me.Top = 45 '-- Ajuste do Top
        Me.Left = 45
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1022200")

        With oTipoAprov

            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse

        End With

        lblNomeLotacao.Caption = ""
        lblNomeUsuario1.Caption = ""
        lblNomeUsuario2.Caption = ""
        lblNomeUsuario3.Caption = ""

        lfLoading = True
        lfModoEdicao = 0


        With oEmpresa

            .CR_BDConexao = CR77LibLogin.HSIS.BDConexao
            .CR_BDClasse = CR77LibLogin.HSIS.BDClasse
            .CR_BuscaEmpresas()

            While .CR_Retorno = 0

                cbEmpresa.AddItem(.CR_CodEmpresa & " - " & .CR_RazaoSocial)
                .CR_LeProximo()

            End While

        End With

        If cbEmpresa.ListCount <> 0 Then cbEmpresa.ListIndex = 0
        If cbFilial.ListCount <> 0 Then cbFilial.ListIndex = 0

        ' lotação, chama a rotina que carrega a treeview
        sCarregaTipoAprovador()
        lfLoading = False

    End Sub
    ''' <summary>
    ''' Reads the record for sCodEmp, iNroFilial and sCodLotacao. For each row returned it fills the
    ''' fields, looks up user names, locks the branch combo and pickers and enables Exclui; if
    ''' several rows come back, the last one stays on screen. No row clears the screen. On Error
    ''' Resume Next lets a failed lookup leave its field as it was.
    ''' </summary>
    Private Sub sMostraTela()

        Dim iCont As Short

        On Error Resume Next

        With oTipoAprov
            .CodEmpresa = sCodEmp
            .NroFilial = iNroFilial
            .CodLotacao = sCodLotacao
            .TotalSet = False
            .MontaSet()

            If .Retorno = 0 Then
                While .Retorno = 0


                    lfLoading = True
                    ' Matches by leading number: "0003 - Matriz" gives 3, equal to iNroFilial 3.
                    For iCont = 0 To (cbFilial.ListCount - 1)
                        If Val(cbFilial.List(iCont)) = iNroFilial Then
                            cbFilial.ListIndex = iCont
                            Exit For
                        End If
                    Next iCont

                    txCodLotacao.Text = sCodLotacao
                    lblNomeLotacao.Caption = .LDenominacao
                    txCodAprovador1.Text = .CodUsuario1
                    txCodAprovador2.Text = .CodUsuario2
                    txCodAprovador3.Text = .CodUsuario3
                    lblNomeUsuario1.Caption = CR77Lib.oModObj.CR_fGetNomeUsuario(.CodUsuario1)
                    lblNomeUsuario2.Caption = CR77Lib.oModObj.CR_fGetNomeUsuario(.CodUsuario2)
                    lblNomeUsuario3.Caption = CR77Lib.oModObj.CR_fGetNomeUsuario(.CodUsuario3)
                    ' Shows the branch padded to four digits: branch 3 becomes "0003 - " plus its
                    ' name.
                    txfilial.Text = CR77Lib.oLib.CR_fAjustaDireita(CStr(iNroFilial), 4, "0") & " - " & CR_fGetNomeFilial(iNroFilial, sCodEmp)
                    cbFilial.Enabled = False
                    cmdPLst(0).Enabled = False
                    cmdPLst(1).Enabled = False
                    cmdPLst(2).Enabled = False
                    cmdPLst(3).Enabled = False
                    CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExclui, _
                           CRToolBar80.crEnumTBBotaoStatus.crTBEnabled)
                    lfLoading = False
                    .LeProximo()

                End While
            Else
                sLimpaTela()
            End If
        End With
        Exit Sub

    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        On Error Resume Next

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Keeps the name label blank while its code box is empty.
    ''' </summary>
    Private Sub lblNomeUsuario2_Change() Handles lblNomeUsuario2.Change

        If txCodAprovador2.Text = "" Then lblNomeUsuario2.Caption = ""

    End Sub

    Private Sub lblNomeUsuario3_Change() Handles lblNomeUsuario3.Change

        If txCodAprovador3.Text = "" Then lblNomeUsuario3.Caption = ""

    End Sub

    ''' <summary>
    ''' Status False means nothing was picked. Retorno1 is the code, Retorno2 the description. Each
    ''' text box is written before its label because the box's Change handler blanks that label.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) _
        Handles PL1.Change

        If Not Status Then
            ' Se não houve mudança de PL, apenas retorna.
            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If

        Select Case Indice

            Case 0     ' Lotação----------------------------------------------

                txCodLotacao.Text = PL1.Retorno1
                lblNomeLotacao.Caption = PL1.Retorno2
                ' Only the lotação pick updates the key used by save and delete; approver picks
                ' live in the text boxes alone.
                sCodLotacao = PL1.Retorno1

            Case 1     ' Aprovador1---------------------------------------------

                txCodAprovador1.Text = PL1.Retorno1
                lblNomeUsuario1.Caption = PL1.Retorno2


            Case 2     ' Aprovador2---------------------------------------------

                txCodAprovador2.Text = PL1.Retorno1
                lblNomeUsuario2.Caption = PL1.Retorno2

            Case 3     ' Aprovador3---------------------------------------------

                txCodAprovador3.Text = PL1.Retorno1
                lblNomeUsuario3.Caption = PL1.Retorno2

        End Select

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Reports picklist errors and restores the pointer set by cmdPlst_Click.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, _
                                            ByVal CodErro As Integer, _
                                            ByVal Descricao As String, _
                                            ByVal OndeOcorreu As String) _
                                            Handles PL1.TrapError

        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, _
                                   16, "Picklist")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Always clears the screen and leaves edit mode first; root and branch tags don't start with
    ''' "@", so for them the screen stays cleared.
    ''' </summary>
    Private Sub TWUnidade_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TWUnidade.NodeClick

        On Error Resume Next

        sLimpaTela()
        sSetBotoesEdit(False)
        lfModoEdicao = 0


        If Microsoft.VisualBasic.Left(Node.Tag, 1) <> "@" Then

            sLimpaTela()

            sSetBotoesEdit(False)

        ElseIf Microsoft.VisualBasic.Left(Node.Tag, 1) = "@" Then

            Dim iPosCerquilha As Short
            iPosCerquilha = InStr(2, Node.Tag, "#")
            ' The tag has the form "@<lotação>#<filial>". For "@0101#3", iPosCerquilha is 6,
            ' sCodLotacao becomes "0101" and iNroFilial becomes 3.
            sCodLotacao = Mid(Node.Tag, 2, iPosCerquilha - 2)
            ' The text after "#" is converted implicitly to Short.
            iNroFilial = Mid(Node.Tag, iPosCerquilha + 1)
            sMostraTela()

        End If

    End Sub
    ''' <summary>
    ''' Skipped while lfLoading is set. A user edit or picklist pick turns mode 0 into 2 (1 stays),
    ''' enables Salva and Cancela and blanks the name; a non-empty code opens the picker for
    ''' approver 2.
    ''' </summary>
    Private Sub txCodAprovador1_Change() Handles txCodAprovador1.Change

        If lfLoading Then Exit Sub

        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
        End If
        sSetBotoesEdit(True)
        lblNomeUsuario1.Caption = ""
        If txCodAprovador1.Text <> "" Then
            cmdPLst(2).Enabled = True
        End If

    End Sub
    Private Sub txCodAprovador2_Change() Handles txCodAprovador2.Change

        If lfLoading Then Exit Sub

        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
        End If
        sSetBotoesEdit(True)
        lblNomeUsuario2.Caption = ""

        ' Approver 2 equal to approver 1 is cleared: "U01" in both boxes empties box 2, which
        ' fires this handler again with an empty text and enables no picker.
        If txCodAprovador2.Text = txCodAprovador1.Text Then
            txCodAprovador2.Text = ""
        End If

        If txCodAprovador2.Text <> "" Then
            cmdPLst(3).Enabled = True
        End If

    End Sub
    Private Sub txCodAprovador3_Change() Handles txCodAprovador3.Change

        If lfLoading Then Exit Sub

        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
        End If
        sSetBotoesEdit(True)
        lblNomeUsuario3.Caption = ""

        ' Approver 3 equal to either earlier approver is cleared together with its name.
        If txCodAprovador3.Text = txCodAprovador1.Text Or _
            txCodAprovador3.Text = txCodAprovador2.Text Then
            txCodAprovador3.Text = ""
            lblNomeUsuario3.Caption = ""
        End If

    End Sub
    ''' <summary>
    ''' Fills the combo passed in (the form's cbFilial) with the branches of sCodEmp whose
    ''' filHabilitado is 0 or null, in branch order. Branch 3 "Matriz" becomes "0003 - Matriz", the
    ''' form cbFilial_Click and sMostraTela read.
    ''' </summary>
    Private Sub sCarregaFiliais(ByRef cbFilial As VBLibrary.VB6ComboBox)

        Dim Sql As String = ""

        On Error GoTo Trata_Erro

        cbFilial.Clear()

        Sql = "SELECT filNroFilial, filNomeFilial FROM FILIAL"
        Sql = Sql & " WHERE filCodEmpresa = '" & Replace(sCodEmp, "'", "''") & "'"
        Sql = Sql & " AND (filHabilitado = 0 OR filHabilitado Is Null) "
        Sql = Sql & " ORDER BY filNroFilial ASC"

        Dim oRst As ADODB.Recordset

        oRst = CR77LibLogin.HSIS.BDConexao.Execute(Sql, , 0)

        Do While Not oRst.EOF

            cbFilial.AddItem(CR77Lib.oLib.CR_fAjustaDireita(CStr(oRst.Fields("filNroFilial").Value), 4, "0") & " - " & oRst.Fields("filNomeFilial").Value)

            oRst.MoveNext()

        Loop
' Runs after the loop and after an error: the recordset is closed if it was opened.
Final:
        If Not oRst Is Nothing Then oRst.Close()
        oRst = Nothing
        Sql = ""
        Exit Sub


Trata_Erro:
        Dim iRet As Short
        iRet = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), _
                                0, _
                                "Carrega Filiais")
        ' A return of 5 skips the failing statement; any other result goes to Final.
        If iRet = 5 Then Resume Next
        Resume Final

    End Sub

    ''' <summary>
    ''' Splits "code - name" around the first dash: "001 - Alfa" has the dash at 5, so the code is
    ''' "001" and the name, from position 7, "Alfa". With no dash both are emptied. The screen is
    ''' then cleared and the tree and branch list rebuilt for that company.
    ''' </summary>
    Private Sub cbEmpresa_Click() Handles cbEmpresa.Click

        Dim nPosTraco As Short
        Dim sEmpresa As String
        sEmpresa = cbEmpresa.Text

        nPosTraco = InStr(sEmpresa, "-")

        If nPosTraco = 0 Then
            sCodEmp = ""
            sNomEmp = ""
        Else
            sCodEmp = Microsoft.VisualBasic.Left(sEmpresa, nPosTraco - 2)
            sNomEmp = Mid(sEmpresa, nPosTraco + 2)
        End If

        sLimpaTela()

        sCarregaTipoAprovador()
        sCarregaFiliais(cbFilial)

    End Sub

    ''' <summary>
    ''' Returns the name of a branch of a company, or "" when no row matches or any error occurs.
    ''' Val turns the number into a numeric literal placed unquoted in the SQL, and quotes in the
    ''' company code are doubled.
    ''' </summary>
    Function CR_fGetNomeFilial(ByVal PNroFilial As Object, pCodEmpresa As String) As String

        Dim sSql As String = ""

        On Error GoTo Trata_Erro

        CR_fGetNomeFilial = ""

        sSql = "SELECT * FROM FILIAL WHERE filCodEmpresa = '" & Replace(pCodEmpresa, "'", "''") & "' "
        sSql = sSql & " AND filNroFilial = " & Val(PNroFilial)

        Dim oRst As ADODB.Recordset
        oRst = CR77LibLogin.HSIS.BDConexao.Execute(sSql, , 0)

        If oRst.EOF Then
            CR_fGetNomeFilial = ""
        Else
            CR_fGetNomeFilial = oRst.Fields("filNomeFilial").Value
        End If

Final:    If Not oRst Is Nothing Then oRst.Close()
        oRst = Nothing
        Exit Function

Trata_Erro:
        CR_fGetNomeFilial = ""
        Resume Final

    End Function

End Class
