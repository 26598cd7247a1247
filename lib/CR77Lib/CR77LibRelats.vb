''' <summary>Report helpers.</summary>
Public Module CR77LibRelats

    ''' <summary>
    ''' Sizes the report preview window to the main window's screen area, gives it the title and
    ''' sets the report's working folder to HSIS.DiretorioTemp.
    ''' </summary>
    Public Sub CR_s77SetRPreviewDim(pRelatorio As CRRelMgr80.CRGerenciadorRelatorios, pTitulo As String)
        Try
            Dim area As Rectangle = Screen.AllScreens(Math.Min(CInt(CR77LibView.FMDINroTela), Screen.AllScreens.Length - 1)).WorkingArea
            pRelatorio.WindowTitle = pTitulo
            pRelatorio.DiretorioTrabalho = CR77LibLogin.HSIS.DiretorioTemp
            pRelatorio.WindowLeft = area.Left
            pRelatorio.WindowTop = area.Top
            pRelatorio.WindowWidth = area.Width
            pRelatorio.WindowHeight = area.Height
        Catch
        End Try
    End Sub

End Module
