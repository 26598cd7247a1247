Imports SegBD = CRSegMgr80.SegBD

Namespace CREmpMgr80

    Public Enum crEnumRetorno
        CRNORetornoOK = 0
        CRNORetornoEmptySet = 1
        CRNORetornoErro = 2
    End Enum

    ''' <summary>
    ''' The companies (EMPRESA): a cursor over them, the activation key of the current one, and the
    ''' company descriptor (EMPRESA_DESCRITOR) that tells whose tables a company uses.
    ''' </summary>
    Public Class CRGerenciadorEmpresas
        Private rs As ADODB.Recordset

        Public Property CR_BDConexao As ADODB.Connection
        Public Property CR_BDClasse As Short
        ''' <summary>True (the default): every company; False: only CR_CodEmpresa.</summary>
        Public Property CR_TotalSet As Boolean = True
        Public Property CR_CodEmpresa As String = ""
        Public Property CR_RazaoSocial As String = ""
        Public Property CR_Retorno As Short = crEnumRetorno.CRNORetornoEmptySet

        Private Sub Carrega(r As ADODB.Recordset)
            CR_CodEmpresa = SegBD.Texto(r.Fields("empCodEmpresa").Value)
            CR_RazaoSocial = SegBD.Texto(r.Fields("empRazaoSocial").Value)
        End Sub

        Public Sub CR_BuscaEmpresas()
            Const Sel As String = "SELECT empCodEmpresa, empRazaoSocial FROM EMPRESA"
            If CR_TotalSet Then
                CR_Retorno = SegBD.Abre(rs, AddressOf Carrega, CR_BDConexao, Sel & " ORDER BY empCodEmpresa")
            Else
                CR_Retorno = SegBD.Abre(rs, AddressOf Carrega, CR_BDConexao, Sel & " WHERE empCodEmpresa = ?", CR_CodEmpresa)
            End If
        End Sub

        Public Sub CR_LeProximo()
            CR_Retorno = SegBD.Avanca(rs, AddressOf Carrega)
        End Sub

        ''' <summary>Stores the activation key of the current company; the cursor stays where it is.</summary>
        Public Sub CR_AlteraChaveAtivacao(pChave As Integer)
            Try
                SegBD.Executa(CR_BDConexao, "UPDATE EMPRESA SET empChaveAtivacao = ? WHERE empCodEmpresa = ?", pChave, CR_CodEmpresa)
            Catch
                CR_Retorno = crEnumRetorno.CRNORetornoErro
            End Try
        End Sub

        ''' <summary>
        ''' Rebuilds the company's descriptor: its lotações are the master company's (the lowest
        ''' code) while installation parameter 1 holds 1 (Global), its own when it holds 2 (Empresa).
        ''' </summary>
        Public Function CR_GeraDescritor(pCodEmpresa As String) As Boolean
            Try
                Dim codEmpLotacao As String = pCodEmpresa
                Dim p As ADODB.Recordset = SegBD.Consulta(CR_BDConexao, "SELECT parInsConteudoParam FROM PARAMETRO_INSTALACAO WHERE parInsNroSequencial = ?", CShort(1))
                If p.EOF OrElse Trim(SegBD.Texto(p.Fields(0).Value)) <> "2" Then
                    codEmpLotacao = SegBD.Texto(SegBD.Consulta(CR_BDConexao, "SELECT MIN(empCodEmpresa) FROM EMPRESA").Fields(0).Value)
                End If
                SegBD.Executa(CR_BDConexao, "DELETE FROM EMPRESA_DESCRITOR WHERE dcrCodEmpresa = ?", pCodEmpresa)
                SegBD.Executa(CR_BDConexao, "INSERT INTO EMPRESA_DESCRITOR (dcrCodEmpresa, dcrCodEmpLotac) VALUES (?, ?)", pCodEmpresa, codEmpLotacao)
                Return True
            Catch
                Return False
            End Try
        End Function

    End Class

End Namespace
