' Lets the user choose, for each company, how each portal menu is displayed, and saves those
' choices. Loading reads every menu from WEB_MENU_PORTAL into vMenus and then overlays the
' selected company's rows from WEB_MENU_PORTAL_CONFIG. carregaTW then turns vMenus into a two-root
' tree whose nodes carry the pending option in their Tag. Clicking a node copies that Tag into the
' optExibeMenu buttons, while clicking a button changes TipoExibicaoNova in vMenus, may spread it
' to related menus, sets bAlterou and rebuilds the tree. Saving writes only the entries whose
' pending option differs from the loaded one and then reloads, and lfLoading must be set around
' any programmatic change to the combo or the option buttons so their handlers ignore it.
Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports CR77Lib
Imports ADODB
Imports CR77LibLogin
Imports CRObsoletas

Partial Class f77ManutMenusPortal1
    Inherits VBLibrary.VB6Form

    Dim liModoEdicao As Int16    ' 1-Inclusão / 0-Edição
    Dim lsUsrID As String = ""   ' Id do Usuário usado na gravação de Auditlog
    Dim lsCodPerfil As String = "" ' Código do perfil do usuário
    Dim lfLoading As Boolean    ' Usado para controlar o exibição de formulário e para mudanças de códigos
    Private bAlterou As Boolean 'Indica que houve alteração nos dados
    Dim mIdxEmpSel As Short = 0
    Dim oPerfil As New CRSegMgr80.Perfil

    ''' <summary>
    ''' One menu as loaded for the selected company. TipoExibicaoAtual holds the value read from the
    ''' config table, or an empty string when the company has no row for that menu, and
    ''' TipoExibicaoNova holds the pending choice. Any difference between the two marks the entry
    ''' for sSalva and adds a '*' to its tree label.
    ''' </summary>
    Private Structure TD_Menu
        Dim CodEmpresa As String
        Dim Codigo As String
        Dim Nome As String
        Dim TipoExibicaoAtual As String
        Dim TipoExibicaoNova As String
    End Structure
    ''' <summary>
    ''' Menus in ascending code order, as returned by the query; carregaTW relies on that order to
    ''' attach each child to the last parent seen.
    ''' </summary>
    Private vMenus() As TD_Menu
    Private vMenusConfig() As String

    ''' <summary>
    ''' Code of the last clicked node with the 'k' prefix removed, or the root key itself.
    ''' optExibeMenu_Click uses it to find the entry to change, and carregaTW uses it to reselect
    ''' the node after a rebuild.
    ''' </summary>
    Dim UltNodeSelected As String

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo linkerr

        ' Only SAI and SALVA act here; the other keys fall through to FimSub.
        Select Case button.Key

            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"

            Case "EXCLUI"

            Case "EDITA"

            Case "SALVA"
                ' sSalva reloads the menus itself, so afterwards the toolbar is reset to the same
                ' pattern set in Form_Load.
                sSalva()
                Me.CRTBAR1.CR_SetBarra("0002000")

            Case "CANCELA"

            Case "IMPRIME"

        End Select

FimSub:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

' Any error is shown to the user and the cursor is restored on the way out.
linkerr:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume FimSub
    End Sub

    ''' <summary>
    ''' Writes pending display choices for the menus held in vMenus. Entries whose pending value
    ''' equals the loaded one are skipped, so an unchanged tree issues no statements.
    ''' </summary>
    Private Sub sSalva()
        On Error GoTo linkerr
        Dim sSQL As String = ""
        Dim rs As ADODB.Recordset
        For Each oMenu As TD_Menu In vMenus
            If oMenu.TipoExibicaoAtual <> oMenu.TipoExibicaoNova Then
                ' A lookup on company and menu code decides between INSERT and UPDATE, because a
                ' menu without configuration has no row yet. Single quotes in the company code are
                ' doubled so the literal stays intact, while the menu code and option go in
                ' unquoted as numbers.
                sSQL = "SELECT * FROM WEB_MENU_PORTAL_CONFIG "
                sSQL &= " WHERE wmcCodEmp = '" & Replace(oMenu.CodEmpresa, "'", "''") & "'"
                sSQL &= " AND wmcCodMenu = " & oMenu.Codigo

                rs = HSIS.BDConexao.Execute(sSQL, , 0)

                If rs.EOF Then
                    sSQL = "INSERT INTO WEB_MENU_PORTAL_CONFIG(wmcCodEmp, wmcCodMenu, wmcExibe) VALUES('" & _
                                    Replace(oMenu.CodEmpresa, "'", "''") & "'," & _
                                    oMenu.Codigo & "," & _
                                    oMenu.TipoExibicaoNova & ")"
                Else
                    sSQL = "UPDATE WEB_MENU_PORTAL_CONFIG SET wmcExibe = " & oMenu.TipoExibicaoNova & _
                            " WHERE wmcCodEmp = '" & Replace(oMenu.CodEmpresa, "'", "''") & "'" & _
                            " AND wmcCodMenu = " & oMenu.Codigo
                End If
                ' The lookup recordset is closed before the write runs on the same connection.
                rs.Close()
                HSIS.BDConexao.Execute(sSQL, , -1)
            End If
        Next

        ' Reloading makes each TipoExibicaoAtual equal to what was just written, which removes the
        ' '*' markers, and clearing bAlterou stops the unsaved-changes prompts.
        bAlterou = False
        CarregaMenus()

FimSub:
        Exit Sub

linkerr:
        ' When CR_TrataErros returns 5, execution resumes with the statement after the failing
        ' one; otherwise the save stops and the remaining entries are not written.
        Dim nRetorno As Int16 = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "sSalva")
        If nRetorno = 5 Then
            Resume Next
        End If
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Resume FimSub
    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        CR77Lib.setaHelpContextID(Me)

        On Error GoTo linkerr
        Me.Top = 0
        Me.Left = 0
        Me.Icon = MDIGen.Icon

        ReDim vMenusConfig(-1)

        ' Configura as telas das treeviews
        TWMenusPortalTmp.Location = TWMenusPortal.Location

        Me.CRTBAR1.CR_SetBarra("0002000")

        ' lfLoading stays True while the company list is filled, so cbEmpresa_SelectedIndexChanged
        ' ignores the events this raises; the menus are then loaded once, explicitly.
        lfLoading = True

        CR_sCarregaEmpresas(Me.cbEmpresa, "", 0, "")


        Me.CarregaMenus()

        lfLoading = False

FimSub:
        Exit Sub
linkerr:
        Dim nRetorno As Int16 = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")

        If nRetorno = 5 Then
            Resume Next
        End If
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Resume FimSub
    End Sub

    ''' <summary>
    ''' Rebuilds vMenus from scratch for the company shown in cbEmpresa. The first pass lists every
    ''' menu, the second fills in that company's settings, and the tree is then redrawn from the
    ''' result. ReDim to -1 gives an empty array with UBound -1, which the append in sCarregaMenus
    ''' grows to index 0 on the first row.
    ''' </summary>
    Public Sub CarregaMenus()

        ReDim Me.vMenus(-1)
        Call sCarregaMenus(Me.vMenus, 0)
        Call sCarregaMenus(Me.vMenus, 1)

        If IsNothing(Me.vMenus) Then MessageBox.Show("Falha no carregamento dos menus!", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub

        Call carregaTW()

    End Sub

    ''' <summary>
    ''' pTipo 0 appends every menu to the array, while pTipo 1 only updates entries already present,
    ''' so pTipo 1 must run after pTipo 0 on the same array.
    ''' </summary>
    Private Sub sCarregaMenus(ByRef menu() As TD_Menu, ByVal pTipo As Int16)
        ' The company code is the trimmed text before the first '-' in the combo, e.g. '01 - ABC'
        ' gives '01'.
        Dim sCodEmp As String = Trim(VB.Left(Me.cbEmpresa.Text, VB.InStr(Me.cbEmpresa.Text, "-") - 1))
        Dim oMenu As TD_Menu

        Dim sSQL As String = ""
        Dim rs As ADODB.Recordset
        Dim i As Int16 = 0

        On Error GoTo linkerr

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        'Baseado em qual informação irá gerar a lista no grid, existe 2 opções
        Select Case pTipo
            Case 0
                sSQL = " SELECT wmpCodMenu, wmpNome" & _
                            " FROM WEB_MENU_PORTAL" & _
                            " ORDER BY wmpCodMenu ASC"

                rs = HSIS.BDConexao.Execute(sSQL, , 0)

                Do While Not rs.EOF
                    oMenu = New TD_Menu
                    oMenu.Codigo = "" & rs.Fields("wmpcodmenu").Value
                    oMenu.Nome = "" & rs.Fields("wmpNome").Value
                    ' Every menu starts with the selected company and empty options, which
                    ' getDescricaoOption shows as not configured until a config row says
                    ' otherwise.
                    oMenu.CodEmpresa = sCodEmp & ""
                    oMenu.TipoExibicaoAtual = ""
                    oMenu.TipoExibicaoNova = ""

                    ReDim Preserve menu(UBound(menu) + 1)
                    menu(UBound(menu)) = oMenu
                    rs.MoveNext()
                Loop

            Case 1

                sSQL = " SELECT wmcCodEmp, wmcCodMenu, wmcExibe" & _
                            " FROM WEB_MENU_PORTAL_CONFIG "

                sSQL &= " WHERE wmcCodEmp = '" & Replace(sCodEmp, "'", "''") & "'"

                sSQL &= " ORDER BY wmcCodMenu ASC"

                rs = HSIS.BDConexao.Execute(sSQL, , 0)

                Do While Not rs.EOF
                    ' Each config row is matched by a linear search on menu code. Rows with no
                    ' matching menu are ignored, and the first match ends the search.
                    For i = 0 To UBound(menu)
                        If rs.Fields("wmcCodMenu").Value = menu(i).Codigo Then
                            menu(i).CodEmpresa = CType(rs.Fields("wmcCodEmp").Value, String)
                            ' Both values start equal, so a freshly loaded menu is not seen as
                            ' changed.
                            menu(i).TipoExibicaoAtual = CType(rs.Fields("wmcExibe").Value, String)
                            menu(i).TipoExibicaoNova = CType(rs.Fields("wmcExibe").Value, String)

                            Exit For
                        End If
                    Next

                    rs.MoveNext()
                Loop

        End Select

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

linkerr:
        Dim nRetorno As Int16 = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "CarregaMenus")

        If nRetorno = 5 Then
            Resume Next
        End If
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

    End Sub

    ''' <summary>
    ''' Redraws TWMenusPortal from vMenus. TWMenusPortalTmp, placed over it in Form_Load, is shown
    ''' while the real tree is hidden during the rebuild.
    ''' </summary>
    Private Sub carregaTW()

        On Error GoTo linkerr

        Dim nodX As VBLibrary.VB6Node
        Dim aux As String = ""

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        Me.TWMenusPortal.Visible = False
        Me.TWMenusPortalTmp.Visible = True

        With Me.TWMenusPortal
            .Nodes.Clear()
            .Style = MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 3
            .LabelEdit = MSComctlLib.LabelEditConstants.tvwManual
            .ImageList = MDIGen.ImageList2

            'Adiciona a categoria
            nodX = .Nodes.Add(, MSComctlLib.TreeRelationshipConstants.tvwNext, "Root", "Menus Laterais")
            nodX.Image = 12
            nodX.Expanded = True

            ' There are two fixed roots: codes below 1000 go under the floating-menu root, and
            ' codes from 1000 up go under the lateral-menu root.
            nodX = .Nodes.Add(, MSComctlLib.TreeRelationshipConstants.tvwNext, "RootFishEye", "Menus flutuantes")
            nodX.Image = 14
            nodX.Expanded = True

        End With

        'INICIO INSERI MENUS - Com codigo que já existe  (primeiros [n]00, salva em prevRoot.
        Dim prevRoot As VBLibrary.VB6Node = Nothing

        ' Parents and children are told apart by code alone. Below 1000 a multiple of 10 is a
        ' parent and any other code is a child of the last such parent, e.g. 20 then 23; from 1000
        ' up a multiple of 1000 is a parent, e.g. 3000 with child 3005. A child only lands under
        ' the right parent because the codes arrive in ascending order.
        For Each menu As TD_Menu In vMenus

            aux = getDescricaoOption(menu.TipoExibicaoNova)

            If menu.Codigo < 1000 Then
                If CInt(menu.Codigo) Mod 10 = 0 Then
                    ' Se o 3º digito for diferente de zero é Menu pai (gerais)
                    nodX = TWMenusPortal.Nodes.Add(TWMenusPortal.Nodes("RootFishEye"), _
                                                    MSComctlLib.TreeRelationshipConstants.tvwChild, _
                                                    "k" & menu.Codigo, _
                                                    menu.Nome & " [" & aux & "]" & IIf(menu.TipoExibicaoAtual <> menu.TipoExibicaoNova, "*", ""))
                    ' setaImg picks each parent's image, while children always get image 6.
                    nodX.Image = setaImg(menu.Codigo)
                    ' prevRoot stays the parent for every following child until the next parent
                    ' code replaces it.
                    prevRoot = nodX
                Else ' filhos do separador de 10
                    nodX = TWMenusPortal.Nodes.Add(prevRoot, _
                                                    MSComctlLib.TreeRelationshipConstants.tvwChild, _
                                                    "k" & menu.Codigo, _
                                                    menu.Nome & " [" & aux & "]" & IIf(menu.TipoExibicaoAtual <> menu.TipoExibicaoNova, "*", ""))

                    nodX.Image = 6
                End If

            ElseIf CInt(menu.Codigo) Mod 1000 = 0 Then
                ' Se o 4ºT e diferente de zero é Menu  Relatórios
                nodX = TWMenusPortal.Nodes.Add(TWMenusPortal.Nodes("Root"), _
                                               MSComctlLib.TreeRelationshipConstants.tvwChild, _
                                               "k" & menu.Codigo, _
                                               menu.Nome & " [" & aux & "]" & IIf(menu.TipoExibicaoAtual <> menu.TipoExibicaoNova, "*", ""))
                'Icone(codigo) Codigo: 94000,95000(por zero),96000, 97000,98000(por zero),99000
                nodX.Image = setaImg(menu.Codigo)
                prevRoot = nodX

            Else
                ' filhos dos separadores de 1000

                nodX = TWMenusPortal.Nodes.Add(prevRoot, _
                                               MSComctlLib.TreeRelationshipConstants.tvwChild, _
                                               "k" & menu.Codigo, _
                                               menu.Nome & " [" & aux & "]" & IIf(menu.TipoExibicaoAtual <> menu.TipoExibicaoNova, "*", ""))
                nodX.Image = 6
            End If

            ' The Tag carries the pending option for TWMenusPortal_NodeClick. The label shows the
            ' name, the option text and a '*' when the option differs from the stored one.
            nodX.Tag = menu.TipoExibicaoNova
            nodX.Expanded = True

        Next

        Me.TWMenusPortalTmp.Visible = False
        Me.TWMenusPortal.Visible = True

        ' Reselects the previously clicked node by comparing each key, minus its 'k' prefix, with
        ' UltNodeSelected; TreeView nodes are indexed from 1. With no previous selection, the
        ' first node added, the lateral root, is selected.
        If UltNodeSelected <> "" Then
            For j As Int16 = 1 To TWMenusPortal.Nodes.Count
                If TWMenusPortal.Nodes(j).Key.Replace("k", "") = UltNodeSelected Then
                    TWMenusPortal.SelectedItem = TWMenusPortal.Nodes(j)
                    TWMenusPortal.SetFocus()
                    Exit For
                End If
            Next
        ElseIf TWMenusPortal.Nodes.Count > 1 Then
            TWMenusPortal.SelectedItem = TWMenusPortal.Nodes(1)
        End If
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault


        Exit Sub

linkerr:
        Dim nRetorno As Int16 = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")

        If nRetorno = 5 Then
            Resume Next
        End If
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Maps a parent menu code to an image index in MDIGen.ImageList2; any code not listed,
    ''' children included, gets 6.
    ''' </summary>
    Private Function setaImg(ByRef pCod As Integer)
        Select Case pCod
            Case 10, 20, 30, 40, 50, 60, 70
                Return 6
            Case 1000 ' indefinido, gráfico
                Return 7
            Case 2000
                Return 11
            Case 3000
                Return 3
            Case 4000
                Return 8 ' default para editar
            Case 5000
                Return 8
            Case 6000
                Return 8
            Case 7000
                Return 8
            Case 8000
                Return 8
            Case 9000
                Return 16
            Case 10000
                Return 8
            Case 11000
                Return 8
            Case 12000
                Return 8
            Case 13000
                Return 8
            Case 14000
                Return 8
            Case 15000
                Return 8
            Case 16000
                Return 15
            Case 50000
                Return 11
            Case 94000 ' opções
                Return 13
            Case 95000 ' avançar
                Return 4
            Case 96000 ' avançado
                Return 5
            Case 97000
                Return 12
            Case 98000 ' seguro
                Return 5
            Case 99000 ' admin
                Return 1
            Case Else
                Return 6
        End Select


    End Function

    ''' <summary>
    ''' Answering No sets Cancel, which keeps the form open with the pending changes; answering Yes
    ''' lets it close and discards them.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        ' Forçando a ter uma moderação para não sair sem Salvar      

        If bAlterou Then
            If MessageBox.Show("Existem alterações não salvas nos registros! Deseja sair da empresa selecionada sem salvar?", "Aviso", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                bAlterou = False
            Else
                Cancel = 1
            End If


        End If
    End Sub

    ''' <summary>
    ''' Returns the text of the optExibeMenu button for option idx, or 'Não configurado' for a blank
    ''' option, which is how menus without a config row appear in the tree.
    ''' </summary>
    Public Function getDescricaoOption(ByVal idx As String) As Object
        If idx.Trim = "" Then Return "Não configurado"
        Return Me.optExibeMenu.Item(idx).Text
    End Function

    ''' <summary>
    ''' Changing company discards pending changes only after confirmation. If the user declines, the
    ''' previous index in mIdxEmpSel is put back with lfLoading set, so this handler ignores its own
    ''' change.
    ''' </summary>
    Private Sub cbEmpresa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbEmpresa.SelectedIndexChanged
        If lfLoading Then Exit Sub
        Dim argIndex As Int16 = Me.cbEmpresa.SelectedIndex

        If bAlterou Then
            If MessageBox.Show("Existem alterações não salvas nos registros! Deseja sair da empresa selecionada sem salvar?", "Aviso", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                bAlterou = False
            Else
                lfLoading = True
                Me.cbEmpresa.SelectedIndex = mIdxEmpSel
                lfLoading = False
                Exit Sub
            End If
        End If

        ' No node is selected for the new company, so the option frame stays disabled until a node
        ' is clicked.
        Me.fraExibir.Enabled = False

        mIdxEmpSel = argIndex
        Me.CarregaMenus()
    End Sub

    ''' <summary>
    ''' lfLoading is held while the option buttons are set, so optExibeMenu_Click does not treat
    ''' this as a user change. Root nodes get option 1 checked with the frame disabled; other nodes
    ''' show their Tag, and an empty Tag clears every option.
    ''' </summary>
    Private Sub TWMenusPortal_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TWMenusPortal.NodeClick
        UltNodeSelected = Node.Key.Replace("k", "")
        lfLoading = True
        Me.fraExibir.Enabled = True
        If VB.Left(Node.Key, 4) = "Root" Then
            Me.f_GetSetOptionValue(Me.optExibeMenu, 1)
            Me.fraExibir.Enabled = False
        Else
            'Se a exibição não vem definida então nenhuma opção fica marcada
            If Node.Tag.ToString <> "" Then
                Me.f_GetSetOptionValue(Me.optExibeMenu, Node.Tag.ToString)
            Else
                Me.f_GetSetOptionValue(Me.optExibeMenu, -1)
            End If
        End If
        lfLoading = False
    End Sub

    ''' <summary>
    ''' Sets or reads the checked button of an option array, depending on pValor: 0 or more checks
    ''' that index, -2 checks the first button, -1 (the default) unchecks all, and any other
    ''' negative value reads. Reading sums Value squared times Index; True converts to -1, so only
    ''' checked buttons count, e.g. with button 2 checked the result is 2, and it is 0 when none is
    ''' checked. Any error returns -1.
    ''' </summary>
    Public Function f_GetSetOptionValue(ByRef opts As Object, Optional ByRef pValor As Int16 = -1) As Int16
        Dim i As Int16 = 0

        On Error GoTo linkerr

        If pValor >= 0 Then ' Specific option value
            opts.Item(pValor).value = True
            Exit Function
        ElseIf pValor = -2 Then ' Set first option 
            opts.Item(0).value = True
        ElseIf pValor = -1 Then ' Set none value option
            For i = 0 To opts.Count - 1
                opts(i).value = False
            Next
        Else
            For Each objOpt As VBLibrary.VB6OptionButton In opts
                f_GetSetOptionValue = f_GetSetOptionValue + (CType(objOpt.Value, Int16) ^ 2) * objOpt.Index
            Next
        End If
        Exit Function
linkerr:
        Return -1
    End Function

    ''' <summary>
    ''' Applies the clicked option to the entry for UltNodeSelected, spreads it to related menus,
    ''' marks the form as changed and redraws the tree. The handler is ignored while lfLoading is
    ''' set.
    ''' </summary>
    Private Sub optExibeMenu_Click(ByRef Index As Int16)
        If lfLoading Then Exit Sub '28/04/2011 - Coloquei p/ não deixar fazer alterações na Bagunçando os Controles e travando
        Dim i As Int16
        Dim menuSelecionadoCod As String

        Dim fPropagaAosFilhos As Boolean = False 'a opção 0 de um pai passa aos filhos seguintes
        Dim possivelPai As String
        menuSelecionadoCod = UltNodeSelected

        ' Mesmo lenght se for do mesmo tipo
        For i = 0 To UBound(vMenus)
            If vMenus(i).Codigo = menuSelecionadoCod Then
                vMenus(i).TipoExibicaoNova = CType(Index, Integer)

                ' Verifica se os filhos, caso pai ou processa os pais caso filho já que exite independecia entre os códigos
                If Index = 0 Then

                    '0 somente em pais típicos: múltiplos de 10 abaixo de 1000, de 1000 daí em diante
                    If menuSelecionadoCod.Length > 2 And menuSelecionadoCod.EndsWith("0") And (CInt(menuSelecionadoCod) < 1000 OrElse CInt(menuSelecionadoCod) Mod 1000 = 0) Then
                        ' Option 0 on a parent of three or more characters does not end the loop.
                        ' The following entries, its children in code order, take 0 until the next
                        ' parent code stops the spread; e.g. 0 on 3000 also sets 3001 and 3002 and
                        ' stops at 4000. Two-digit parents such as 20 change only themselves.
                        fPropagaAosFilhos = True
                        Continue For
                    Else
                        Continue For
                    End If

                Else
                    ' É CHILD?
                    If menuSelecionadoCod.Length > 2 And menuSelecionadoCod.EndsWith("0") And (CInt(menuSelecionadoCod) < 1000 OrElse CInt(menuSelecionadoCod) Mod 1000 = 0) OrElse menuSelecionadoCod.Length <= 2 Then
                        ' NAO é . Nesta versão só tem um nível de pai e filho - Abaixo
                    Else

                        ' The parent code is the child's tree parent: its code rounded down to a
                        ' multiple of 10 below 1000, or of 1000 from there up, e.g. "1203" gives
                        ' "1000". That parent gets the same option unless
                        ' CR77Lib.IsDBNullToDouble returns True for its current type.
                        possivelPai = CStr(If(CInt(menuSelecionadoCod) < 1000, (CInt(menuSelecionadoCod) \ 10) * 10, (CInt(menuSelecionadoCod) \ 1000) * 1000))

                        ' A non-zero option on a child whose code has three or more characters
                        ' also goes to its parent, while two-digit codes and parents change only
                        ' themselves.
                        For j As Integer = 0 To UBound(vMenus)
                            If vMenus(j).Codigo = possivelPai Then ' Só afeta se o filho não tiver nada

                                If CR77Lib.IsDBNullToDouble(vMenus(j).TipoExibicaoAtual) Then
                                    Exit For
                                Else
                                    vMenus(j).TipoExibicaoNova = CType(Index, Integer)
                                    Exit For

                                End If

                            End If

                        Next

                    End If

                    ' FIM DO FILHO
                End If

                ' This is reached only for non-zero options, which need no pass over later
                ' entries.
                Exit For
            End If
            If fPropagaAosFilhos Then
                ' The next parent code ends the spread. This test has no length check, so a
                ' two-digit parent also stops it.
                If vMenus(i).Codigo.EndsWith("0") And (CInt(vMenus(i).Codigo) < 1000 OrElse CInt(vMenus(i).Codigo) Mod 1000 = 0) Then
                    ' arruma se colocou últimos admin

                    fPropagaAosFilhos = False
                Else
                    vMenus(i).TipoExibicaoNova = CType(Index, Integer)
                End If
            End If

        Next

        ' The tree is rebuilt so changed labels show '*', and the toolbar switches to a pattern
        ' that differs from the one set at load and after saving.
        bAlterou = True

        carregaTW()
        Me.fraExibir.Enabled = False
        Me.CRTBAR1.CR_SetBarra("0001000")
    End Sub


End Class
