Option Strict Off
Option Explicit On
'-----------------------------------------------------------------------------
' MODULO: G_GEN
'-----------------------------------------------------------------------------
Module G_GEN

    Public G_fLoginOK As Boolean
    Public G_sCodPerfil As String = ""
    Public G_sNomePerfil As String = ""
    Public G_sPrivPerfil As String = ""
    Public G_sExecSP As String = ""
    Public G_sUsrID As String = "" 'Codigo do usu?rio
    Public G_sCodEmp As String = ""
    Public G_sNomeEmp As String = ""
    Public G_sNomeFilial As String = ""
    Public G_sCodLot As String = ""
    Public G_sNroLicenca As String = ""
    Public G_iCodFilial As Short
    Public G_usrCodigo As String = ""
    Public G_usrNome As String = ""
    Public G_UsrNomeNivel As String = ""
    Public G_usrPrivNivel As String = ""
    Public G_iUsrTlAtiva As Short

    Public PerfilSistema As Boolean
    Public PerfilControle As Boolean
    Public UsuariosSistema As Boolean
    Public UsuariosControle As Boolean
    Public P_Priv As TD_Privilegio
    Public P_Rec() As TD_Recurso
    Public G_iTipoOper As Short
    Public G_iTipoPerfil As Short
    Public G_iNroEstTrab As Short 'Numero de estacoes de trabalho simultaneas
    Public G_iEstAtual As Short 'Estacao de trabalho atual
    Public G_TamMinSenha As Short
    Public G_UltNSenha As Short
    Public G_UsuarioControle As Short
    Public G_NroTentativasAcesso As Short
    Public G_NroAcessosSimultaneos As Short
    Public G_TempoMaximoInatividade As Short
    Public G_TempoMaximoSemAcesso As Short
    Public G_ComplexidadeSenha As Short
    Public G_RegistroUltimoAcesso As Short
    Public G_RestricaoHorario As Short
    Public G_usrNivelAcc As Short
    Public G_fPrivAlterado As Boolean 'False

    Public CA_iMnuManut As Short
    Public CA_iMnuConfig As Short
    Public Rstk() As TD_RecStack

    '-----------------------------------------------------------------------------
    'Configuração do Formulario principal
    '-----------------------------------------------------------------------------
    Public CF_iTimeOut As Short
    Public CF_sDataFrmt As String = ""

    '-----------------------------------------------------------------------------
    'Informações dos Objetos ADM
    '-----------------------------------------------------------------------------
    Public TbNomParam() As String
    Public TbContParam() As String
    Public P_insNroSeql As Short
    Public P_insModoOperacao As Short
    Public P_insCodRetorno As Short
    Public G_TipoUsuario As Short
    Public G_sCodUsuario As String = ""
    Public G_sNomeUsuario As String = ""
    Public P_insNomeParam As String = ""
    Public P_insContParam As String = ""

    '-----------------------------------------------------------------------------
    'Objetos Gerenciadores das Opções
    '-----------------------------------------------------------------------------
    Public oOpcMgr As New CROpcMgr80.CRGerenciadorOpcoes

    '-----------------------------------------------------------------------------
    '   Esta funcao verifica se o usuario possui privilegios de acesso a area administrativa
    '-----------------------------------------------------------------------------
    Public Function G_fVerificaAcesso() As Boolean
        On Error Resume Next
        Dim dir As New CRSegMgr80.RecursoSistema
        Dim Cont As Short
        Dim iNoAcesso As Short


        'Inicializa variaveis
        G_fVerificaAcesso = True
        PerfilSistema = True
        PerfilControle = True
        UsuariosSistema = True
        UsuariosControle = True

        If Not CR77LibLogin.HSIS.SysAdmin Then
            If G_UsuarioControle Then
                ReDim P_Rec(16)
                For Cont = 0 To 15
                    P_Rec(Cont).Privilegio = CR77LibLogin.HSIS.UsrPrivilegioNivel
                    VBLibrary.VB6Methods.DoEvents6()
                Next Cont
                VBLibrary.VB6Methods.DoEvents6()

                'Associaciona o ID do Recurso ao seu Privilegio
                P_Rec(0).CodRecurso = "CADASTRO"
                P_Rec(1).CodRecurso = "PERFILSIST"
                P_Rec(2).CodRecurso = "PERFILCTRL"
                P_Rec(3).CodRecurso = "USUARIOSIS"
                P_Rec(4).CodRecurso = "USUARIOCTR"
                P_Rec(5).CodRecurso = "RECURSOS"
                P_Rec(6).CodRecurso = "CONFIG"
                P_Rec(7).CodRecurso = "CONFIGSIST"
                P_Rec(8).CodRecurso = "LICENSAUSO"
                P_Rec(9).CodRecurso = "INICSIST"
                P_Rec(10).CodRecurso = "SEGURANCA"
                P_Rec(11).CodRecurso = "AUDITORIA"
                P_Rec(12).CodRecurso = "SENHAADM"
                P_Rec(13).CodRecurso = "CUSTOM"
                P_Rec(14).CodRecurso = "REGISTRO"
                P_Rec(15).CodRecurso = "OPCOES"

                'Inicializa o Gerenciador de Segurança
                With dir
                    .CustomID = CR77LibLogin.HSIS.CustomID
                    .NroModulo = CR77LibLogin.HSIS.NroModulo
                    .CodUsuario = CR77LibLogin.HSIS.UsrNome
                    .BuscaRecurso(CRSegMgr80.crEnumModoBusca.CRSADMBuscaTree)
                    If .Retorno = CRSegMgr80.crEnumRetorno.CRSADMRetornoEmptySet Then
                        'N?o possui nenhum recurso compativel para esta opcao
                        G_fVerificaAcesso = False
                        GoTo G_fVerificaAcessoFim
                    End If
                    Do While .Retorno = CRSegMgr80.crEnumRetorno.CRSADMRetornoOK
                        Select Case .ItemID
                            Case "CADASTRO"
                                P_Rec(0).Privilegio = .PrivilegioIndividual
                            Case "PERFILSIST"
                                P_Rec(1).Privilegio = .PrivilegioIndividual
                            Case "PERFILCTRL"
                                P_Rec(2).Privilegio = .PrivilegioIndividual
                            Case "USUARIOSIS"
                                P_Rec(3).Privilegio = .PrivilegioIndividual
                            Case "USUARIOCTR"
                                P_Rec(4).Privilegio = .PrivilegioIndividual
                            Case "RECURSOS"
                                P_Rec(5).Privilegio = .PrivilegioIndividual
                            Case "CONFIG"
                                P_Rec(6).Privilegio = .PrivilegioIndividual
                            Case "CONFIGSIST"
                                P_Rec(7).Privilegio = .PrivilegioIndividual
                            Case "LICENSAUSO"
                                P_Rec(8).Privilegio = .PrivilegioIndividual
                            Case "INICSIST"
                                P_Rec(9).Privilegio = .PrivilegioIndividual
                            Case "SEGURANCA"
                                P_Rec(10).Privilegio = .PrivilegioIndividual
                            Case "AUDITORIA"
                                P_Rec(11).Privilegio = .PrivilegioIndividual
                            Case "SENHAADM"
                                P_Rec(12).Privilegio = .PrivilegioIndividual
                            Case "CUSTOM"
                                P_Rec(13).Privilegio = .PrivilegioIndividual
                            Case "REGISTRO"
                                P_Rec(14).Privilegio = .PrivilegioIndividual
                            Case "OPCOES"
                                P_Rec(15).Privilegio = .PrivilegioIndividual
                        End Select
                        .BuscaProximo(CRSegMgr80.crEnumModoBusca.CRSADMBuscaTree)
                        VBLibrary.VB6Methods.DoEvents6()
                    Loop
                End With

                'Verificando os privilegios baseados nas permissoes do usuario
                For Cont = 0 To 15
                    Select Case P_Rec(Cont).CodRecurso
                        'Menu CADASTROS
                        Case "CADASTRO"
                            If Not CR_f76ChecaUsrPriv(P_Rec(Cont).Privilegio, CRSegMgr80.crEnumPrivilegios.CRLSEGPrivConsulta, 1) Then
                                MDIGen.mnuCadastros.Enabled = False
                                iNoAcesso = 1
                            Else
                                iNoAcesso = 0
                            End If

                            'Perfil do Usuario do Sistema
                        Case "PERFILSIST"
                            If iNoAcesso = 0 Then
                                P_Priv.PerfilSist = P_Rec(Cont).Privilegio
                                If Not CR_f76ChecaUsrPriv(P_Priv.PerfilSist, CRSegMgr80.crEnumPrivilegios.CRLSEGPrivConsulta, 1) Then
                                    PerfilSistema = False
                                End If
                            Else
                                MDIGen.Toolbar.Buttons("PERFIL").Enabled = False
                            End If

                            'Perfil do Usuario de Controle
                        Case "PERFILCTRL"
                            If iNoAcesso = 0 Then
                                P_Priv.PerfilCtrl = P_Rec(Cont).Privilegio
                                If Not CR_f76ChecaUsrPriv(P_Priv.PerfilCtrl, CRSegMgr80.crEnumPrivilegios.CRLSEGPrivConsulta, 1) Then
                                    PerfilControle = False
                                End If
                            Else
                                MDIGen.Toolbar.Buttons("PERFIL").Enabled = False
                            End If

                            'Usuario do Sistema
                        Case "USUARIOSIS"
                            If iNoAcesso = 0 Then
                                P_Priv.UsuariosSist = P_Rec(Cont).Privilegio
                                If Not CR_f76ChecaUsrPriv(P_Priv.UsuariosSist, CRSegMgr80.crEnumPrivilegios.CRLSEGPrivConsulta, 1) Then
                                    UsuariosSistema = False
                                End If
                            Else
                                MDIGen.Toolbar.Buttons("USUARIOS").Enabled = False
                            End If

                            'Usuario de Controle
                        Case "USUARIOCTR"
                            If iNoAcesso = 0 Then
                                P_Priv.UsuariosCtrl = P_Rec(Cont).Privilegio
                                If Not CR_f76ChecaUsrPriv(P_Priv.UsuariosCtrl, CRSegMgr80.crEnumPrivilegios.CRLSEGPrivConsulta, 1) Then
                                    UsuariosControle = False
                                End If
                            Else
                                MDIGen.Toolbar.Buttons("USUARIOS").Enabled = False
                            End If

                            'Recurosos
                        Case "RECURSOS"
                            If iNoAcesso = 0 Then
                                P_Priv.Recursos = P_Rec(Cont).Privilegio
                                If Not CR_f76ChecaUsrPriv(P_Priv.Recursos, CRSegMgr80.crEnumPrivilegios.CRLSEGPrivConsulta, 1) Then
                                    MDIGen.mnuCadOpc(3).Enabled = False
                                    MDIGen.Toolbar.Buttons("RECURSOS").Enabled = False
                                End If
                            Else
                                MDIGen.Toolbar.Buttons("RECURSOS").Enabled = False
                            End If

                        Case "CONFIG"
                            If Not CR_f76ChecaUsrPriv(P_Rec(Cont).Privilegio, CRSegMgr80.crEnumPrivilegios.CRLSEGPrivConsulta, 1) Then
                                MDIGen.mnuConfig.Enabled = False
                                iNoAcesso = 1
                            Else
                                iNoAcesso = 0
                            End If

                            'Configuracoes do Sistema
                        Case "CONFIGSIST"
                            If iNoAcesso = 0 Then
                                P_Priv.ConfigSist = P_Rec(Cont).Privilegio
                                If Not CR_f76ChecaUsrPriv(P_Priv.ConfigSist, CRSegMgr80.crEnumPrivilegios.CRLSEGPrivConsulta, 1) Then
                                    MDIGen.mnuConfigOpc(0).Enabled = False
                                End If
                            End If

                            'Licensa de uso
                        Case "LICENSAUSO"
                            If iNoAcesso = 0 Then
                                P_Priv.LicensaUso = P_Rec(Cont).Privilegio
                                If Not CR_f76ChecaUsrPriv(P_Priv.LicensaUso, CRSegMgr80.crEnumPrivilegios.CRLSEGPrivConsulta, 1) Then
                                    MDIGen.mnuConfigOpc(2).Enabled = False
                                End If
                            End If

                            'Inicializacao do Sistema
                        Case "INICSIST"
                            If iNoAcesso = 0 Then
                                P_Priv.InicSist = P_Rec(Cont).Privilegio
                                If Not CR_f76ChecaUsrPriv(P_Priv.InicSist, CRSegMgr80.crEnumPrivilegios.CRLSEGPrivConsulta, 1) Then
                                    MDIGen.mnuConfigOpc(4).Enabled = False
                                End If
                            End If

                        Case "SEGURANCA"
                            If Not CR_f76ChecaUsrPriv(P_Rec(Cont).Privilegio, CRSegMgr80.crEnumPrivilegios.CRLSEGPrivConsulta, 1) Then
                                MDIGen.mnuSeguranca.Enabled = False
                                iNoAcesso = 1
                            Else
                                iNoAcesso = 0
                            End If

                            'Gerenciamento de Auditoria
                        Case "AUDITORIA"
                            If iNoAcesso = 0 Then
                                P_Priv.Auditoria = P_Rec(Cont).Privilegio
                                If Not CR_f76ChecaUsrPriv(P_Priv.Auditoria, CRSegMgr80.crEnumPrivilegios.CRLSEGPrivConsulta, 1) Then
                                    MDIGen.mnuSegOpc(0).Enabled = False
                                    MDIGen.Toolbar.Buttons("AUDITORIA").Enabled = False
                                End If
                            Else
                                MDIGen.Toolbar.Buttons("AUDITORIA").Enabled = False
                            End If

                            'Senha de Administrador
                        Case "SENHAADM"
                            If iNoAcesso = 0 Then
                                P_Priv.SenhaAdm = P_Rec(Cont).Privilegio
                                If Not CR_f76ChecaUsrPriv(P_Priv.SenhaAdm, CRSegMgr80.crEnumPrivilegios.CRLSEGPrivConsulta, 1) Then
                                    MDIGen.mnuSegOpc(2).Enabled = False
                                End If
                            End If

                            'Custom
                        Case "CUSTOM"
                            If Not CR_f76ChecaUsrPriv(P_Rec(Cont).Privilegio, CRSegMgr80.crEnumPrivilegios.CRLSEGPrivConsulta, 1) Then
                                MDIGen.mnuCustom.Enabled = False
                                iNoAcesso = 1
                            Else
                                iNoAcesso = 0
                            End If

                            'Editor de Register
                        Case "REGISTRO"
                            If iNoAcesso = 0 Then
                                P_Priv.Registro = P_Rec(Cont).Privilegio
                                If Not CR_f76ChecaUsrPriv(P_Priv.Registro, CRSegMgr80.crEnumPrivilegios.CRLSEGPrivConsulta, 1) Then
                                    MDIGen.mnuCustomOpc(0).Enabled = False
                                End If
                            End If

                            'Menu OPCOES
                        Case "OPCOES"
                            If Not CR_f76ChecaUsrPriv(P_Rec(Cont).Privilegio, CRSegMgr80.crEnumPrivilegios.CRLSEGPrivConsulta, 1) Then
                                'Desabilita o menu Opcoes
                                MDIGen.mnuOpcoes.Enabled = False
                            End If
                    End Select
                    VBLibrary.VB6Methods.DoEvents6()
                Next Cont

                'Verifica apos a analise se o prefil nao pode acessar os menus de Cadastro.
                'Ex: Grupo Cadastro nao possuia itens
                If Not PerfilSistema And Not PerfilControle Then
                    MDIGen.mnuCadOpc(0).Enabled = False
                    MDIGen.Toolbar.Buttons("PERFIL").Enabled = False
                End If
                'Ex. Grupo Usuario nao possuia itens
                If Not UsuariosSistema And Not UsuariosControle Then
                    MDIGen.mnuCadOpc(1).Enabled = False
                    MDIGen.Toolbar.Buttons("USUARIOS").Enabled = False
                End If

                G_fVerificaAcesso = True
            End If
        End If

