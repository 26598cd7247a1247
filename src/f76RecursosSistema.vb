''' <summary>
''' Shows the system's resources as a two-level tree and displays one resource's default privileges.
''' sMontaOutLine1 adds one node under ROOT for each module that oRS returns and records each
''' accepted module number in strValidos, which is later used as the print filter. Clicking a module
''' node builds its resource nodes through sMontaOutLine2 the first time. Clicking a resource node
''' reads that resource by key and fills the frame with its description and privilege checkboxes.
''' Every search moves the current record of the single shared oRS, and lfLoading makes
''' OL1_NodeClick ignore clicks while the tree or the frame is being filled.
''' </summary>
Friend Class f76RecursosSistema
    Inherits VBLibrary.VB6Form


    '
    ' Variaveis de Trabalho
    '
    Private liNivelAcc As Short
    ''' <summary>
    ''' True while the tree is being built or the frame filled; OL1_NodeClick returns at once while
    ''' it is set.
    ''' </summary>
    Private lfLoading As Boolean
    Private lsCodRecurso As String = ""
    Private lsRootKey As String = ""
    Private liNroMod As Short
    Private liPrivilegios As String = ""
    Private liPrivPadrao As String = ""
    ''' <summary>
    ''' Indentation of the last resource read by key; 0 keeps the frame disabled.
    ''' </summary>
    Private liIdent As Short
    ''' <summary>
    ''' Comma-separated numbers of the modules shown in the tree, for example "1,3,12"; it is
    ''' rebuilt by sMontaOutLine1 and used by the report's selection formula.
    ''' </summary>
    Private strValidos As String = ""

    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    ''' <summary>
    ''' One search object is shared by every routine, so each search replaces the record that
    ''' earlier code was reading.
    ''' </summary>
    Private oRS As New CRSegMgr80.RecursoSistema

    '
    ' Sub-rotinas da Toolbar
    '

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo CRTBAR1_Clicado_err

        ' Buttons other than SAI and IMPRIME fall through and do nothing.
        Select Case button.Key

            Case "SAI" ' Sai

                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "IMPRIME" ' Impressao

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

                Report1.Connect = CR77LibLogin.HSIS.BDCnxStrRelat

                Report1.SelectionFormula = "{SIS_RECURSO_SISTEMA.NroModulo} IN [" & strValidos & "]"
                ' Single quotes in the company name are doubled so the formula literal stays
                ' intact, for example A'B becomes 'A''B'.
                Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 1)
                Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rgrcst", False, 0)
                ' Action(1) returns False when the report fails, and the manager's own code and
                ' message are then shown.
                If Report1.Action(1) = False Then
                    Call CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, vbCritical, "Impressão", 0)
                End If
                ' The audit entry is written whether or not the report succeeded.
                CR77Lib.oAudit.CR_aNroModulo = CR77LibLogin.HSIS.NroModulo
                CR77Lib.oAudit.CR_Registra("Recursos Sistema/Impressao")

        End Select

CRTBAR1_Clicado_Exit:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

