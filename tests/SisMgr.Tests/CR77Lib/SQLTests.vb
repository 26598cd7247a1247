Imports Xunit

Public Class SQLTests

    ''' <summary>
    ''' The program's neutral SQL: $[text] becomes a quoted literal (quotes doubled once, even when
    ''' the caller already doubled them), %n a number, "column NULL" outer-join markers go away, and
    ''' real NULLs and quoted text stay.
    ''' </summary>
    <Fact>
    Public Sub TraduzMarcadoresParaPostgreSQL()
        With CR77Lib.oSQL
            Assert.True(.CR_Traduz("SELECT F.*, PF.CodPerfil FROM (TIPOFOLHA F LEFT JOIN SIS_PERFIL_FOLHA PF ON (F.tflCodFolha=PF.CodFolha NULL" &
                                   " AND PF.CodPerfil NULL=$[D'AVILA])) WHERE %-1 < 0 AND F.tflDenominRotina IN ($[O''Neil],$[]) AND PF.CodFolha IS NULL AND F.tflCodFolha LIKE '50%1'", False))
            Assert.Equal("SELECT F.*, PF.CodPerfil FROM (TIPOFOLHA F LEFT JOIN SIS_PERFIL_FOLHA PF ON (F.tflCodFolha=PF.CodFolha" &
                         " AND PF.CodPerfil='D''AVILA')) WHERE -1 < 0 AND F.tflDenominRotina IN ('O''Neil','') AND PF.CodFolha IS NULL AND F.tflCodFolha LIKE '50%1'", .CR_SQLGerado)
            Db.Sql(.CR_SQLGerado)
            Assert.False(.CR_Traduz("SELECT * FROM T WHERE A = $[sem fim", False))
            Assert.NotEqual("", .CR_MsgErro)
        End With
    End Sub

End Class
