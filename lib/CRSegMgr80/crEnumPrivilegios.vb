Namespace CRSegMgr80

    ''' <summary>Privileges tested by CR_f76ChecaUsrPriv over the 4-character privilege string.</summary>
    Public Enum crEnumPrivilegios
        CRLSEGPrivConsulta = 1
        crPrivInclusao = 2
        crePrvInclusao = 2
        crPrivExclusao = 3
        crPrivExecucao = 4
        CRPrivSupervisor = 5
    End Enum

End Namespace
