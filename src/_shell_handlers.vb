' Temporary shells so that src/ compiles while the handlers are written (issue 7); to be replaced.
Partial Class f76Perfis
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button)
    End Sub
End Class
Partial Class f76Usuarios
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button)
    End Sub
End Class
Partial Class f77Conexao
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button)
    End Sub
End Class
Partial Class f76Aditoria
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button)
    End Sub
    Private Sub sMostraLog()
    End Sub
End Class
Friend Class o77EmlControleAviso
    Public BDConexao As ADODB.Connection
    Public BDClasse As Short
End Class
