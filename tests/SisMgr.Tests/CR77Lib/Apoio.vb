''' <summary>Arranging the core libraries' tests: module-9 options and answered message boxes.</summary>
Public Module Apoio

    ''' <summary>Sets option 9/n and gives back the value it had.</summary>
    Public Function Opcao(n As Short, valor As String) As String
        Dim antes As String = ""
        CR77Lib.oFAD.CR_fGetOpcaoModulo(9, n, antes)
        Db.Sql("UPDATE SIS_MODULO_OPCAO SET Valor = ? WHERE NroModulo = 9 AND NroOpcao = ?", valor, n)
        Return antes
    End Function

    ''' <summary>Answers every message box with OK and keeps its text.</summary>
    Public Function Mensagens() As List(Of String)
        Dim lista As New List(Of String)
        VBLibrary.VB6Methods.MsgBoxAnswer = Function(texto, botoes, titulo)
                                                 lista.Add(texto)
                                                 Return MsgBoxResult.Ok
                                             End Function
        Return lista
    End Function

End Module
