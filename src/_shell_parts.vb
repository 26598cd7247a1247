' Temporary shells so that src/ compiles while the program's missing parts are written (issue 7); to be replaced.
Friend Class f77InfoSessao
    Inherits VBLibrary.VB6Form
End Class
Friend Class f77PerfilRestrHorario
    Inherits VBLibrary.VB6Form
End Class
Friend Class o76CstPerfilFilial
    Public BDConexao, BDClasse, Retorno, NroFilial, NomeFilial, CodPerfil
    Public Sub BuscaVincFilial(a, b)
    End Sub
    Public Sub LeProximo()
    End Sub
    Public Sub ProcessaVincFilial(a, b, c, d)
    End Sub
End Class
Friend Class o77TipoAprovador
    Public BD, TipoBanco, Retorno, NroFilial, CodEmpresa, CodLotacao, LDenominacao, CodUsuario1, CodUsuario2, CodUsuario3, TotalSet
    Public Sub MontaSet()
    End Sub
    Public Sub LeProximo()
    End Sub
    Public Sub BuscaChave()
    End Sub
    Public Sub Salva(a)
    End Sub
    Public Sub Exclui()
    End Sub
End Class
