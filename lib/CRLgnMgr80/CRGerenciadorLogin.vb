Imports System.Security.Cryptography

Namespace CRLgnMgr80

    ''' <summary>Who authenticated: code, level (0 = supervisor), privilege string, and whether a new password is due.</summary>
    Friend Class CRSessao
        Friend Codigo As String = ""
        Friend SysAdmin As Boolean
        Friend Nivel As Short = 1
        Friend Privilegio As String = "0000"
        Friend Trocar As Boolean
    End Class

    ''' <summary>
    ''' Passwords and authentication, behind the global oLogin. Passwords are kept as a one-way hash
    ''' (CR_EncriptaSenha): users' in SIS_USUARIO.Senha, SYSADMIN's in SIS_SYSADMIN, each change also
    ''' in SIS_USUARIO_SENHA (history for the last-N rule and the validity periods). Last access and
    ''' invalid attempts go to SIS_USUARIO_ACESSO. Rules come from the options of module 9.
    ''' </summary>
    Public Class CRGerenciadorLogin

        Friend Const CT_SYSADMIN As String = "SYSADMIN"
        Private mDesbloqueando As Boolean

        Friend Shared Function fOpcao(pNroOpcao As Short) As Integer
            Dim s As String = ""
            CR77Lib.oFAD.CR_fGetOpcaoModulo(9, pNroOpcao, s)
            Return CInt(Val(s))
        End Function

        Private Shared Function fAviso(pTexto As String, pTitulo As String) As Boolean
            CR77Lib.oErr.CR_ExibeErros(-1, pTexto, MsgBoxStyle.Critical, pTitulo, 2)
            Return False
        End Function

        ''' <summary>SHA-256 of the UTF-8 text, in Base64 (44 characters); "" on failure.</summary>
        Public Function CR_EncriptaSenha(pSenha As String) As String
            Try
                Using sha As SHA256 = SHA256.Create()
                    Return Convert.ToBase64String(sha.ComputeHash(Text.Encoding.UTF8.GetBytes(pSenha)))
                End Using
            Catch
                Return ""
            End Try
        End Function

        Private Shared Function fSenhaAtual(pUsuario As String) As String
            Dim rs As ADODB.Recordset = If(UCase(pUsuario) = CT_SYSADMIN, CR_fSQL("SELECT Senha FROM SIS_SYSADMIN"),
                                           CR_fSQL("SELECT Senha FROM SIS_USUARIO WHERE Codigo = ?", pUsuario))
            Return If(rs.EOF, "", CR_fCampo(rs, "Senha"))
        End Function

        Private Shared Function fUltimaTroca(pUsuario As String) As Date?
            Dim rs As ADODB.Recordset = CR_fSQL("SELECT MAX(DataHora) AS D FROM SIS_USUARIO_SENHA WHERE CodUsuario = ?", pUsuario)
            If rs.EOF OrElse IsDBNull(rs.Fields("D").Value) Then Return Nothing
            Return CDate(rs.Fields("D").Value)
        End Function

        ''' <summary>Does the hash match SYSADMIN's stored password?</summary>
        Public Function CR_ValidaSysAdmin(pSenhaCripto As String) As Boolean
            Try
                If pSenhaCripto <> "" AndAlso pSenhaCripto = fSenhaAtual(CT_SYSADMIN) Then Return True
                Return fAviso("Senha do administrador incorreta!", "Senha do Administrador")
            Catch ex As Exception
                Return fAviso(ex.Message, "Senha do Administrador")
            End Try
        End Function

        ''' <summary>
        ''' Password rules of the options: length from option 1 (6..10) to 10, complexity option 8
        ''' (1 letters and digits, 2 also a symbol), and none of the last option-2 passwords.
        ''' </summary>
        Public Function CR_ValidaSenha(pSenha As String, Optional pUsuario As String = CT_SYSADMIN) As Boolean
            Const titulo As String = "Validação da Senha"
            Try
                Dim minimo As Integer = fOpcao(1)
                If minimo < 6 OrElse minimo > 10 Then minimo = 6
                If Len(pSenha) < minimo OrElse Len(pSenha) > 10 Then Return fAviso("A senha deve ter de " & minimo & " a 10 caracteres!", titulo)
                Dim complexidade As Integer = fOpcao(8)
                If complexidade >= 1 AndAlso Not (pSenha.Any(AddressOf Char.IsLetter) AndAlso pSenha.Any(AddressOf Char.IsDigit)) Then
                    Return fAviso("A senha deve conter letras e números!", titulo)
                End If
                If complexidade >= 2 AndAlso pSenha.All(AddressOf Char.IsLetterOrDigit) Then Return fAviso("A senha deve conter letras, números e símbolos!", titulo)
                Dim n As Integer = fOpcao(2)
                If n > 0 Then
                    Dim usadas As New List(Of String) From {fSenhaAtual(pUsuario)}
                    Dim rs As ADODB.Recordset = CR_fSQL("SELECT Senha FROM SIS_USUARIO_SENHA WHERE CodUsuario = ? ORDER BY DataHora DESC", pUsuario)
                    Do While Not rs.EOF AndAlso usadas.Count < n
                        If Not usadas.Contains(CR_fCampo(rs, "Senha")) Then usadas.Add(CR_fCampo(rs, "Senha"))
                        rs.MoveNext()
                    Loop
                    If usadas.Contains(CR_EncriptaSenha(pSenha)) Then Return fAviso("A nova senha não pode repetir as últimas " & n & " senhas!", titulo)
                End If
                Return True
            Catch ex As Exception
                Return fAviso(ex.Message, titulo)
            End Try
        End Function

        Private Shared Sub sGuardaHistorico(pUsuario As String, pSenhaCripto As String)
            CR_fSQL("INSERT INTO SIS_USUARIO_SENHA (CodUsuario, DataHora, Senha) VALUES (?, ?, ?)", pUsuario, Now, pSenhaCripto)
        End Sub

        ''' <summary>Stores SYSADMIN's new password (already hashed).</summary>
        Public Function CR_TrocaSenhaSysAdm(pSenhaCripto As String) As Boolean
            Try
                CR_fSQL("DELETE FROM SIS_SYSADMIN")
                CR_fSQL("INSERT INTO SIS_SYSADMIN (Senha) VALUES (?)", pSenhaCripto)
                sGuardaHistorico(CT_SYSADMIN, pSenhaCripto)
                Return True
            Catch ex As Exception
                Return fAviso(ex.Message, "Senha do Administrador")
            End Try
        End Function

        ''' <summary>
        ''' The logged user changes their own password: 1 changed, 0 not. Outside a forced change the
        ''' user's minimum validity (days since the last change) applies.
        ''' </summary>
        Public Function CR_TrocaSenha(pUsuario As String, Optional pObrigatoria As Boolean = False) As Short
            Try
                Dim ultima As Date? = fUltimaTroca(pUsuario)
                Dim rs As ADODB.Recordset = CR_fSQL("SELECT SenhaValidadeMinima FROM SIS_USUARIO WHERE Codigo = ?", pUsuario)
                Dim minima As Integer = If(rs.EOF, 0, CInt(Val(CR_fCampo(rs, "SenhaValidadeMinima"))))
                If Not pObrigatoria AndAlso minima > 0 AndAlso ultima.HasValue AndAlso ultima.Value.AddDays(minima) > Now Then
                    fAviso("A senha só pode ser trocada " & minima & " dia(s) após a última troca!", "Altera a Senha")
                    Return 0
                End If
                Using dlg As New FrmTrocaSenha
                    Do
                        dlg.txSenhaAtual.Text = "" : dlg.txSenhaNova.Text = "" : dlg.txConfirma.Text = ""
                        dlg.ActiveControl = dlg.txSenhaAtual
                        If dlg.ShowDialog() <> DialogResult.OK Then Return 0
                        Dim nova As String = dlg.txSenhaNova.Text
                        If CR_EncriptaSenha(dlg.txSenhaAtual.Text) <> fSenhaAtual(pUsuario) Then
                            fAviso("Senha atual incorreta!", "Altera a Senha")
                        ElseIf Trim(nova) = "" Then
                            CR77Lib.oErr.CR_ExibeErros(520, "", MsgBoxStyle.Critical, "Crítica", 1)
                        ElseIf nova <> dlg.txConfirma.Text Then
                            CR77Lib.oErr.CR_ExibeErros(1042, "", MsgBoxStyle.Critical, "Crítica", 1)
                        ElseIf CR_ValidaSenha(nova, pUsuario) Then
                            Dim cripto As String = CR_EncriptaSenha(nova)
                            CR_fSQL("UPDATE SIS_USUARIO SET Senha = ?, SenhaTrocaProxAcesso = 0 WHERE Codigo = ?", cripto, pUsuario)
                            sGuardaHistorico(pUsuario, cripto)
                            CR77Lib.oAudit.CR_Registra("Alteração de Senha do Usuário " & pUsuario)
                            Return 1
                        End If
                    Loop
                End Using
            Catch ex As Exception
                fAviso(ex.Message, "Altera a Senha")
                Return 0
            End Try
        End Function

        ''' <summary>
        ''' Unlocks the module after an inactivity or hour lock: asks the locked user's password again.
        ''' Nothing when cancelled or refused (the caller asks again on its next tick).
        ''' </summary>
        Public Function CR_LoginGerenciadorInterno(pUsuario As String, pSysAdmin As Boolean) As CRPerfil
            ' The caller's timer keeps ticking while the dialog is open: one dialog at a time.
            If mDesbloqueando Then Return Nothing
            mDesbloqueando = True
            Try
                Using dlg As New FrmLogin("Módulo bloqueado - " & CR77Lib.CR_vModulo(HSIS.NroModulo).Nome)
                    dlg.txUsuario.Text = If(pSysAdmin, CT_SYSADMIN, pUsuario)
                    dlg.txUsuario.Enabled = False
                    dlg.ActiveControl = dlg.txSenha
                    Dim sessao As CRSessao = Nothing
                    If dlg.ShowDialog() <> DialogResult.OK OrElse fAutentica(dlg.txUsuario.Text, dlg.txSenha.Text, sessao) <> 0 Then Return Nothing
                    Return New CRPerfil With {.CR_UserNomeNivel = If(sessao.SysAdmin, "Admin. Interno", If(sessao.Nivel = 0, "Supervisor", "Operador"))}
                End Using
            Catch
                Return Nothing
            Finally
                mDesbloqueando = False
            End Try
        End Function

        ''' <summary>
        ''' Checks user and password: 0 accepted (pSessao filled), 1 refused (the invalid attempt is
        ''' counted), 2 user disabled or error. Tells the user why it refuses.
        ''' </summary>
        Friend Function fAutentica(pUsuario As String, pSenha As String, ByRef pSessao As CRSessao) As Short
            Const titulo As String = "Login"
            pSessao = Nothing
            Try
                Dim cripto As String = CR_EncriptaSenha(pSenha)
                Dim codigo As String = CT_SYSADMIN
                Dim rs As ADODB.Recordset = Nothing
                If UCase(Trim(pUsuario)) <> CT_SYSADMIN Then
                    rs = CR_fSQL("SELECT * FROM SIS_USUARIO WHERE UPPER(Codigo) = ?", UCase(Trim(pUsuario)))
                    If rs.EOF Then Return fRecusa("")
                    codigo = CR_fCampo(rs, "Codigo")
                    If Val(CR_fCampo(rs, "Situacao")) <> 0 Then
                        fAviso("Usuário desativado!", titulo)
                        Return 2
                    End If
                End If
                If cripto <> fSenhaAtual(codigo) Then Return fRecusa(codigo)
                pSessao = New CRSessao With {.Codigo = codigo}
                If rs Is Nothing Then
                    pSessao.SysAdmin = True
                    pSessao.Nivel = 0
                    pSessao.Privilegio = "1111"
                    Return 0
                End If
                ' Level and privileges from the user's enabled profiles: a supervisor profile
                ' (Supervisor = 0) grants everything; otherwise each granted digit counts.
                Dim priv() As Char = "0000".ToCharArray()
                Dim rp As ADODB.Recordset = CR_fSQL("SELECT P.Supervisor, P.Privilegios FROM SIS_USUARIO_PERFIL U INNER JOIN SIS_PERFIL P ON P.Codigo = U.CodPerfil WHERE U.CodUsuario = ? AND (P.Desabilitado IS NULL OR P.Desabilitado = 0)", codigo)
                Do While Not rp.EOF
                    If CR_fCampo(rp, "Supervisor") = "0" Then pSessao.Nivel = 0
                    Dim p As String = Left(CR_fCampo(rp, "Privilegios") & "0000", 4)
                    For i As Integer = 0 To 3
                        If p(i) = "1"c Then priv(i) = "1"c
                    Next
                    rp.MoveNext()
                Loop
                pSessao.Privilegio = If(pSessao.Nivel = 0, "1111", New String(priv))
                ' A new password is due at this access, or the temporary one has expired.
                Dim prazo As Integer = CInt(Val(CR_fCampo(rs, "SenhaPrazoValidade")))
                Dim ultima As Date? = fUltimaTroca(codigo)
                pSessao.Trocar = Val(CR_fCampo(rs, "SenhaTrocaProxAcesso")) = 1 OrElse
                    (Val(CR_fCampo(rs, "SenhaTipoValidade")) = 0 AndAlso prazo > 0 AndAlso ultima.HasValue AndAlso ultima.Value.AddDays(prazo) < Now)
                Return 0
            Catch ex As Exception
                fAviso(ex.Message, titulo)
                Return 2
            End Try
        End Function

        Private Shared Function fRecusa(pCodigo As String) As Short
            If pCodigo <> "" Then
                sGarantaAcesso(pCodigo)
                CR_fSQL("UPDATE SIS_USUARIO_ACESSO SET TentativasInvalidas = TentativasInvalidas + 1 WHERE CodUsuario = ?", pCodigo)
            End If
            fAviso("Usuário ou senha inválidos!", "Login")
            Return 1
        End Function

        Private Shared Sub sGarantaAcesso(pCodigo As String)
            If CR_fSQL("SELECT CodUsuario FROM SIS_USUARIO_ACESSO WHERE CodUsuario = ?", pCodigo).EOF Then
                CR_fSQL("INSERT INTO SIS_USUARIO_ACESSO (CodUsuario, TentativasInvalidas, TentativasAnterior) VALUES (?, 0, 0)", pCodigo)
            End If
        End Sub

        ''' <summary>Records a successful access; the one before it becomes the "last access" shown.</summary>
        Friend Shared Sub sRegistraAcesso(pCodigo As String)
            sGarantaAcesso(pCodigo)
            CR_fSQL("UPDATE SIS_USUARIO_ACESSO SET DataHoraAnterior = DataHora, EstacaoAnterior = NomeEstacao, TentativasAnterior = TentativasInvalidas, " &
                    "DataHora = ?, NomeEstacao = ?, TentativasInvalidas = 0 WHERE CodUsuario = ?", Now, HSIS.NomeEstacao, pCodigo)
        End Sub

    End Class

End Namespace
