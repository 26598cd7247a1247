Imports Xunit

Public Class BancoTests

    ''' <summary>
    ''' Every login reads module 9's resources by ItemID (G_fVerificaAcesso, src/G_GEN.VB); the
    ''' resource screens add each row under its RootKey, so parents come first in ItemKey order.
    ''' </summary>
    <Fact>
    Public Sub RecursosDoModulo9ChegamPelaConexaoDoPrograma()
        Dim vistos As New List(Of String) From {"ROOT"}
        Dim ids As New List(Of String)
        For Each r As Object() In Db.Linhas("SELECT ItemKey, RootKey, ItemID FROM SIS_RECURSO_SISTEMA WHERE NroModulo = ? ORDER BY ItemKey", CShort(9))
            Assert.Contains(CStr(r(1)), vistos)
            vistos.Add(CStr(r(0)))
            If CStr(r(1)) <> "ROOT" Then ids.Add(CStr(r(2)))
        Next
        Assert.Equal({"CADASTRO", "PERFILSIST", "PERFILCTRL", "USUARIOSIS", "USUARIOCTR", "RECURSOS", "CONFIG", "CONFIGSIST",
                      "LICENSAUSO", "INICSIST", "SEGURANCA", "AUDITORIA", "SENHAADM", "CUSTOM", "REGISTRO", "OPCOES"}, ids)
    End Sub

End Class
