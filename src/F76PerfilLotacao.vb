' Maintains the lotações linked to the current profile within the company and filial held in
' G_GEN. Loading fills List1 through sMostraTela, which walks oPerfil's link results. Inclusion
' opens picklist PL1, and when it reports a choice, PL1_Change links the chosen code. Removal
' needs a List1 click first: it stores the item's code in G_GEN.G_sCodLot and enables cmdRemove.
' Both changes go through ProcessaVincLotacao, which gets 1 for inclusion and 0 for removal as its
' last argument, and a Retorno of 0 reloads the list.
Imports VBLibrary

Friend Class f76PerfilLotacao

    Inherits VBLibrary.VB6Form

    Const Busca As Short = 0
    Const LIMPA As Short = 1

    Const Filial As Short = 0
    Const LOTACAO As Short = 1

    Dim fLoading As Boolean 'Controle de entrada no form
    Dim fFlip As Boolean    'Controle de entrada no PL
    ''' <summary>
    ''' Shared by load, inclusion and removal; the code treats a Retorno of 0 from its last call as
    ''' success.
    ''' </summary>
    Dim oPerfil As CRSegMgr80.Perfil = New CRSegMgr80.Perfil()

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        ObjectIsInitializing = True
        InitializeComponent()
        ObjectIsInitializing = False
    End Sub

    Private Sub cmdInclui_Click() Handles cmdInclui.Click
        Dim Sql As String = ""
        ' The hourglass is not reset here; PL1_Change or PL1_TrapError restores the default
        ' pointer.
        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        With PL1

            .Tipo = CRPLst80.crEnumTipoPickList.crPLTabela
            .TituloCol1 = "Código"
            .TituloCol2 = "Denominação"
            .Campo1 = "lotCodLotacao"
            .Campo2 = "lotDenominacao"
            Sql = "LOTACAO,EMPRESA_DESCRITOR "
            Sql = Sql & " WHERE lotCodEmpresa=dcrCodEmpLotac"
            ' Doubles single quotes, so a company code like A'B becomes A''B and stays inside the
            ' SQL literal; the join limits lotações to the current company's descriptor.
            Sql = Sql & " AND dcrCodEmpresa='" & Replace(G_GEN.G_sCodEmp, "'", "''") & "'"
            .Sql = Sql
            .SqlOrdAlfa = "lotDenominacao"
            .SqlOrdCod = "lotCodLotacao"
            .Ativa()

        End With

    End Sub

    Private Sub cmdRemove_Click() Handles cmdRemove.Click
        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        With oPerfil
            ' Removes the lotação last clicked in List1, whose code List1_Click stored in
            ' G_sCodLot.
            .ProcessaVincLotacao(G_GEN.G_sCodPerfil, G_GEN.G_sCodEmp, G_GEN.G_iCodFilial, G_GEN.G_sCodLot, Filial)
            ' Unlike inclusion, the changed flag and audit entry are written whatever Retorno
            ' holds; only the list refresh depends on it (and it selects another lotação).
            G_GEN.G_fPrivAlterado = True
            oAudit.CR_aNroModulo = HSIS.NroModulo
            oAudit.CR_Registra("Perfil/Empresa/Filial/Lotação/Exclui: " & G_GEN.G_sCodPerfil & " - " & G_GEN.G_sCodEmp & " - " & G_GEN.G_iCodFilial & " - " & G_GEN.G_sCodLot)
            If .Retorno = 0 Then
                sMostraTela()
            End If
        End With
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Dim dummy As Short
        On Error GoTo Trata_Erro
        ' Only the SAI key is handled; any other button falls through to Libera, which just
        ' restores the pointer.
        Select Case button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
        End Select
Libera:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Trata_Erro:
        dummy = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Libera

    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        'Exibe o formulário

        setaHelpContextID(Me)

        ' Errors in positioning and setup below are ignored, so the form still opens.
        On Error Resume Next

        'Posiciona
        Top = 1850
        ' Centers horizontally in the MDI parent: a parent 12000 wide and a form 8000 wide give
        ' Left 2000.
        Left = (FMDI.Width - Width) / 2

        CRTBAR1.CR_SetBarra("00001")
        stBar.Panels.Item(1).Text = G_GEN.G_sCodPerfil
        stBar.Panels.Item(2).Text = G_GEN.G_sNomePerfil

        txEmpresa.Text = G_GEN.G_sCodEmp & "-" & G_GEN.G_sNomeEmp
        txFilial.Text = G_GEN.G_iCodFilial & "-" & G_GEN.G_sNomeFilial

        With PL1
            .DBClasse = HSIS.BDClasse
            ' The picklist gets its connection here, before cmdInclui can activate it.
            .DBConexao = HSIS.BDConexao
        End With

        fLoading = True
        sMostraTela()
        fLoading = False

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        oPerfil = Nothing
    End Sub

    Private Sub List1_Click() Handles List1.Click
        With List1
            If .ListCount = 0 Then
                Exit Sub
            End If
            ' Items are built as code-name, so the code is the text before the first hyphen:
            ' A10-Financeiro yields A10.
            G_GEN.G_sCodLot = Trim(Strings.Left(List1.Text, InStr(List1.Text, "-") - 1)) 'Apura o Código da Lotação Existente para Remoção
            cmdRemove.Enabled = True
        End With
    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        ' False means the picklist returned no selection; only the pointer is reset.
        If Status = True Then
            G_GEN.G_sCodLot = PL1.Retorno1
            With oPerfil
                .ProcessaVincLotacao(G_GEN.G_sCodPerfil, G_GEN.G_sCodEmp, G_GEN.G_iCodFilial, G_GEN.G_sCodLot, LOTACAO)
                If .Retorno = 0 Then
                    G_GEN.G_fPrivAlterado = True
                    oAudit.CR_aNroModulo = HSIS.NroModulo
                    oAudit.CR_Registra("Perfil/Empresa/Filial/Lotação/Inclui: " & G_GEN.G_sCodPerfil & " - " & G_GEN.G_sCodEmp & " - " & G_GEN.G_iCodFilial & " - " & G_GEN.G_sCodLot)
                    sMostraTela()
                End If
            End With
        End If
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        Dim dummy As Short
        ' Shows picklist errors and clears the hourglass that cmdInclui set.
        dummy = oErr.CR_ExibeErros(CodErro, Descricao, 16, "Picklist", 0)
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub sMostraTela()
        On Error GoTo Trata_Erro
        'Programa principal de montagem da Tela
        List1.Clear()
        With oPerfil
            .BuscaVincLotacao(G_GEN.G_sCodPerfil, G_GEN.G_sCodEmp, G_GEN.G_iCodFilial)
            ' Reads links until Retorno is nonzero; DoEvents keeps the form responsive while a
            ' long list loads.
            While .Retorno = 0
                List1.AddItem(.PerfilCodLotacao & "-" & .PerfilNomeLotacao)
                .LeProximoVinculo(3)
                VB6Methods.DoEvents6()
            End While
        End With

        If List1.ListCount > 0 Then List1.ListIndex = 0

Libera:
        ' Runs on both the success and error paths, so the toolbar is reset either way.
        CRTBAR1.CR_SetBarra("00000")
        Exit Sub
Trata_Erro:
        oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Exibição da Tela")
        Resume Libera

    End Sub

End Class
