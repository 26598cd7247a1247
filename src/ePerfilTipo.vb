''' <summary>Profile type (SIS_PERFIL.TipoPerfil): of the system's users or of control users.</summary>
Friend Enum ePerfilTipo
    Sistema = 0
    Controle = 1
End Enum
