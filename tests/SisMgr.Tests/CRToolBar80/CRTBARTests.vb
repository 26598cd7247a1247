Imports System.Windows.Forms
Imports CRToolBar80
Imports Xunit

Public Class CRTBARTests

    ' Each button as the bar shows it: 0 hidden, 1 enabled, 2 shown but disabled (INCLUI ... IMPRIME, SAI).
    Private Shared Function Estados(tb As CRTBAR) As String
        Dim s As String = ""
        For Each b As ToolStripItem In DirectCast(tb.Controls(0), ToolStrip).Items
            ' Available false gives 0, enabled gives 1, and otherwise 2.
            s &= If(Not b.Available, "0", If(b.Enabled, "1", "2"))
        Next
        Return s
    End Function

    <Fact>
    Public Sub CR_SetBarra_MostraCadaBotaoPeloDigitoEEscondeOsQuePassamDoFim()
        Using tb As New CRTBAR
            ' The second call overrides the first. "2112" sets four buttons, and the ones after
            ' them are hidden, except the last, which shows enabled: "21120001".
            tb.CR_SetBarra("1222201")
            tb.CR_SetBarra("2112")
            Assert.Equal("21120001", Estados(tb))
            Assert.True(tb.CR_BotaoAtivo(crEnumTBBotoes.crTBBotaoEdita))
            Assert.False(tb.CR_BotaoAtivo(crEnumTBBotoes.crIncluir))
            Assert.False(tb.CR_BotaoAtivo(crEnumTBBotoes.crTBSalva))
            Assert.False(tb.CR_BotaoAtivo(crEnumTBBotoes.crTBCancela))
        End Using
    End Sub

    <Fact>
    Public Sub CR_ClicaBotao_LevantaClicadoMesmoComOBotaoDesabilitado()
        Using tb As New CRTBAR
            Dim chaves As New List(Of String)
            AddHandler tb.Clicado, Sub(b) chaves.Add(b.Key)
            tb.CR_SetBarra("00022")
            ' PerformClick on a disabled ToolStripButton does nothing in WinForms, so no key is
            ' recorded for it.
            DirectCast(DirectCast(tb.Controls(0), ToolStrip).Items(4), ToolStripButton).PerformClick()
            ' CR_ClicaBotao raises Clicado for a disabled button and for a hidden one alike.
            tb.CR_ClicaBotao(crEnumTBBotoes.crTBCancela)
            tb.CR_ClicaBotao(crEnumTBBotoes.crTBSalva)
            Assert.Equal({"CANCELA", "SALVA"}, chaves)
        End Using
    End Sub

End Class