G_fVerificaAcessoFim:
        'Apaga o objeto da memória
        dir = Nothing
        VBLibrary.VB6ArrayMethods.Erase6(P_Rec)

    End Function

    Public Function G_f77GeraEmpDescritor() As Boolean
        'Objetivo:     Atualizaca da Empresa Mestre no RDC

        On Error GoTo G_GeraEmpDescritorErr
        Dim dir As New CREmpMgr80.CRGerenciadorEmpresas

        G_f77GeraEmpDescritor = False

        With dir
            .CR_BDConexao = CR77LibLogin.HSIS.BDConexao
            .CR_BDClasse = CR77LibLogin.HSIS.BDClasse
            .CR_TotalSet = True
            .CR_BuscaEmpresas()
            If .CR_Retorno = CREmpMgr80.crEnumRetorno.CRNORetornoEmptySet Then
                Exit Function
            Else
                Do While .CR_Retorno = CREmpMgr80.crEnumRetorno.CRNORetornoOK
                    If Not .CR_GeraDescritor(.CR_CodEmpresa) Then
                        Exit Function
                    End If
                    .CR_LeProximo()
                    VBLibrary.VB6Methods.DoEvents6()
                Loop
            End If
        End With

        G_f77GeraEmpDescritor = True
        Exit Function

