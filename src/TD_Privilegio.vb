''' <summary>
''' The logged user's privilege string ("AIEX" digits) on each of this module's screens, filled by
''' G_fVerificaAcesso for control users.
''' </summary>
Friend Structure TD_Privilegio
    Dim PerfilSist As String
    Dim PerfilCtrl As String
    Dim UsuariosSist As String
    Dim UsuariosCtrl As String
    Dim Recursos As String
    Dim ConfigSist As String
    Dim LicensaUso As String
    Dim InicSist As String
    Dim Auditoria As String
    Dim SenhaAdm As String
    Dim Registro As String
End Structure
