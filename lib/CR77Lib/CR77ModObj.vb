''' <summary>
''' Session bookkeeping behind the global oModObj: station entries (SIS_ESTACAO_ENTRADA), last
''' access and invalid attempts (SIS_USUARIO_ACESSO), the hour restriction, the schema probe and
''' user names. Never throws.
''' </summary>
Public Class CR77ModObj

    ''' <summary>
    ''' May the user enter from this station? Option 9/5 limits the user's simultaneous stations
    ''' (0 = no limit); the station itself is not counted, so re-entering from it is allowed.
    ''' </summary>
    Public Function CR_f77VerifEntradaEstacao(pUsuario As String, pEstacao As String) As Boolean
        Try
            Dim s As String = ""
            oFAD.CR_fGetOpcaoModulo(9, 5, s)
            Dim limite As Integer = CInt(Val(s))
            If limite <= 0 Then Return True
            Dim rs As ADODB.Recordset = CR_fSQL("SELECT COUNT(DISTINCT NomeEstacao) AS N FROM SIS_ESTACAO_ENTRADA WHERE UPPER(CodUsuario) = ? AND UPPER(NomeEstacao) <> ?",
                                                UCase(pUsuario), UCase(pEstacao))
            If CInt(rs.Fields("N").Value) < limite Then Return True
            oErr.CR_ExibeErros(-1, "O usuário " & pUsuario & " já está em uso no limite de " & limite & " estação(ões) simultânea(s)!", MsgBoxStyle.Critical, "Entrada da Estação", 2)
            Return False
        Catch ex As Exception
            oErr.CR_ExibeErros(Err.Number, ex.Message, MsgBoxStyle.Critical, "Entrada da Estação", 0)
            Return False
        End Try
    End Function

    Public Function CR_f77SalvaEntradaModulo(pUsuario As String, pEstacao As String, pNroModulo As Short) As Boolean
        Try
            CR_f77RemoveEntradaModulo(pUsuario, pEstacao, pNroModulo)
            CR_fSQL("INSERT INTO SIS_ESTACAO_ENTRADA (CodUsuario, NomeEstacao, NroModulo, DataHora) VALUES (?, ?, ?, ?)", pUsuario, pEstacao, pNroModulo, Now)
            Return True
        Catch
            Return False
        End Try
    End Function

    Public Sub CR_f77RemoveEntradaModulo(pUsuario As String, pEstacao As String, pNroModulo As Short)
        Try
            CR_fSQL("DELETE FROM SIS_ESTACAO_ENTRADA WHERE UPPER(CodUsuario) = ? AND UPPER(NomeEstacao) = ? AND NroModulo = ?", UCase(pUsuario), UCase(pEstacao), pNroModulo)
        Catch
        End Try
    End Sub

    ''' <summary>The access before the current one: 0 found, 1 none, 2 error.</summary>
    Public Function CR_f77BuscaUltimoAcesso(pUsuario As String, ByRef pData As String, ByRef pHora As String, ByRef pEstacao As String, ByRef pTentativas As String) As Short
        pData = "" : pHora = "" : pEstacao = "" : pTentativas = ""
        Try
            Dim rs As ADODB.Recordset = CR_fSQL("SELECT DataHoraAnterior, EstacaoAnterior, TentativasAnterior FROM SIS_USUARIO_ACESSO WHERE CodUsuario = ?", pUsuario)
            If rs.EOF OrElse IsDBNull(rs.Fields("DataHoraAnterior").Value) Then Return 1
            Dim d As Date = CDate(rs.Fields("DataHoraAnterior").Value)
            pData = d.ToString("dd/MM/yyyy")
            pHora = d.ToString("HH:mm:ss")
            pEstacao = CR_fCampo(rs, "EstacaoAnterior")
            pTentativas = CStr(Val(CR_fCampo(rs, "TentativasAnterior")))
            Return 0
        Catch
            Return 2
        End Try
    End Function

    ''' <summary>
    ''' True when now falls in a restricted window of one of the user's profiles
    ''' (SIS_PERFIL_RESTRICAO: DiaSemana 1 = Sunday .. 7, InicioRestricao/FimRestricao "HH:mm").
    ''' </summary>
    Public Function CR_f77VerificaRestrHorario(pUsuario As String, pProcGeracao As Integer) As Boolean
        Try
            Dim agora As TimeSpan = Now.TimeOfDay
            Dim rs As ADODB.Recordset = CR_fSQL("SELECT R.InicioRestricao, R.FimRestricao FROM SIS_PERFIL_RESTRICAO R INNER JOIN SIS_USUARIO_PERFIL U ON U.CodPerfil = R.CodPerfil WHERE U.CodUsuario = ? AND R.DiaSemana = ?",
                                                pUsuario, CShort(Weekday(Now)))
            Do While Not rs.EOF
                Dim ini, fim As TimeSpan
                If TimeSpan.TryParse(CR_fCampo(rs, "InicioRestricao"), ini) AndAlso TimeSpan.TryParse(CR_fCampo(rs, "FimRestricao"), fim) _
                   AndAlso agora >= ini AndAlso agora <= fim Then Return True
                rs.MoveNext()
            Loop
        Catch
        End Try
        Return False
    End Function

    ''' <summary>Does the table (pColuna "*") or the column exist?</summary>
    Public Function CR_f77ExisteColunaTabela(pTabela As String, pColuna As String) As Boolean
        Try
            Dim rs As ADODB.Recordset = HSIS.BDConexao.Execute("SELECT * FROM " & pTabela & " WHERE 1 = 0")
            If pColuna = "*" Then Return True
            For i As Integer = 0 To rs.Fields.Count - 1
                If String.Equals(rs.Fields(i).Name, pColuna, StringComparison.OrdinalIgnoreCase) Then Return True
            Next
        Catch
        End Try
        Return False
    End Function

    Public Function CR_fGetNomeUsuario(pCodUsuario As String) As String
        Try
            Dim rs As ADODB.Recordset = CR_fSQL("SELECT Nome FROM SIS_USUARIO WHERE Codigo = ?", pCodUsuario)
            If Not rs.EOF Then Return CR_fCampo(rs, "Nome")
        Catch
        End Try
        Return ""
    End Function

End Class
