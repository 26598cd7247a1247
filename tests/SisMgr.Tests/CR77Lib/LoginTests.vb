Imports Xunit

Public Class LoginTests

    ''' <summary>
    ''' The answer for FrmLogin is registered before Ui.Run opens the dialog through CR_f77Login.
    ''' The typed user and password are then clicked through with OK, and the result of CR_f77Login
    ''' is returned.
    ''' </summary>
    Private Shared Function Entra(usuario As String, senha As String) As Boolean
        Ui.Responde(Of CRLgnMgr80.FrmLogin)(Sub(f)
                                                f.txUsuario.Text = usuario
                                                f.txSenha.Text = senha
                                                f.cmdOK.PerformClick()
                                            End Sub)
        Return Ui.Run(Function() CR77LibLogin.CR_f77Login(True, False, ""))
    End Function

    ''' <summary>
    ''' The login dialog checks the password's hash against SIS_USUARIO (SYSADMIN against its own
    ''' store): a wrong one is refused and counted, the right one fills the session from the
    ''' user's profiles.
    ''' </summary>
    <Fact>
    Public Sub LoginRecusaSenhaErradaEAceitaACerta()
        Dim msgs As List(Of String) = Mensagens()
        ' Option 4 is set to "1", and its old value is kept so that Finally can restore it.
        Dim tentativas As String = Opcao(4, "1")
        Dim HSIS As TD_Sistema = CR77LibLogin.HSIS
        Try
            Db.Sql("INSERT INTO SIS_PERFIL (Codigo, Denominacao, Supervisor, Privilegios) VALUES ('T_LGN', 'Teste', 1, '1100')")
            ' The password is stored already passed through CR_EncriptaSenha, the form in which
            ' the login compares it.
            Db.Sql("INSERT INTO SIS_USUARIO (Codigo, Nome, Senha, Situacao, SenhaTipoValidade, SenhaTrocaProxAcesso) VALUES ('T_LGN', 'Teste', ?, 0, 1, 0)",
                   CR77LibLogin.oLogin.CR_EncriptaSenha("certa123"))
            Db.Sql("INSERT INTO SIS_USUARIO_PERFIL (CodUsuario, CodPerfil) VALUES ('T_LGN', 'T_LGN')")
            ' Logging out first leaves HSIS empty, so the check on UsrNome below sees only what
            ' the refused login left.
            CR77LibLogin.CR_s77LogOut()

            ' The code is typed in lower case. The accepted login below still fills UsrNome as
            ' "T_LGN".
            Assert.False(Entra("t_lgn", "errada12"))
            Assert.Equal("", HSIS.UsrNome)
            Assert.True(Entra("t_lgn", "certa123"))
            Assert.Equal({"T_LGN", "1", "1100", "False"}, {HSIS.UsrNome, CStr(HSIS.UsrNivel), HSIS.UsrPrivilegioNivel, CStr(HSIS.SysAdmin)})
            ' The wrong attempt made before the right one is recorded as TentativasAnterior = 1.
            Assert.Equal(1, CInt(Db.Linhas("SELECT TentativasAnterior FROM SIS_USUARIO_ACESSO WHERE CodUsuario = 'T_LGN'")(0)(0)))
            Assert.True(Entra("SYSADMIN", "sysadmin"))
            Assert.True(HSIS.SysAdmin)
            ' Across the three logins, two message boxes were answered.
            Assert.Equal(2, msgs.Count)
        Finally
            CR77LibLogin.CR_s77LogOut()
            Opcao(4, tentativas)
            Db.Sql("DELETE FROM SIS_USUARIO_PERFIL WHERE CodUsuario = 'T_LGN'")
            Db.Sql("DELETE FROM SIS_USUARIO WHERE Codigo = 'T_LGN'")
            Db.Sql("DELETE FROM SIS_PERFIL WHERE Codigo = 'T_LGN'")
            ' The SYSADMIN row is removed as well, because that user logged in above.
            Db.Sql("DELETE FROM SIS_USUARIO_ACESSO WHERE CodUsuario IN ('T_LGN', 'SYSADMIN')")
            VBLibrary.VB6Methods.MsgBoxAnswer = Nothing
        End Try
    End Sub

End Class
