''' <summary>Helpers behind the global oLib.</summary>
Public Class CR77Biblioteca

    ''' <summary>
    ''' The licence activation-key check. The maker's key algorithm is not reproduced, so no key is
    ''' accepted.
    ''' </summary>
    Public Function CR_f77ValidaChaveAtivacao(pTexto As String, pSemente As Short, pChave As Integer) As Boolean
        Return False
    End Function

    ''' <summary>A hexadecimal number in decimal; 0 when it is not one.</summary>
    Public Function CR_fCHex2Decimal(pHex As String) As Long
        Dim n As Long
        Return If(Long.TryParse(Trim(pHex), Globalization.NumberStyles.AllowHexSpecifier, Nothing, n), n, 0)
    End Function

    ''' <summary>Right-justifies pValor in pTamanho characters, padding on the left with pPreenche.</summary>
    Public Function CR_fAjustaDireita(pValor As Object, pTamanho As Short, pPreenche As String) As String
        Return Right(StrDup(CInt(pTamanho), Left(pPreenche & " ", 1)) & Trim("" & pValor), pTamanho)
    End Function

    ''' <summary>Text made safe inside an SQL literal (quotes doubled).</summary>
    Public Function CR_fCheckTexto(pTexto As String) As String
        Return Replace("" & pTexto, "'", "''")
    End Function

    ''' <summary>Is the text a valid dd/mm/yyyy date?</summary>
    Public Function CR_fIsDate(pTexto As String) As Boolean
        Dim d As Date
        Return Date.TryParseExact(Trim("" & pTexto), {"dd/MM/yyyy", "d/M/yyyy"}, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d)
    End Function

    ''' <summary>The company name between double quotes, for the reports.</summary>
    Public Function CR_fQuoteEmpNome(pNome As String) As String
        Return """" & pNome & """"
    End Function

End Class
