Namespace CRCfgMgr80

    ''' <summary>A database connection record of the "Arquivo de Segurança".</summary>
    Public Class CRRegConexao
        Public Property Ativo As Boolean = True
        Public Property DSNDefault As Short
        ''' <summary>0 ODBC, 1 OLEDB.</summary>
        Public Property Metodo As Short
        ''' <summary>0 MS Access, 1 Oracle, 2 MS SQL Server, 3 PostgreSQL, 4 SAP HANA.</summary>
        Public Property TipoBD As Short
        Public Property FonteDados As String = ""
        Public Property UserID As String = ""
        Public Property UserPWD As String = ""
        Public Property Trusted As Boolean
        Public Property PathBD As String = ""
        Public Property OleDBNET As Short
        Public Property Servidor As String = ""
        Public Property PersistSecInfo As Short
        Public Property UseSPAppRole As Short
    End Class

    ''' <summary>
    ''' Keeps the connection records in &lt;DirSistema&gt;\Conexoes.cfg, a plain text file: one
    ''' "[Conexao]" section per record, then one "Property=value" line per property.
    ''' </summary>
    Public Class CRRegConexaoMgr

        Public Const CR_ARQUIVO As String = "Conexoes.cfg"

        ''' <summary>The folder of the file (the system folder's Bin).</summary>
        Public Property DirSistema As String = ""

        Private ReadOnly Property Arquivo As String
            Get
                Return IO.Path.Combine(DirSistema, CR_ARQUIVO)
            End Get
        End Property

        ''' <summary>The records in file order; inactive ones too unless pSomenteAtivos.</summary>
        Public Function BuscaRegistros(pSomenteAtivos As Boolean) As Collection
            Dim regs As New Collection
            If Not IO.File.Exists(Arquivo) Then Return regs
            Dim reg As CRRegConexao = Nothing
            For Each linha As String In IO.File.ReadAllLines(Arquivo)
                Dim eq As Integer = linha.IndexOf("="c)
                If linha.Trim() = "[Conexao]" Then
                    reg = New CRRegConexao
                    regs.Add(reg)
                ElseIf reg IsNot Nothing AndAlso eq > 0 Then
                    Dim p As Reflection.PropertyInfo = GetType(CRRegConexao).GetProperty(linha.Substring(0, eq).Trim())
                    If p IsNot Nothing Then p.SetValue(reg, Convert.ChangeType(linha.Substring(eq + 1), p.PropertyType))
                End If
            Next
            If pSomenteAtivos Then
                For i As Integer = regs.Count To 1 Step -1
                    If Not CType(regs(i), CRRegConexao).Ativo Then regs.Remove(i)
                Next
            End If
            Return regs
        End Function

        ''' <summary>Rewrites the whole file with the records given.</summary>
        Public Function GravaRegistros(pRegs As Collection) As Boolean
            Try
                Dim sb As New Text.StringBuilder
                For Each reg As CRRegConexao In pRegs
                    sb.AppendLine("[Conexao]")
                    For Each p As Reflection.PropertyInfo In GetType(CRRegConexao).GetProperties()
                        sb.AppendLine(p.Name & "=" & Convert.ToString(p.GetValue(reg)))
                    Next
                Next
                IO.Directory.CreateDirectory(DirSistema)
                IO.File.WriteAllText(Arquivo, sb.ToString())
                Return True
            Catch ex As Exception
                CR77Lib.oErr.CR_ExibeErros(Err.Number, ex.Message, MsgBoxStyle.Critical, "Gravação do Arquivo de Segurança", 0)
                Return False
            End Try
        End Function

    End Class

End Namespace
