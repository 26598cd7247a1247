Namespace CRCustom80

    ''' <summary>
    ''' The registry of external customisations (SIS_CUSTOMIZACAO): programs started from a module,
    ''' keyed by module and Identificação. CR_Retorno: 0 a row is loaded, 1 end of the list,
    ''' 2 nothing found, 3 error.
    ''' </summary>
    Public Class CRGerenciadorCustomizacao

        Public CR_NroModulo As Short
        Public CR_Identificacao As String = ""
        Public CR_Titulo As String = ""
        Public CR_Executavel As String = ""
        Public CR_LinhaComando As String = ""
        Public CR_PrivilegiosPadrao As String = ""
        Public CR_UserID As String = ""
        Public CR_UserSupervisor As Short
        ''' <summary>
        ''' Stays at 2 ("nothing found") until a method sets it.
        ''' </summary>
        Private mRetorno As Short = 2
        ''' <summary>
        ''' The cursor is shared: CR_BuscaCustomizacao opens it and CR_LeProximo walks it. Reading
        ''' the next row only continues the last search.
        ''' </summary>
        Private mRs As ADODB.Recordset

        Public ReadOnly Property CR_Retorno As Short
            Get
                Return mRetorno
            End Get
        End Property

        ''' <summary>pTodos: every customisation of CR_NroModulo; otherwise the one named CR_Identificacao.</summary>
        Public Sub CR_BuscaCustomizacao(pTodos As Boolean)
            Try
                If pTodos Then
                    mRs = CR_fSQL("SELECT * FROM SIS_CUSTOMIZACAO WHERE NroModulo = ? ORDER BY Identificacao", CR_NroModulo)
                Else
                    mRs = CR_fSQL("SELECT * FROM SIS_CUSTOMIZACAO WHERE NroModulo = ? AND Identificacao = ?", CR_NroModulo, CR_Identificacao)
                End If
                ' The first row is copied into the public fields at once. An empty result leaves
                ' those fields as they were and only sets 2.
                If mRs.EOF Then mRetorno = 2 Else sCarrega()
            Catch ex As Exception
                sErro(ex, "Busca")
            End Try
        End Sub

        Public Sub CR_LeProximo()
            Try
                ' With no search yet, or already past the end, it reports 1 (end of the list)
                ' without touching the fields.
                If mRs Is Nothing OrElse mRs.EOF Then mRetorno = 1 : Exit Sub
                mRs.MoveNext()
                If mRs.EOF Then mRetorno = 1 Else sCarrega()
            Catch ex As Exception
                sErro(ex, "LeProximo")
            End Try
        End Sub

        ''' <summary>Saves the customisation, adding it or replacing the one with its Identificação.</summary>
        Public Sub CR_Registra()
            Try
                ' Deleting the same module and Identificação first makes a repeated save replace
                ' the row instead of duplicating it. Success (0) is set only after both statements
                ' ran.
                CR_fSQL("DELETE FROM SIS_CUSTOMIZACAO WHERE NroModulo = ? AND Identificacao = ?", CR_NroModulo, CR_Identificacao)
                CR_fSQL("INSERT INTO SIS_CUSTOMIZACAO (NroModulo, Identificacao, Titulo, Executavel, LinhaComando, PrivilegiosPadrao) VALUES (?, ?, ?, ?, ?, ?)",
                        CR_NroModulo, CR_Identificacao, CR_Titulo, CR_Executavel, CR_LinhaComando, CR_PrivilegiosPadrao)
                mRetorno = 0
            Catch ex As Exception
                sErro(ex, "Registra")
            End Try
        End Sub

        Public Sub CR_Exclui()
            Try
                CR_fSQL("DELETE FROM SIS_CUSTOMIZACAO WHERE NroModulo = ? AND Identificacao = ?", CR_NroModulo, CR_Identificacao)
                ' Reports 0 even when no row matched the key.
                mRetorno = 0
            Catch ex As Exception
                sErro(ex, "Exclui")
            End Try
        End Sub

        Private Sub sCarrega()
            ' A null NroModulo makes CShort throw, and the caller's Catch turns that into 3.
            CR_NroModulo = CShort(mRs.Fields("NroModulo").Value)
            CR_Identificacao = CR_fCampo(mRs, "Identificacao")
            CR_Titulo = CR_fCampo(mRs, "Titulo")
            CR_Executavel = CR_fCampo(mRs, "Executavel")
            CR_LinhaComando = CR_fCampo(mRs, "LinhaComando")
            CR_PrivilegiosPadrao = CR_fCampo(mRs, "PrivilegiosPadrao")
            mRetorno = 0
        End Sub

        Private Sub sErro(pEx As Exception, pMetodo As String)
            mRetorno = 3
            CR77Lib.oErr.CR_ExibeErros(Err.Number, pEx.Message, MsgBoxStyle.Critical, "Customização: " & pMetodo, 0)
        End Sub

    End Class

End Namespace
