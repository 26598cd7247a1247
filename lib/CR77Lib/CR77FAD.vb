''' <summary>
''' Module options (SIS_MODULO_OPCAO, the store CROpcMgr80 edits) and the GEF parameters
''' (SIS_PARAMETRO_GEF; parameter 6 = CustomID), behind the global oFAD. Never throws.
''' </summary>
Public Class CR77FAD

    ''' <summary>The option's text in pValor ("" when not set); False when there is none.</summary>
    Public Function CR_fGetOpcaoModulo(pNroModulo As Short, pNroOpcao As Short, ByRef pValor As String) As Boolean
        pValor = ""
        Try
            If Not CR_fConectado() Then Return False
            Dim rs As ADODB.Recordset = CR_fSQL("SELECT Valor FROM SIS_MODULO_OPCAO WHERE NroModulo = ? AND NroOpcao = ?", pNroModulo, pNroOpcao)
            If rs.EOF Then Return False
            pValor = Trim(CR_fCampo(rs, "Valor"))
            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>The parameter's text in pValor; 0 found, 1 not found, 2 error.</summary>
    Public Function CR_fGetParamGEF(pNroModulo As Short, pCodEmpresa As String, pNroFilial As Short, pNroParametro As Short, ByRef pValor As String) As Short
        pValor = ""
        Try
            If Not CR_fConectado() Then Return 2
            Dim rs As ADODB.Recordset = CR_fSQL("SELECT Valor FROM SIS_PARAMETRO_GEF WHERE NroModulo = ? AND CodEmpresa = ? AND NroFilial = ? AND NroParametro = ?",
                                                pNroModulo, "" & pCodEmpresa, pNroFilial, pNroParametro)
            If rs.EOF Then Return 1
            pValor = Trim(CR_fCampo(rs, "Valor"))
            Return 0
        Catch
            Return 2
        End Try
    End Function

End Class
