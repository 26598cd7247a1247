Imports System.Security.Cryptography

''' <summary>
''' TripleDES over Base64 text, as in the Visual Basic guide's Simple3Des walkthrough: the key and
''' IV are the SHA1 of the Unicode key (and of "") cut to size. Reads the lines of Bin\SisMgr80.cnx.
''' </summary>
Friend NotInheritable Class Simple3Des

    Private ReadOnly mDes As New TripleDESCryptoServiceProvider

    Private Shared Function fHash(pChave As String, pTamanho As Integer) As Byte()
        Using sha1 As New SHA1CryptoServiceProvider
            Dim hash() As Byte = sha1.ComputeHash(Text.Encoding.Unicode.GetBytes(pChave))
            ReDim Preserve hash(pTamanho - 1)
            Return hash
        End Using
    End Function

    Public Sub New(pChave As String)
        mDes.Key = fHash(pChave, mDes.KeySize \ 8)
        mDes.IV = fHash("", mDes.BlockSize \ 8)
    End Sub

    Public Function Decifrar(pTextoCifrado As String) As String
        Dim dados() As Byte = Convert.FromBase64String(pTextoCifrado)
        Using ms As New IO.MemoryStream
            Using cs As New CryptoStream(ms, mDes.CreateDecryptor(), CryptoStreamMode.Write)
                cs.Write(dados, 0, dados.Length)
                cs.FlushFinalBlock()
                Return Text.Encoding.Unicode.GetString(ms.ToArray())
            End Using
        End Using
    End Function

End Class
