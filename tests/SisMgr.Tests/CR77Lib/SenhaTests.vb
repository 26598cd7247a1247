Imports Xunit

Public Class SenhaTests

    ''' <summary>
    ''' The password rules of the options: minimum length (9/1), complexity (9/8 = 2: letters,
    ''' digits and a symbol) and none of the last passwords (9/2), the current one included.
    ''' </summary>
    <Fact>
    Public Sub ValidaSenhaAplicaAsRegrasDasOpcoes()
        Dim msgs As List(Of String) = Mensagens()
        ' The minimum length is 8, complexity is 2 and the history length is 2. The old values go
        ' back in Finally.
        Dim tam As String = Opcao(1, "8"), cpx As String = Opcao(8, "2"), ult As String = Opcao(2, "2")
        Try
            With CR77LibLogin.oLogin
                ' "ab1!cd" has only 6 characters. Next come letters only, then letters and digits
                ' without a symbol, and finally a password that meets every rule.
                Assert.False(.CR_ValidaSenha("ab1!cd"))
                Assert.False(.CR_ValidaSenha("abcdefgh"))
                Assert.False(.CR_ValidaSenha("abcd1234"))
                Assert.True(.CR_ValidaSenha("abcd123!"))
                ' Two changes of the SYSADMIN password put both passwords into the history. With
                ' option 2 at "2", both are then refused.
                Assert.True(.CR_TrocaSenhaSysAdm(.CR_EncriptaSenha("abcd123!")))
                Assert.True(.CR_TrocaSenhaSysAdm(.CR_EncriptaSenha("wxyz987#")))
                Assert.False(.CR_ValidaSenha("wxyz987#"))
                Assert.False(.CR_ValidaSenha("abcd123!"))
                ' There are five boxes, as many as the refused passwords.
                Assert.Equal(5, msgs.Count)
            End With
        Finally
            Opcao(1, tam) : Opcao(8, cpx) : Opcao(2, ult)
            ' The history rows and the SYSADMIN password are reset so that later logins as
            ' SYSADMIN/sysadmin still work.
            Db.Sql("DELETE FROM SIS_USUARIO_SENHA WHERE CodUsuario = 'SYSADMIN'")
            Db.Sql("UPDATE SIS_SYSADMIN SET Senha = ?", CR77LibLogin.oLogin.CR_EncriptaSenha("sysadmin"))
            VBLibrary.VB6Methods.MsgBoxAnswer = Nothing
        End Try
    End Sub

End Class
