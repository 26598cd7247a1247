Namespace CRSegMgr80

    ''' <summary>The security manager behind the global oSegMgr.</summary>
    Public Class CRGerenciadorSeguranca

        ''' <summary>
        ''' 1 when the user is active and holds an enabled profile granted the module, 0 when not,
        ''' -1 on error.
        ''' </summary>
        Public Function CR_UsuarioTemAcesso(pUsuario As String, pNroModulo As Short) As Short
            Try
                Return If(CInt(Consulta(Sessao, "SELECT COUNT(*) " & PerfisDoUsuario & " AND EXISTS (SELECT 1 FROM SIS_USUARIO s" &
                    " WHERE s.Codigo = u.CodUsuario AND (s.Situacao = 0 OR s.Situacao IS NULL))", pUsuario, pNroModulo).Fields(0).Value) > 0, 1, 0)
            Catch
                Return -1
            End Try
        End Function

    End Class

End Namespace
