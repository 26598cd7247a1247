''' <summary>
''' Start-up chain and session: configuration, connection, login, boot-up, logout. Every library
''' object works on the connection kept in HSIS.BDConexao (HSIS.BDClasse its database type).
''' </summary>
Partial Public Module CR77LibLogin

    Public oLogin As New CRLgnMgr80.CRGerenciadorLogin
    Friend mCfgApp As CRCfgMgr80.CRCfgAplicativo
    Friend mCfgCnx As CRCfgMgr80.CRCfgConexao

    Private Function fPasta(pPasta As String) As String
        pPasta = Trim(pPasta)
        Return If(pPasta.EndsWith("\") OrElse pPasta.EndsWith("/"), pPasta, pPasta & IO.Path.DirectorySeparatorChar)
    End Function

    ''' <summary>
    ''' Reads the configuration of HSIS.VERSAO (CRCfgMgr80) into HSIS; False when it has no system
    ''' folder yet.
    ''' </summary>
    Public Function CR_f77BuscaConfiguracao() As Boolean
        Try
            Dim mgr As New CRCfgMgr80.CRGerenciadorConfiguracao
            Dim raiz As String = IO.Path.GetPathRoot(AppDomain.CurrentDomain.BaseDirectory)
            HSIS.NomeEstacao = Environment.MachineName
            HSIS.Drive = If(raiz Like "?:*", Left(raiz, 2), "")
            mCfgCnx = mgr.CR_CarregaCfgConexao(HSIS.VERSAO)
            mCfgApp = mgr.CR_CarregaCfgAplicativo(HSIS.VERSAO)
            If mCfgApp Is Nothing OrElse Trim(mCfgApp.CR_DirSistema) = "" Then Return False
            HSIS.DiretorioRoot = fPasta(mCfgApp.CR_DirSistema)
            HSIS.DiretorioTemp = fPasta(If(Trim(mCfgApp.CR_DirTemp) = "", mCfgApp.CR_DirSistema, mCfgApp.CR_DirTemp))
            HSIS.MostraTituloTBar = (mCfgApp.CR_MostraTituloToolbar = 1)
            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>The ADO connection string of a connection record.</summary>
    Friend Function CR_fMontaConexao(pReg As CRCfgMgr80.CRRegConexao) As String
        Dim s As String
        If pReg.Metodo = 0 Then
            s = "DSN=" & pReg.FonteDados
        Else
            Select Case pReg.TipoBD
                Case 0 : s = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & pReg.PathBD
                Case 1 : s = "Provider=OraOLEDB.Oracle;Data Source=" & pReg.FonteDados & If(pReg.OleDBNET = 1, ";OLEDB.NET=True", "")
                Case 2 : s = "Provider=SQLOLEDB;Data Source=" & pReg.Servidor & ";Initial Catalog=" & pReg.FonteDados
                Case 3 : s = "Provider=PostgreSQL;Data Source=" & pReg.Servidor & ";Initial Catalog=" & pReg.FonteDados
                Case Else : s = "Provider=SAP HANA;Data Source=" & pReg.Servidor & ";Initial Catalog=" & pReg.FonteDados
            End Select
            s &= ";Persist Security Info=" & (pReg.PersistSecInfo = 1).ToString()
        End If
        If pReg.Trusted Then Return s & ";Integrated Security=SSPI"
        Return s & ";User ID=" & pReg.UserID & ";Password=" & pReg.UserPWD
    End Function

    ''' <summary>
    ''' Opens the default active record of the "Arquivo de Segurança" (&lt;system folder&gt;Bin) as
    ''' HSIS.BDConexao. The caller passes defaults only.
    ''' </summary>
    Public Function CR_f77AbreConexao(pIndice As Short, pPergunta As Boolean, pClasse As Short, pReconecta As Boolean, pUsuario As String, pSenha As String) As Boolean
        Try
            Dim mgr As New CRCfgMgr80.CRRegConexaoMgr With {.DirSistema = IO.Path.Combine(HSIS.DiretorioRoot, "Bin")}
            Dim reg As CRCfgMgr80.CRRegConexao = mgr.BuscaRegistros(True).Cast(Of CRCfgMgr80.CRRegConexao).FirstOrDefault(Function(r) r.DSNDefault = 1)
            If reg Is Nothing Then
                oErr.CR_ExibeErros(-1, "Não há conexão padrão ativa no Arquivo de Segurança (" & IO.Path.Combine(mgr.DirSistema, CRCfgMgr80.CRRegConexaoMgr.CR_ARQUIVO) & ")!", MsgBoxStyle.Critical, "Abertura da Conexão", 2)
                Return False
            End If
            Dim cnx As New ADODB.Connection
            cnx.Open(CR_fMontaConexao(reg))
            HSIS.BDConexao = cnx
            HSIS.BDClasse = reg.TipoBD
            HSIS.BDDSN = reg.FonteDados
            HSIS.BDCnxStrRelat = If(mCfgCnx IsNot Nothing AndAlso mCfgCnx.CR_DSNRelatorios <> "",
                "DSN=" & mCfgCnx.CR_DSNRelatorios & ";User ID=" & reg.UserID & ";Password=" & reg.UserPWD, cnx.ConnectionString)
            CR_oRegConexao = reg
            Return True
        Catch ex As Exception
            oErr.CR_ExibeErros(Err.Number, ex.Message, MsgBoxStyle.Critical, "Abertura da Conexão", 0)
            Return False
        End Try
    End Function

    ''' <summary>There is no update service: the program is always up to date (0).</summary>
    Public Function CR_f77VerificaAtualizacao() As Short
        Return 0
    End Function

    ''' <summary>
    ''' The login dialog: user and password until accepted, cancelled or the attempts of option 9/4
    ''' run out. A password due for change must be changed first. Fills the HSIS user fields.
    ''' </summary>
    Public Function CR_f77Login(pExibeTela As Boolean, pReservado As Boolean, pUsuario As String) As Boolean
        Try
            Dim limite As Integer = CRLgnMgr80.CRGerenciadorLogin.fOpcao(4)
            Dim tentativas As Integer
            Dim sessao As CRLgnMgr80.CRSessao = Nothing
            Using dlg As New CRLgnMgr80.FrmLogin("Login - " & CR_vModulo(HSIS.NroModulo).Nome)
                dlg.txUsuario.Text = If(pUsuario <> "", pUsuario, If(mCfgCnx Is Nothing, "", mCfgCnx.CR_DefaultUserID))
                Do
                    dlg.txSenha.Text = ""
                    dlg.ActiveControl = If(dlg.txUsuario.Text = "", dlg.txUsuario, dlg.txSenha)
                    If dlg.ShowDialog() <> DialogResult.OK Then Return False
                    Select Case oLogin.fAutentica(dlg.txUsuario.Text, dlg.txSenha.Text, sessao)
                        Case 0 : Exit Do
                        Case 2 : Return False
                    End Select
                    tentativas += 1
                    If limite > 0 AndAlso tentativas >= limite Then
                        oErr.CR_ExibeErros(-1, "Número máximo de tentativas de acesso excedido!", MsgBoxStyle.Critical, "Login", 2)
                        Return False
                    End If
                Loop
            End Using
            If sessao.Trocar Then
                oErr.CR_ExibeErros(-1, "Sua senha expirou ou deve ser trocada neste acesso.", MsgBoxStyle.Information, "Login", 2)
                If oLogin.CR_TrocaSenha(sessao.Codigo, True) <> 1 Then Return False
            End If
            CRLgnMgr80.CRGerenciadorLogin.sRegistraAcesso(sessao.Codigo)
            HSIS.UsrNome = sessao.Codigo
            HSIS.SysAdmin = sessao.SysAdmin
            HSIS.UsrNivel = sessao.Nivel
            HSIS.UsrPrivilegioNivel = sessao.Privilegio
            Return True
        Catch ex As Exception
            oErr.CR_ExibeErros(Err.Number, ex.Message, MsgBoxStyle.Critical, "Login", 0)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' After login: the station number, the audit trail switch (option 9/11) and the optional
    ''' modules' keys.
    ''' </summary>
    Public Function CR_f77BootUp() As Boolean
        Try
            If Not CR_fConectado() Then Return False
            Dim n As Integer = 0
            For Each c As Char In UCase(HSIS.NomeEstacao)
                n = (n * 31 + AscW(c)) Mod 32749
            Next
            HSIS.NroEstacao = CShort(n + 1)
            Dim s As String = ""
            oFAD.CR_fGetOpcaoModulo(9, 11, s)
            HSIS.GeraTrilha = (s = "1")
            oAudit.CR_aNroModulo = HSIS.NroModulo
            For Each m As CRLicMgr80.CRChaveModulo In oLicMgr.CR_Modulos()
                If m.CR_Modulo >= 1 AndAlso m.CR_Modulo <= 32 Then CR_vModulo(m.CR_Modulo).Chave = m.CR_ChaveAcesso
            Next
            Return True
        Catch ex As Exception
            oErr.CR_ExibeErros(Err.Number, ex.Message, MsgBoxStyle.Critical, "Inicialização", 0)
            Return False
        End Try
    End Function

    ''' <summary>The program's folder must exist.</summary>
    Public Function CR_f76GetDadosPrograma(pCaminho As String, pNomeExe As String) As Boolean
        Return IO.Directory.Exists(pCaminho)
    End Function

    ''' <summary>
    ''' Ends the user's session (station entry and user fields). The connection, the module and the
    ''' audit stay usable for the "Logout" row written next.
    ''' </summary>
    Public Sub CR_s77LogOut()
        If HSIS.UsrNome <> "" Then oModObj.CR_f77RemoveEntradaModulo(HSIS.UsrNome, HSIS.NomeEstacao, HSIS.NroModulo)
        oAudit.mUsrEncerrado = HSIS.UsrNome
        HSIS.UsrNome = ""
        HSIS.SysAdmin = False
        HSIS.UsrNivel = 0
        HSIS.UsrPrivilegioNivel = ""
    End Sub

End Module
