Namespace CRSegMgr80

    ''' <summary>Search modes of RecursoSistema.BuscaRecurso (the callers also pass the literals 1 and 3).</summary>
    Public Enum crEnumModoBusca
        crBuscaChave = 0
        crBuscaModulo = 1
        crBuscaTodos = 3
        crSMbByRecurso = 4
        CRSADMBuscaTree = 5
    End Enum

    ''' <summary>Retorno of RecursoSistema: 0 while a row is loaded.</summary>
    Public Enum crEnumRetorno
        CRSADMRetornoOK = 0
        CRSADMRetornoEmptySet = 1
        CRSADMRetornoErro = 2
    End Enum

    ''' <summary>Retorno of Perfil.Busca(False) and Perfil.DuplicaPerfil.</summary>
    Public Enum EnumTpRet
        TEM = 0
        NAO_EXISTE = 1
        ERRO = 2
        SEM_EMP_FILIAL = 3
    End Enum

End Namespace