' Any runtime error is shown, and execution resumes at the exit label so the cursor is restored.
CRTBAR1_Clicado_err:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
        Resume CRTBAR1_Clicado_Exit
        Resume
    End Sub


    '
    ' Sub-rotinas do Formulario
    '


    Private Sub Form_Load() Handles MyBase.Load

        setaHelpContextID(Me)

        Me.Top = 45
        Me.Left = 45
        Call CRTBAR1.CR_SetBarra("0002201")
        ' The form is shown before the tree is filled, and DoEvents in the loading loops lets it
        ' repaint meanwhile.
        Me.Show()
        ' Replaces the instance created by the field initializer before the preview size is set
        ' from the caption.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)
        lfLoading = True
        ' Starts with the frame disabled and the resource label cleared.
        Call sSetaFrame(False)
        Call sMontaOutLine1()
        lfLoading = False

    End Sub


    Private Sub Form_Resize() Handles MyBase.Resize

        ' Only in the Normal state, the size is pinned and the tree is stretched to the client
        ' height less a 120-unit bottom margin.
        If Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
            If Me.Width <> 9420 Then
                Me.Width = 9420
            End If
            If Me.Height <> 9165 Then
                Me.Height = 9165
            End If
            Me.OL1.Height = Me.ScaleHeight - (Me.OL1.Top + 120)
        End If

    End Sub


    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        On Error Resume Next

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

    End Sub



    Private Sub sMontaOutLine1()

        On Error GoTo Sub_err

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass


        Dim liRetorno As Short
        Dim lHasSubItem As Boolean

        Dim oNode As VBLibrary.VB6Node

        With Me.OL1
            ' Clearing first means a second call rebuilds the tree from scratch.
            Call .Nodes.Clear()
            .Indentation = 1
            .Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual
            .ImageList = MDIGen.ImageList1
        End With
        ' The "ROOT" key is what OL1_NodeClick tests on a node's parent to tell a module node from
        ' a resource node.
        oNode = OL1.Nodes.Add(Nothing, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwNext, "ROOT", "Recursos", 0, 0)
        oNode.Image = 4
        oNode.Expanded = True

        With oRS
            Call .BuscaRecurso(CRSegMgr80.crEnumModoBusca.crBuscaTodos)
            liRetorno = .Retorno
        End With

        ' If the first search finds nothing, only the root node remains and strValidos keeps its
        ' old value.
        If liRetorno <> 0 Then
            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If

        lfLoading = True
        strValidos = ""
        Do While liRetorno = 0
            ' Modules 9 and 21 are listed only when G_UsuarioControle is 1.
            If G_GEN.G_UsuarioControle = 1 Or (oRS.NroModulo <> 9 And oRS.NroModulo <> 21) Then
                lHasSubItem = True
                ' An optional module is hidden when CR_f76ExisteModulo returns an empty string for
                ' it.
                If CR77Lib.CR_vModulo(oRS.NroModulo).Opcional = True Then
                    If CR77Lib.CR_f76ExisteModulo(oRS.NroModulo) = "" Then
                        lHasSubItem = False
                    End If
                End If
                If lHasSubItem Then

                    oNode = OL1.Nodes.Add("ROOT", VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, oRS.ItemKey, CR77Lib.CR_vModulo(oRS.NroModulo).Nome, 0, 0)
                    ' OL1_NodeClick reads characters 2 and 3 of this tag as the module number, so
                    ' a tag whose 2nd and 3rd characters are "05" gives module 5.
                    oNode.Tag = oRS.ItemKey
                    oNode.Image = 12

                    ' The comma is added only between entries, so modules 1, 3 and 12 give
                    ' "1,3,12".
                    If strValidos <> "" Then strValidos = strValidos & ","

                    strValidos = strValidos & CStr(oRS.NroModulo)

                End If
            End If
            With oRS
                Call .BuscaProximo(CRSegMgr80.crEnumModoBusca.crBuscaTodos)
                liRetorno = .Retorno
            End With
            ' DoEvents can deliver clicks during the loop, and lfLoading makes OL1_NodeClick
            ' ignore them.
            VBLibrary.VB6Methods.DoEvents6()
        Loop

        Me.OL1.Visible = True


