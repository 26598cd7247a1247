''' <summary>
''' The session and system record behind the global HSIS: set up by the start-up chain
''' (configuration, connection, login) and read by the program and every data object.
''' </summary>
Public Class TD_Sistema
    Public VERSAO As String = ""
    Public NroModulo As Short
    Public BDAberto As Boolean
    Public BDConexao As ADODB.Connection
    Public BDClasse As Short = -1
    Public BDDSN As String = ""
    Public BDCnxStrRelat As String = ""
    Public CustomID As String = ""
    Public DiretorioRoot As String = ""
    Public DiretorioTemp As String = ""
    Public Drive As String = ""
    Public GeraTrilha As Boolean
    Public MostraTituloTBar As Boolean
    Public NomeEstacao As String = ""
    Public NroEstacao As Short
    Public UsrNome As String = ""
    Public UsrNivel As Short
    Public SysAdmin As Boolean
    Public UsrPrivilegioNivel As String = ""
    Public CodEmpresa As String = ""
    Public NomeEmpresa As String = ""
End Class

Partial Public Module CR77LibLogin
    Public HSIS As New TD_Sistema
End Module
