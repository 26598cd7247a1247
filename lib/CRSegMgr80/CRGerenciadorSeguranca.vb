Namespace CRSegMgr80

    ''' <summary>The security manager behind the global oSegMgr.</summary>
    Public Class CRGerenciadorSeguranca
    End Class

End Namespace
