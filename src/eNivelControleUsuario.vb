''' <summary>User control mode (option 3, G_UsuarioControle): Geral = end users only, no control users.</summary>
Friend Enum eNivelControleUsuario
    Geral = 0
    Controle = 1
End Enum
