Imports Xunit

Public Class SessaoTests

    ''' <summary>
    ''' Option 9/5 limits the stations a user is in at once; the user's own station, and any after
    ''' the other station's entry is removed (logout, close), are let in.
    ''' </summary>
    <Fact>
    Public Sub EntradaEstacaoRespeitaOLimiteDeEstacoes()
        Dim msgs As List(Of String) = Mensagens()
        Dim limite As String = Opcao(5, "1")
        Try
            With CR77Lib.oModObj
                Assert.True(.CR_f77SalvaEntradaModulo("T_EST", "ESTACAO1", 9))
                Assert.False(.CR_f77VerifEntradaEstacao("T_EST", "ESTACAO2"))
                Assert.True(.CR_f77VerifEntradaEstacao("T_EST", "ESTACAO1"))
                .CR_f77RemoveEntradaModulo("T_EST", "ESTACAO1", 9)
                Assert.True(.CR_f77VerifEntradaEstacao("T_EST", "ESTACAO2"))
            End With
            Assert.Equal(1, msgs.Count)
        Finally
            Opcao(5, limite)
            Db.Sql("DELETE FROM SIS_ESTACAO_ENTRADA WHERE CodUsuario = 'T_EST'")
            VBLibrary.VB6Methods.MsgBoxAnswer = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' An audit row holds user, date and time, module, station, company and text; the "Logout" row
    ''' written right after CR_s77LogOut still names the user who left.
    ''' </summary>
    <Fact>
    Public Sub AuditoriaGravaALinhaDoEvento()
        Db.Conecta()
        Dim HSIS As TD_Sistema = CR77LibLogin.HSIS
        HSIS.UsrNome = "T_AUD" : HSIS.NomeEstacao = "EST_AUD" : HSIS.NroModulo = 9 : HSIS.GeraTrilha = True
        Try
            CR77Lib.oAudit.CR_aCodEmpresa = "001"
            CR77Lib.oAudit.CR_Registra("Operação de teste")
            CR77LibLogin.CR_s77LogOut()
            CR77Lib.oAudit.CR_Registra("Logout de teste")
            Dim l As List(Of Object()) = Db.Linhas("SELECT CodUsuario, NroModulo, NomeEstacao, CodEmpresa, Operacao, DataHora FROM SIS_AUDITORIA WHERE NomeEstacao = 'EST_AUD' ORDER BY Operacao DESC")
            Assert.Equal(2, l.Count)
            Assert.Equal({"T_AUD", "9", "EST_AUD", "001", "Operação de teste"}, l(0).Take(5).Select(Function(v) CStr(v)).ToArray())
            Assert.InRange(CDate(l(0)(5)), Now.AddMinutes(-1), Now.AddMinutes(1))
            Assert.Equal({"T_AUD", "Logout de teste"}, {CStr(l(1)(0)), CStr(l(1)(4))})
        Finally
            Db.Sql("DELETE FROM SIS_AUDITORIA WHERE NomeEstacao = 'EST_AUD'")
            HSIS.GeraTrilha = False : HSIS.NomeEstacao = ""
        End Try
    End Sub

End Class