G_GeraEmpDescritorErr:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Gera Descritor Empresa", 0)
        Resume G_GeraEmpDescritorEnd
G_GeraEmpDescritorEnd:
    End Function


    Public Sub G_s76CarregaOpcoes()
        'Nome:          G_s76CarregaOpcoes
        'Objetivo:      Carrega somente as opcoes de sistema para memoria.

        On Error Resume Next

        With oOpcMgr
            'Carrega informacoes sobre o login
            G_TamMinSenha = CShort(.CR_GetValorOpcao(1))

            'Verifica se os padroes da senha estao corretos
            If G_TamMinSenha < 6 Or G_TamMinSenha > 10 Then
                G_TamMinSenha = 6
            End If

            G_UltNSenha = CShort(.CR_GetValorOpcao(2))
            If G_UltNSenha < 0 Or G_UltNSenha > 99 Then
                G_UltNSenha = 0
            End If

            G_UsuarioControle = CShort(.CR_GetValorOpcao(3))
            G_NroTentativasAcesso = CShort(.CR_GetValorOpcao(4))
            G_NroAcessosSimultaneos = CShort(.CR_GetValorOpcao(5))
            G_TempoMaximoInatividade = CShort(.CR_GetValorOpcao(6))
            G_TempoMaximoSemAcesso = CShort(.CR_GetValorOpcao(7))
            G_ComplexidadeSenha = CShort(.CR_GetValorOpcao(8))
            G_RegistroUltimoAcesso = CShort(.CR_GetValorOpcao(9))
            G_RestricaoHorario = CShort(.CR_GetValorOpcao(10))

        End With
    End Sub

End Module
