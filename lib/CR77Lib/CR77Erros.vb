''' <summary>
''' Message display behind the global oErr. Texts come from a small catalogue holding the numbers
''' the program uses; an unknown number shows the number. The result is the button pressed.
''' </summary>
Public Class CR77Erros

    Private Shared ReadOnly mCatalogo As New Dictionary(Of Integer, String) From {
        {1, "Existem alterações não salvas. Deseja salvá-las antes de sair?"},
        {5, "O Gerenciador do Sistema já está em execução nesta estação!"},
        {9, "Usuário sem acesso a este módulo!"},
        {12, "Confirma a exclusão?"},
        {15, "Registro já cadastrado!"},
        {17, "Informe o diretório da aplicação!"},
        {22, "Data inválida ou incompleta!"},
        {24, "Preencha os campos obrigatórios!"},
        {45, "Registro não cadastrado!"},
        {168, "A chave deve ser numérica!"},
        {238, "A data inicial é posterior à data final!"},
        {286, "Licença de Uso ou chave de ativação inválida!"},
        {289, "Não há recursos do sistema cadastrados!"},
        {520, "Informe a senha!"},
        {553, "Confirma a remoção do vínculo do perfil com a empresa?"},
        {554, "Confirma a remoção do vínculo do perfil com a filial?"},
        {727, "Feche as janelas abertas antes de efetuar o logout!"},
        {728, "Não há módulo disponível para este perfil!"},
        {731, "A numeração por Filial não pode ser combinada com o controle Global!"},
        {1002, "Conexão com o banco de dados não informada!"},
        {1019, "Erro na tradução do comando SQL!"},
        {1020, "Tipo de banco de dados não informado!"},
        {1021, "Falha na criptografia da senha!"},
        {1024, "Gravação sem a pesquisa prévia da chave!"},
        {1041, "Digite a nova senha novamente para confirmar."},
        {1042, "As senhas digitadas não conferem!"}}

    Private Shared Function fTexto(pNumero As Integer) As String
        Dim s As String = Nothing
        Return If(mCatalogo.TryGetValue(pNumero, s), s, "Erro " & pNumero)
    End Function

    Private Shared Function fMostra(pTexto As String, pEstilo As Integer, pTitulo As String) As Short
        Try
            Return CShort(VBLibrary.VB6Methods.MsgBox6(pTexto, CType(pEstilo, MsgBoxStyle), pTitulo))
        Catch
            Return MsgBoxResult.Ok
        End Try
    End Function

    ''' <summary>
    ''' pTipo 1: catalogue text; 2: pDescricao as given; 0: a runtime or database error, shown with
    ''' its number (catalogue text when no description comes with it).
    ''' </summary>
    Public Function CR_ExibeErros(pNumero As Integer, pDescricao As String, pEstilo As Integer, pTitulo As String, Optional pTipo As Short = 0) As Short
        Dim texto As String
        Select Case pTipo
            Case 1 : texto = fTexto(pNumero)
            Case 2 : texto = pDescricao
            Case Else : texto = If(pDescricao = "", fTexto(pNumero), "Erro " & pNumero & ": " & pDescricao)
        End Select
        Return fMostra(texto, pEstilo, pTitulo)
    End Function

    Public Function CR_Msg(pNumero As Integer, pEstilo As Integer, pTitulo As String) As Short
        Return fMostra(fTexto(pNumero), pEstilo, pTitulo)
    End Function

    ''' <summary>Runtime-error handler: style 0 offers Abort/Retry/Ignore; 5 (Ignore) lets the caller go on.</summary>
    Public Function CR_TrataErros(pNumero As Integer, pDescricao As String, pEstilo As Integer, pLocal As String) As Short
        If pEstilo = 0 Then pEstilo = MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Critical
        Return fMostra("Erro " & pNumero & ": " & pDescricao & vbNewLine & pLocal, pEstilo, "Erro")
    End Function

End Class
