' A form that lists profiles from oPerfil and links the ones the user ticks to the user held in
' G_sCodUsuario. Listing walks the profile records with Busca and LeProximo, keeps only enabled
' ones and, when G_UsuarioControle is 1, only those whose TipoPerfil matches G_TipoUsuario. It can
' also narrow the list by company and branch digits taken from each code. Executing re-links every
' ticked profile, records an audit entry for each link that succeeds and advances the progress
' bar.
Partial Friend Class f76UsuarioVinculaPerfil
#Region "Declaração de Variaveis"
    Dim oUsr As New CRSegMgr80.Usuario

    Dim oPerfil As New CRSegMgr80.Perfil

    Dim sCodEmp As String = ""
    Dim sNomEmp As String = ""

    ''' <summary>
    ''' Form_Load only sets this object's connection and class from the login session.
    ''' </summary>
    Dim oPerfRepl As New o77PerfilReplicacao
#End Region

#Region "Métodos"


    ''' <summary>
    ''' Rebuilds List1 from scratch. When G_UsuarioControle is 1, G_TipoUsuario 0 keeps only
    ''' TipoPerfil 0 and any other value keeps only TipoPerfil 1. Otherwise every enabled profile is
    ''' kept. Items read "Codigo - Denominacao", which cmdExecuta_Click splits on the first hyphen.
    ''' </summary>
    Private Sub sListaPerfisBasicos()

        Const sSTP_NAME As String = "Lista Perfis"

        On Error GoTo LABEL_ERR
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        List1.Clear()

        With oPerfil
            .Busca(True)
            ' The loop ends once Retorno is nonzero, so the LeProximo call at the end of each pass
            ' is what moves it forward.
            Do While .Retorno = 0
                If .Desabilitado = 0 Then
                    If G_UsuarioControle = 1 Then
                        If G_TipoUsuario = 0 Then
                            If .TipoPerfil = 0 Then
                                List1.AddItem(.Codigo & " - " & .Denominacao, -1)
                                List1.Selected(List1.NewIndex) = False
                            End If
                        Else
                            If .TipoPerfil = 1 Then
                                List1.AddItem(.Codigo & " - " & .Denominacao, -1)
                                List1.Selected(List1.NewIndex) = False
                            End If
                        End If
                    Else
                        List1.AddItem(.Codigo & " - " & .Denominacao, -1)
                        List1.Selected(List1.NewIndex) = False
                    End If
                End If
                .LeProximo()
            Loop
        End With

LABEL_FIM:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

LABEL_ERR:
        ' The error path resumes at LABEL_FIM so the hourglass cursor is always reset.
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, sSTP_NAME, 0)
        Resume LABEL_FIM
    End Sub

    Private Sub cmdBusca_Click() Handles cmdBusca.Click

        Const sSTP_NAME As String = "Lista Perfis"

        On Error GoTo LABEL_ERR
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' Rejects a search where exactly one of the two fields is filled.
        If (txCodEmpresa.Text = "" And txNroFilial.Text <> "") Or (txCodEmpresa.Text <> "" And txNroFilial.Text = "") Then
            VBLibrary.VB6Methods.MsgBox6("Informe o código de empresa e filial para a busca específica!", MsgBoxStyle.Critical, "Crítica")
            GoTo LABEL_FIM
        End If

        ' When both fields are empty, it falls back to the unfiltered list.
        If txCodEmpresa.Text = "" Or txNroFilial.Text = "" Then
            Call sListaPerfisBasicos()
            GoTo LABEL_FIM
        End If

        List1.Clear()

        With oPerfil
            .Busca(True)
            Do While .Retorno = 0
                If G_UsuarioControle = 1 Then
                    If G_TipoUsuario = 0 Then
                        If .TipoPerfil = 0 Then
                            ' Company and branch come from fixed positions in the code, so for a
                            ' code "ABC01002" Mid gives "01" and "002". The comparison is on text,
                            ' so typing "1" will not match "01".
                            If .Desabilitado = 0 And Mid(.Codigo, 4, 2) = txCodEmpresa.Text And Mid(.Codigo, 6, 3) = txNroFilial.Text Then
                                List1.AddItem(.Codigo & " - " & .Denominacao, -1)
                                List1.Selected(List1.NewIndex) = False
                            End If
                        End If
                    Else
                        If .TipoPerfil = 1 Then
                            If .Desabilitado = 0 And Mid(.Codigo, 4, 2) = txCodEmpresa.Text And Mid(.Codigo, 6, 3) = txNroFilial.Text Then
                                List1.AddItem(.Codigo & " - " & .Denominacao, -1)
                                List1.Selected(List1.NewIndex) = False
                            End If
                        End If
                    End If
                Else
                    If .Desabilitado = 0 And Mid(.Codigo, 4, 2) = txCodEmpresa.Text And Mid(.Codigo, 6, 3) = txNroFilial.Text Then
                        List1.AddItem(.Codigo & " - " & .Denominacao, -1)
                        List1.Selected(List1.NewIndex) = False
                    End If
                End If
                .LeProximo()
            Loop
        End With

