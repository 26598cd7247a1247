' Edits the description of one index record, always addressed by Codigo 1, through an
' o77PerfilIndice object. Form_Load connects that object to the login session's database and shows
' the stored description in txIndice. Typing switches the toolbar state, and SALVA writes the text
' back. Closing while the Salva button is active prompts first and can cancel the close to save
' instead.
Partial Friend Class f77PerfisIndice
    Inherits VBLibrary.VB6Form

    Dim liModoEdicao As Short
    Dim lfLoading As Boolean

    Dim sCodPerfil As String = ""
    Dim oPerfil As CRSegMgr80.Perfil = New CRSegMgr80.Perfil
    Dim oPerfilIndice As o77PerfilIndice = New o77PerfilIndice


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

    ''' <summary>
    ''' Unknown keys match no case and still reach the pointer reset below.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Err_CRTBAR1_Click

        Select Case button.Key

            Case "SAI"

                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "SALVA"

                With oPerfilIndice

                    .Codigo = 1
                    .Descricao = txIndice.Text

                    ' A False lookup leads to Salva(1), any other result to Salva(2), so one
                    ' button covers both cases.
                    If .BuscaChave() = False Then
                        .Salva(1)
                    Else
                        .Salva(2)
                    End If

                End With

                ' After saving, the bar returns to its idle layout and the Cancel button is
                ' triggered.
                Me.CRTBAR1.CR_SetBarra("000220")
                Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)

            Case "CANCELA"

                Me.CRTBAR1.CR_SetBarra("000220")

        End Select

Sai_CRTBAR1_Click:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Err_CRTBAR1_Click:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Sai_CRTBAR1_Click
        Resume

    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        Call CR77Lib.setaHelpContextID(Me)
        On Error GoTo Err_Load
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Me.Top = 30
        Me.Left = 30

        With oPerfilIndice
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
            .TotalSet = False
            .Codigo = 1
            .MontaSet()
        End With

        ' Only a Retorno of 0 fills the box; appending "" turns a Nothing description into an
        ' empty string.
        If Me.oPerfilIndice.Retorno = 0 Then
            Me.txIndice.Text = Me.oPerfilIndice.Descricao & ""
        End If

        Me.CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        ' Comes after the text assignment, so the bar ends in this layout even if filling the box
        ' raised Change.
        Me.CRTBAR1.CR_SetBarra("000220")

Sai_Load:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Err_Load:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume Sai_Load

    End Sub


    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) _
    Handles MyBase.QueryUnload

        If Me.CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crTBSalva) = True Then

            ' A reply of 6 cancels the unload and triggers Salva; any other reply lets the form
            ' close unsaved.
            If CR77Lib.oErr.CR_Msg(1, 36, "Saída") = 6 Then

                Cancel = -1

                Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBSalva)

            End If

        End If

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub txIndice_Change() Handles txIndice.Change
        Me.CRTBAR1.CR_SetBarra("000110")
    End Sub

End Class
