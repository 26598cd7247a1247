''' <summary>One entry of CR_vModulo: a module of the product line.</summary>
Public Class TD_Modulo
    Public Nome As String = ""
    Public Opcional As Boolean
    Public Chave As Integer
    Public Ticado As Boolean
End Class

''' <summary>
''' The maker's general library: the global objects, the module table and the helpers the program
''' calls unqualified or as CR77Lib.x.
''' </summary>
Public Module CR77Lib

    ' Modules 1..32; filled here, since the logout audit reads them before any connection exists.
    Public CR_vModulo() As TD_Modulo = CR_fMontaModulos()
    Public CR_oRegConexao As CRCfgMgr80.CRRegConexao
    Public gsCommand As String = ""

    ' Inactivity and hour-restriction lock (MDIGen's timer).
    Public I_TempoMaxInatividade As Integer
    Public I_RestricaoHorario As Short
    Public I_ModBloqInatRestAcesso As Boolean
    Public I_TempoAnterior As Integer
    Public I_ProcGeracaoAtivo As Integer

    Public oErr As New CR77Erros
    Public oAudit As New CR77Auditoria
    Public oFAD As New CR77FAD
    Public oModObj As New CR77ModObj
    Public oSQL As New CR77SQL
    Public oLib As New CR77Biblioteca
    Public oProgresso As New CR77Progresso
    Public oCustomMgr As New CRCustom80.CRGerenciadorCustomizacao
    Public oLicMgr As New CRLicMgr80.CRGerenciadorLicenca
    Public oSegMgr As New CRSegMgr80.CRGerenciadorSeguranca

    Private mCaminhoAjuda As String = ""

    Private Function CR_fMontaModulos() As TD_Modulo()
        Dim nomes() As String = {"", "Cadastros Gerais", "Benefícios Flexíveis", "Cargos, Salários e Benef. Básicos",
            "Registro de Pessoal", "Recrutamento e Seleção", "Remuneração", "Saúde Ocupacional", "Treinamento",
            "Gerenciador do Sistema", "Currículos", "Gerenciador de Regras", "Contabilização e Rateio", "Rotinas Anuais",
            "Navegador", "Administração Avançada de RH", "Gerador de Relatórios", "Processos Judiciais",
            "Avaliação de Desempenho", "Previdência Social", "Controle Eletrônico do Ponto", "Dicionário de Dados",
            "Indicadores", "", "", "", "", "", "", "", "Portal", "PontoWeb", "eSocial"}
        Dim opcionais() As Integer = {2, 5, 7, 8, 10, 15, 17, 18, 20, 22, 30, 31, 32}
        Dim v(32) As TD_Modulo
        For i As Integer = 0 To 32
            v(i) = New TD_Modulo With {.Nome = nomes(i), .Opcional = Array.IndexOf(opcionais, i) >= 0}
        Next
        Return v
    End Function

    ''' <summary>
    ''' Does the 4-character privilege string (Acesso, Inclusão/Alteração, Exclusão, Execução; "1" =
    ''' granted, right-padded with "0") grant pTipo? Supervisor needs all four. SysAdmin and an
    ''' unfilled string (P_Priv is filled only for control users) pass. pModo 0 tells the user why.
    ''' </summary>
    Public Function CR_f76ChecaUsrPriv(pPrivilegio As String, pTipo As CRSegMgr80.crEnumPrivilegios, pModo As Short) As Boolean
        If HSIS.SysAdmin OrElse pPrivilegio = "" Then Return True
        Dim priv As String = Left(pPrivilegio & "0000", 4)
        Dim ok As Boolean
        If pTipo = CRSegMgr80.crEnumPrivilegios.CRPrivSupervisor Then
            ok = (priv = "1111")
        ElseIf pTipo >= CRSegMgr80.crEnumPrivilegios.CRLSEGPrivConsulta AndAlso pTipo <= CRSegMgr80.crEnumPrivilegios.crPrivExecucao Then
            ok = (Mid(priv, pTipo, 1) = "1")
        End If
        If Not ok AndAlso pModo = 0 Then
            oErr.CR_ExibeErros(-1, "Usuário sem privilégio para esta operação!", MsgBoxStyle.Exclamation, "Acesso", 2)
        End If
        Return ok
    End Function

    ''' <summary>
    ''' The module's name when it is installed, else "". An optional module is installed only with a
    ''' valid access key; the key algorithm is the maker's and is not reproduced, so none validates.
    ''' </summary>
    Public Function CR_f76ExisteModulo(pNroModulo As Short) As String
        If pNroModulo < 1 OrElse pNroModulo > 32 Then Return ""
        With CR_vModulo(pNroModulo)
            If Not .Opcional OrElse oLib.CR_f77ValidaChaveAtivacao(CStr(pNroModulo), 77, .Chave) Then Return .Nome
        End With
        Return ""
    End Function

    ''' <summary>Full name of a report file: &lt;system folder&gt;Relatorios\&lt;name&gt;.rpt.</summary>
    Public Function CR_f76MontaNomeExterno(pNome As String, pFlag As Boolean, pNro As Short) As String
        Return IO.Path.Combine(HSIS.DiretorioRoot, "Relatorios", pNome & ".rpt")
    End Function

    ''' <summary>Shows a runtime error by number.</summary>
    Public Sub CR_sExibeMsg(pNumero As Integer, pLocal As String)
        oErr.CR_ExibeErros(pNumero, ErrorToString(pNumero), MsgBoxStyle.Critical, pLocal, 0)
    End Sub

    ''' <summary>Shows the error held by the Err object.</summary>
    Public Sub CR_s77ExibeMsg(pErr As ErrObject, pLocal As String)
        oErr.CR_ExibeErros(pErr.Number, pErr.Description, MsgBoxStyle.Critical, pLocal, 0)
    End Sub

    ''' <summary>Closes the progress window.</summary>
    Public Sub CR_sResetProgresso()
        oProgresso.CR_Termina()
    End Sub

    ''' <summary>NULL, Nothing or "" give 0; anything else its numeric value.</summary>
    Public Function IsDBNullToDouble(pValor As Object) As Double
        If pValor Is Nothing OrElse TypeOf pValor Is DBNull Then Return 0
        Return Val(CStr(pValor))
    End Function

    ''' <summary>F1 anywhere on the form opens the program's help file.</summary>
    Public Sub setaHelpContextID(pForm As Form)
        Try
            AddHandler pForm.HelpRequested, Sub(s, e)
                                                CR_s77ObtemAjuda(mCaminhoAjuda)
                                                e.Handled = True
                                            End Sub
        Catch
        End Try
    End Sub

    ''' <summary>Full path of the help file, in the system folder.</summary>
    Public Function CR_f76SetCaminhoAjuda(pArquivo As String) As String
        Try
            mCaminhoAjuda = IO.Path.Combine(HSIS.DiretorioRoot, pArquivo)
        Catch
            mCaminhoAjuda = pArquivo
        End Try
        Return mCaminhoAjuda
    End Function

    ''' <summary>Opens the help file with the system's viewer; says so when there is none.</summary>
    Public Sub CR_s77ObtemAjuda(pArquivo As String)
        Try
            Process.Start(New ProcessStartInfo(pArquivo) With {.UseShellExecute = True})
        Catch ex As Exception
            oErr.CR_ExibeErros(-1, "Não foi possível abrir a ajuda " & pArquivo & ":" & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, "Ajuda", 2)
        End Try
    End Sub

    ''' <summary>
    ''' Asks before the module closes when the configuration says so ("Confirma encerramento do
    ''' módulo"); non-zero cancels the close.
    ''' </summary>
    Public Function CR_f76ConfirmaEncerramento() As Short
        Try
            If CR77LibLogin.mCfgApp Is Nothing OrElse CR77LibLogin.mCfgApp.CR_ConfEncerraModulo <> "1" Then Return 0
            If VBLibrary.VB6Methods.MsgBox6("Confirma o encerramento do " & CR_vModulo(HSIS.NroModulo).Nome & "?",
                    MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Encerramento") = MsgBoxResult.Yes Then Return 0
            Return 1
        Catch
            Return 0
        End Try
    End Function

End Module