Sub_Exit:
        lfLoading = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Sub_err:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Montagem da Tela", 0)
        Resume Sub_Exit
        Resume

    End Sub


    Private Sub OL1_Collapse(ByVal Node As VBLibrary.VB6Node) Handles OL1.Collapse

        ' Collapsing any node disables the frame and clears the resource label.
        Call sSetaFrame(False)

    End Sub


    Private Sub OL1_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles OL1.NodeClick

        Dim sString As String
        Dim lsMsg As String

        On Error Resume Next

        If lfLoading Then Exit Sub

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Call sSetaFrame(False)

        ' sMontaOutLine2 depends on this value to know which module's resources to load.
        liNroMod = CShort(Mid(CStr(Node.Tag), 2, 2))

        If Node.Parent.Key = "ROOT" Then
            lblModulo.Caption = Node.Text
            ' Resources are loaded only while the module node has no children, so later clicks
            ' reuse the nodes already built.
            If Node.Child Is Nothing Then
                Node.Expanded = True
                Call sMontaOutLine2()
            End If
        Else
            lsCodRecurso = CStr(Node.Tag)
            lblModulo.Caption = CR77Lib.CR_vModulo(liNroMod).Nome
            With oRS
                .NroModulo = liNroMod
                .ItemKey = lsCodRecurso
                ' The key search uses the module number and item key just assigned; if it finds
                ' nothing, the frame stays disabled.
                .BuscaRecurso(CRSegMgr80.crEnumModoBusca.crBuscaChave)
                If .Retorno <> 0 Then
                    Call sSetaFrame(False)
                    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                    Exit Sub
                Else
                    liIdent = .Indentacao
                End If
            End With

            If liIdent = 0 Then
                Call sSetaFrame(False)
            Else
                ' The flag stays set while the frame and checkboxes are filled, so clicks during
                ' that time are ignored.
                lfLoading = True
                Call sSetaFrame(True)
                lblRecurso.Caption = oRS.Descricao
                lsRootKey = CStr(Node.Parent.Tag)
                liPrivPadrao = oRS.PrivilegiosPadrao
                Call sSetPrivilegios(liPrivPadrao)
                lfLoading = False
            End If
        End If

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

    End Sub


    Private Sub sMontaOutLine2()

        Dim oNode As VBLibrary.VB6Node
        Dim lHasSubItem As Boolean
        Dim Itens As String = ""
        Dim fAchou As Short
        Dim Versao As String = ""

        On Error GoTo Sub_err

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Dim liVersao As Short
        ' Option 13 of module 6 is read; "1" or "2" sets liVersao to 1, and any other value, or a
        ' False return, leaves it at 0.
        If CR77Lib.oFAD.CR_fGetOpcaoModulo(6, 13, Versao) Then
            If Trim(Versao) = "" Then
                liVersao = 0
            ElseIf Trim(Versao) = "1" Or Trim(Versao) = "2" Then
                liVersao = 1
            Else
                liVersao = 0
            End If
        End If

        ' Itens is a concatenation of the custom tags allowed for this installation; for example,
        ' CST0052 with liVersao 1 gives "26DCPROJATIV".
        Select Case CR77LibLogin.HSIS.CustomID
            Case "CST0001", "CST0002", "CST0006",
                 "CST0014", "CST0024", "CST0040", "CST0044",
                 "DMS0000"
                Itens = "ADMCOLETIVA"
            Case "CST0052"
                Itens = "26DC"
            Case "CST0027"
                Itens = "26F5"
            Case Else
                Itens = ""
        End Select

        If liVersao = 1 Then
            Itens = Itens + "PROJATIV"
        End If
        Select Case CR77LibLogin.HSIS.CustomID
            Case "CST0042"
                Itens = Itens + "VIVOABARESC"
            Case "CST0049"
                Itens = Itens + "ACSAGENDAM"
        End Select

        Call VBLibrary.VB6Methods.Format6(liNroMod, "0#", vbUseSystemDayOfWeek, vbUseSystem)


        With oRS
            .NroModulo = liNroMod
            .CustomID = CR77LibLogin.HSIS.CustomID
            ' The module search filters by the module number and the installation's CustomID; if
            ' it finds nothing, the routine exits without adding nodes.
            Call .BuscaRecurso(CRSegMgr80.crEnumModoBusca.crBuscaModulo)
            If .Retorno <> 0 Then
                GoTo Sub_Exit
            End If
        End With

        lfLoading = True

        With oRS

            Do While .Retorno = 0

                ' Records with indentation 0 are skipped, so only indented resources become nodes.
                If .Indentacao > 0 Then

                    If Trim(oRS.CustomID) <> "" Then
                        ' The match is a plain substring test; "PROJATIV" is found in
                        ' "ADMCOLETIVAPROJATIV" at position 12.
                        fAchou = InStr(Itens, oRS.CustomID)
                    Else
                        fAchou = 0
                    End If

                    ' A non-optional resource is always added; an optional one is added only if it
                    ' has no CustomID or its CustomID occurs in Itens.
                    If oRS.Opcional = 0 Or (oRS.Opcional = 1 And (oRS.CustomID = "" Or fAchou <> 0)) Then
                        '        Indentiação
                        oNode = OL1.Nodes.Add(.RootKey, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, .ItemKey, .Descricao, 0, 0)
                        oNode.Tag = .ItemKey
                        ' Image 6 marks resources with TratamSeguranca = 1, and image 5 marks all
                        ' others.
                        If .TratamSeguranca = 1 Then
                            oNode.Image = 6
                        Else
                            oNode.Image = 5
                        End If
                        oNode.Expanded = True
                    End If
                End If

                Call oRS.BuscaProximo(CRSegMgr80.crEnumModoBusca.crBuscaModulo)
                VBLibrary.VB6Methods.DoEvents6()
            Loop
        End With

        Me.OL1.Visible = True

Sub_Exit:
        lfLoading = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

Sub_err:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Montagem da Tela", 0)
        Resume Sub_Exit
        Resume

    End Sub


    Private Sub sSetPrivilegios(ByVal pPriv As String)

        On Error Resume Next

        Dim i As Short
        Dim liPriv As Short

        Dim str01 As String

        ' The text is padded on the right to four digits, so "11" becomes "1100" and "0110" keeps
        ' its leading zero. Digits 1 to 4 then set chkPriv items 0 to 3 in turn, so 1010 checks the
        ' first and third boxes.
        str01 = Trim(pPriv)
        liPriv = Len(str01)

        ' A value longer than four characters is not cut, but only its first four digits are read.
        If liPriv < 4 Then

            str01 = str01 + New String("0"c, 4 - liPriv)

        End If

        For i = 1 To 4
            liPriv = CShort(Mid(str01, i, 1))
            ' Each digit becomes the value of one checkbox, so "1000" checks only box 0.
            chkPriv.Item(i - 1).Value = liPriv
        Next i

        Exit Sub

    End Sub

    Private Sub sSetaFrame(ByVal pModo As Boolean)

        ' True enables the frame; False disables it and also clears the resource description.
        If pModo Then
            With Me.frRecurso
                .Enabled = True
            End With
        Else
            With Me.frRecurso
                .Enabled = False
            End With
            Me.lblRecurso.Caption = ""
        End If

        Exit Sub

    End Sub
End Class
