''' <summary>
''' The audit trail behind the global oAudit: one SIS_AUDITORIA row per event (user, date and time,
''' module, station, company, text), written while the trail is on (HSIS.GeraTrilha) and a
''' connection is open; otherwise nothing happens.
''' </summary>
Public Class CR77Auditoria

    Public CR_aCodEmpresa As String = "000"
    Private mNroModulo As Short
    ' The user of the session CR_s77LogOut just ended, so its "Logout" row still names them.
    Friend mUsrEncerrado As String = ""

    Public Property CR_aNroModulo As Short
        Get
            Return If(mNroModulo = 0, HSIS.NroModulo, mNroModulo)
        End Get
        Set(value As Short)
            mNroModulo = value
        End Set
    End Property

    Public Sub CR_Registra(pTexto As String)
        Try
            If Not HSIS.GeraTrilha OrElse Not CR_fConectado() Then Exit Sub
            Dim usuario As String = If(HSIS.UsrNome <> "", HSIS.UsrNome, mUsrEncerrado)
            CR_fSQL("INSERT INTO SIS_AUDITORIA (CodUsuario, DataHora, NroModulo, NomeEstacao, CodEmpresa, Operacao) VALUES (?, ?, ?, ?, ?, ?)",
                    usuario, Now, CR_aNroModulo, HSIS.NomeEstacao, "" & CR_aCodEmpresa, Left("" & pTexto, 255))
        Catch
        End Try
        mUsrEncerrado = ""
    End Sub

End Class
