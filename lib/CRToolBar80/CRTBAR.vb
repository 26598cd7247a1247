Imports System.ComponentModel
Imports VBLibrary

Namespace CRToolBar80

    ''' <summary>
    ''' A button of the bar: value = its position in the CR_SetBarra string + 2. Where a name and
    ''' its callers' use disagree, the value follows the use: crSair, crTBSair and CR_TB_RELAT are
    ''' tested as "unsaved changes" and clicked to save, so they are the save button.
    ''' </summary>
    Public Enum crEnumTBBotoes
        crIncluir = 3
        crAlterar = 4
        crTBBotaoEdita = 4
        crTBExclui = 5
        crTBSalva = 6
        crtbOk = 6
        crBotaoSalva = 6
        CR_TB_RELAT = 6
        crSair = 6
        crTBSair = 6
        crTBCancela = 7
        crBotaoCancela = 7
        crTBHistorico = 8
    End Enum

    ''' <summary>A button's state, as the digits of CR_SetBarra: 0 hidden, 1 enabled, 2 shown but disabled.</summary>
    Public Enum crEnumTBBotaoStatus
        CR_TB_INATIVO = 0
        crTBEnabled = 1
        crTBReadOnly = 2
    End Enum

    ''' <summary>
    ''' The screens' toolbar: INCLUI, EDITA, EXCLUI, SALVA, CANCELA, HISTORICO, IMPRIME as the
    ''' CR_SetBarra string sets them, and SAI, always shown and enabled. Clicado hands the
    ''' button's upper-case key to the form.
    ''' </summary>
    Public Class CRTBAR
        Inherits UserControl
        Implements ISupportInitialize

        Public Event Clicado(ByVal button As VB6Button)

        Private Shared ReadOnly Chaves() As String = {"INCLUI", "EDITA", "EXCLUI", "SALVA", "CANCELA", "HISTORICO", "IMPRIME", "SAI"}
        Private Shared ReadOnly Titulos() As String = {"Inclui", "Edita", "Exclui", "Salva", "Cancela", "Histórico", "Imprime", "Sai"}
        Private ReadOnly mBarra As New ToolStrip With {.Dock = DockStyle.Fill, .GripStyle = ToolStripGripStyle.Hidden}
        Private ReadOnly mBotoes(7) As ToolStripButton
        ' One digit per position of the string (SAI, the eighth button, is not in it).
        Private ReadOnly mEstado(6) As Integer

        Public Property AutoRedraw As Boolean
        Public Property CR_ModeloNovo As Boolean
        Public Property CR_PermiteSelecao As Boolean

        Public Sub New()
            For i As Integer = 0 To 7
                mBotoes(i) = New ToolStripButton(Titulos(i), Icone(Chaves(i))) With {
                    .ToolTipText = Titulos(i), .TextImageRelation = TextImageRelation.ImageAboveText}
                AddHandler mBotoes(i).Click, AddressOf Botao_Click
                mBarra.Items.Add(mBotoes(i))
            Next
            Controls.Add(mBarra)
            CR_MostraTitulo(True)
            CR_SetBarra("")
        End Sub

        Public Property Align As VBRUN.AlignConstants
            Get
                Return If(Dock = DockStyle.Top, VBRUN.AlignConstants.vbAlignTop, VBRUN.AlignConstants.vbAlignNone)
            End Get
            Set(value As VBRUN.AlignConstants)
                Dock = If(value = VBRUN.AlignConstants.vbAlignTop, DockStyle.Top, DockStyle.None)
            End Set
        End Property

        ''' <summary>Each digit sets one button: 0 hidden, 1 enabled, 2 shown but disabled; positions past the end are hidden.</summary>
        Public Sub CR_SetBarra(ByVal barra As String)
            For i As Integer = 0 To 6
                mEstado(i) = CInt(Val(Mid(barra, i + 1, 1)))
            Next
            Atualiza()
        End Sub

        Public Sub CR_SetBotao(ByVal botao As crEnumTBBotoes, ByVal status As crEnumTBBotaoStatus)
            mEstado(botao - 3) = status
            Atualiza()
        End Sub

        Public Function CR_BotaoAtivo(ByVal botao As crEnumTBBotoes) As Boolean
            Return mEstado(botao - 3) = crEnumTBBotaoStatus.crTBEnabled
        End Function

        ''' <summary>Raises Clicado for the button whatever its state.</summary>
        Public Sub CR_ClicaBotao(ByVal botao As crEnumTBBotoes)
            RaiseEvent Clicado(New VB6Button(Chaves(botao - 3)))
        End Sub

        Public Sub CR_MostraTitulo(ByVal mostra As Boolean)
            For Each b As ToolStripButton In mBotoes
                b.DisplayStyle = If(mostra, ToolStripItemDisplayStyle.ImageAndText, ToolStripItemDisplayStyle.Image)
            Next
        End Sub

        Private Sub Atualiza()
            For i As Integer = 0 To 6
                mBotoes(i).Visible = mEstado(i) <> crEnumTBBotaoStatus.CR_TB_INATIVO
                mBotoes(i).Enabled = mEstado(i) = crEnumTBBotaoStatus.crTBEnabled
            Next
        End Sub

        ' Mono's ToolStrip also clicks hidden and disabled items, so the state decides.
        Private Sub Botao_Click(sender As Object, e As EventArgs)
            Dim i As Integer = Array.IndexOf(mBotoes, sender)
            If i = 7 OrElse mEstado(i) = crEnumTBBotaoStatus.crTBEnabled Then RaiseEvent Clicado(New VB6Button(Chaves(i)))
        End Sub

        Private Shared Function Icone(chave As String) As Bitmap
            Dim bmp As New Bitmap(16, 16)
            Using g As Graphics = Graphics.FromImage(bmp), p As New Pen(Color.Navy, 2)
                Select Case chave
                    Case "INCLUI" : p.Color = Color.Green : g.DrawLine(p, 8, 2, 8, 14) : g.DrawLine(p, 2, 8, 14, 8)
                    Case "EDITA" : g.DrawLine(p, 3, 13, 13, 3) : g.DrawLine(p, 2, 14, 5, 14)
                    Case "EXCLUI" : p.Color = Color.Red : g.DrawLine(p, 3, 3, 13, 13) : g.DrawLine(p, 13, 3, 3, 13)
                    Case "SALVA" : g.FillRectangle(Brushes.SteelBlue, 2, 2, 12, 12) : g.FillRectangle(Brushes.White, 5, 3, 6, 4)
                    Case "CANCELA" : p.Color = Color.Red : g.DrawEllipse(p, 2, 2, 12, 12) : g.DrawLine(p, 4, 12, 12, 4)
                    Case "HISTORICO" : g.DrawEllipse(p, 2, 2, 12, 12) : g.DrawLine(p, 8, 8, 8, 4) : g.DrawLine(p, 8, 8, 11, 8)
                    Case "IMPRIME" : g.FillRectangle(Brushes.DimGray, 1, 6, 14, 6) : g.DrawRectangle(Pens.DimGray, 4, 2, 8, 12)
                    Case Else : p.Color = Color.SaddleBrown : g.DrawRectangle(p, 2, 2, 8, 12) : g.DrawLine(p, 7, 8, 15, 8)
                End Select
            End Using
            Return bmp
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
