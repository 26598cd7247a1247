Namespace CRLicMgr80

    ''' <summary>A licence of use: CNPJ, company and the 18-character licence.</summary>
    Public Class CRLicencaUso
        Public CR_CNPJ As String = ""
        Public CR_RazaoSocial As String = ""
        Public CR_Licenca As String = ""
        Public CR_MesAnoVigencia As String = ""
        Public CR_NroUsuarios As Integer
        Public CR_NroColaboradores As Integer
        Public CR_Modo As Short

        ''' <summary>
        ''' Reads validity, users, employees and mode out of the licence. The maker's licence
        ''' encoding is not reproduced, so nothing is decoded and the licence reads as invalid.
        ''' </summary>
        Public Sub CR_Decodifica(pLicenca As String)
            CR_MesAnoVigencia = ""
            CR_NroUsuarios = 0
            CR_NroColaboradores = 0
            CR_Modo = 0
        End Sub
    End Class

    ''' <summary>The access key stored for an optional module.</summary>
    Public Class CRChaveModulo
        Public CR_Modulo As Short
        Public CR_ChaveAcesso As Integer
    End Class

    ''' <summary>The licence (SIS_LICENCA) and the optional modules' keys (SIS_LICENCA_MODULO).</summary>
    Public Class CRGerenciadorLicenca

        Public CR_BDClasse As Short = -1
        Public CR_BDConexao As ADODB.Connection

        Private Function fCnx() As ADODB.Connection
            Return If(CR_BDConexao, HSIS.BDConexao)
        End Function

        Public Function CR_BuscaLicenca() As CRLicencaUso
            Dim lic As New CRLicencaUso
            Dim rs As ADODB.Recordset = CR_fSQLCnx(fCnx(), "SELECT CNPJ, RazaoSocial, Licenca FROM SIS_LICENCA")
            If Not rs.EOF Then
                lic.CR_CNPJ = CR_fCampo(rs, "CNPJ")
                lic.CR_RazaoSocial = CR_fCampo(rs, "RazaoSocial")
                lic.CR_Licenca = CR_fCampo(rs, "Licenca")
            End If
            Return lic
        End Function

        ''' <summary>Saves the licence in place of the one stored.</summary>
        Public Sub CR_Edita(pLicenca As CRLicencaUso)
            CR_fSQLCnx(fCnx(), "DELETE FROM SIS_LICENCA")
            CR_fSQLCnx(fCnx(), "INSERT INTO SIS_LICENCA (CNPJ, RazaoSocial, Licenca) VALUES (?, ?, ?)", pLicenca.CR_CNPJ, pLicenca.CR_RazaoSocial, pLicenca.CR_Licenca)
        End Sub

        Public Function CR_Modulos() As Collection
            Dim col As New Collection
            Dim rs As ADODB.Recordset = CR_fSQLCnx(fCnx(), "SELECT NroModulo, ChaveAcesso FROM SIS_LICENCA_MODULO ORDER BY NroModulo")
            Do While Not rs.EOF
                col.Add(New CRChaveModulo With {.CR_Modulo = CShort(rs.Fields("NroModulo").Value), .CR_ChaveAcesso = CInt(Val(CR_fCampo(rs, "ChaveAcesso")))})
                rs.MoveNext()
            Loop
            Return col
        End Function

        Public Sub CR_SetChave(pNroModulo As Short, pChave As Integer)
            CR_fSQLCnx(fCnx(), "DELETE FROM SIS_LICENCA_MODULO WHERE NroModulo = ?", pNroModulo)
            CR_fSQLCnx(fCnx(), "INSERT INTO SIS_LICENCA_MODULO (NroModulo, ChaveAcesso) VALUES (?, ?)", pNroModulo, pChave)
        End Sub

    End Class

End Namespace