LABEL_FIM:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

LABEL_ERR:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, sSTP_NAME, 0)
        Resume LABEL_FIM
    End Sub

    ''' <summary>
    ''' Only clears the ticks. The list contents stay as they are.
    ''' </summary>
    Private Sub cmdDesmarcaTodos_Click() Handles cmdDesmarcaTodos.Click
        Dim i As Int16
        For i = 0 To List1.ListCount - 1
            List1.Selected(i) = False
        Next i
    End Sub

    ''' <summary>
    ''' Links each ticked profile to the current user. The button is disabled while this runs.
    ''' </summary>
    Private Sub cmdExecuta_Click() Handles cmdExecuta.Click

        Const sSTP_NAME As String = "Executa Vinculação Coletiva"
        Dim i As Int16, x As Int16
        Dim sStr As String
        Dim sCodPerfil As String

        On Error GoTo LABEL_ERR
        sStr = ""

        If List1.SelCount = 0 Then
            VBLibrary.VB6Methods.MsgBox6("Nenhum perfil selecionado!", MsgBoxStyle.Critical, "Crítica")
            Exit Sub
        End If

        Dim Progresso As Double
        ' The bar advances one share for each list item, ticked or not. With 4 items each share is
        ' 25, so the bar reads 25 times i.
        Progresso = 100 / List1.ListCount

        cmdExecuta.Enabled = False

        ' The loop counts from 1 so the progress at step i is i shares. It reads the list at i -
        ' 1.
        For i = 1 To List1.ListCount
            If List1.Selected(i - 1) = True Then
                sStr = List1.List(i - 1)
                x = InStr(sStr, "-")
                ' For "P01 - Admin", x is 5, so Left gives "P01 " and Trim gives "P01".
                sCodPerfil = Trim(Strings.Left(sStr, x - 1))

                With oUsr
                    ' The profile is removed first and then included. Retorno reflects the last
                    ' call, IncluiPerfil, and the audit is written only when it is 0.
                    .RemovePerfil(G_sCodUsuario, sCodPerfil)
                    .IncluiPerfil(G_sCodUsuario, sCodPerfil)
                    If .Retorno = 0 Then
                        oAudit.CR_aNroModulo = CR77LibLogin.HSIS.NroModulo
                        Call oAudit.CR_Registra("Cad. Usuários/Inclui Perfil: " & UCase(G_sCodUsuario) & "-" & G_sNomeUsuario & "-" & sCodPerfil)
                    End If
                End With
            End If
            ProgresBar.Value = CSng(Progresso * (i))
        Next i

        ' Forces the bar to a full 100 whatever rounding Progresso produced.
        ProgresBar.Value = 100

LABEL_FIM:
        ' Both the normal path and the error path pass here, so the button is re-enabled either
        ' way. An empty selection exits before the button is disabled.
        cmdExecuta.Enabled = True
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

LABEL_ERR:
        Call oErr.CR_TrataErros(Err.Number, ErrorToString, 0, sSTP_NAME)
        Resume LABEL_FIM

    End Sub

    Private Sub cmdSelTodos_Click() Handles cmdSelTodos.Click
        Dim i As Int16
        For i = 0 To List1.ListCount - 1
            List1.Selected(i) = True
        Next i
    End Sub

#End Region

    ''' <summary>
    ''' Only the "SAI" key does anything: it unloads the form.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Const sSTP_NAME As String = "Operação"

        On Error GoTo LABEL_ERR

        Select Case button.Key
            Case "SAI"
                Call VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
        End Select

LABEL_FIM:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

LABEL_ERR:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, sSTP_NAME, 0)
        Resume LABEL_FIM
    End Sub

    ''' <summary>
    ''' The connection is set, the current user is shown in the status bar and the bar is reset
    ''' before the first listing.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        Call CR77Lib.setaHelpContextID(Me)
        Call CR77LibView.CR_s76CenterForm(Me)

        CRTBAR1.CR_SetBarra("0000000")

        With oPerfRepl
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
        End With

        stBar.Panels.Item(1).Text = G_sCodUsuario
        stBar.Panels.Item(2).Text = G_sNomeUsuario

        ProgresBar.Value = 0

        Call sListaPerfisBasicos()

    End Sub

    ''' <summary>
    ''' A new click clears the progress left by a previous run.
    ''' </summary>
    Private Sub List1_Click() Handles List1.Click
        ProgresBar.Value = 0
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
    End Sub

End Class
