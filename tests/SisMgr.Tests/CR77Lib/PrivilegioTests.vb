Imports Xunit
Imports CRSegMgr80

Public Class PrivilegioTests

    ''' <summary>
    ''' Each privilege is one digit of the 4-character string (Acesso, Inclusão, Exclusão,
    ''' Execução), padded with "0"; Supervisor needs all four.
    ''' </summary>
    <Fact>
    Public Sub ChecaUsrPrivTestaCadaPosicao()
        ' With SysAdmin off, the answer comes from the privilege string alone.
        CR77LibLogin.HSIS.SysAdmin = False
        Assert.True(CR77Lib.CR_f76ChecaUsrPriv("1", crEnumPrivilegios.CRLSEGPrivConsulta, 1))
        Assert.False(CR77Lib.CR_f76ChecaUsrPriv("0111", crEnumPrivilegios.CRLSEGPrivConsulta, 1))
        ' "01" is padded to "0100"; its second digit is Inclusão.
        Assert.True(CR77Lib.CR_f76ChecaUsrPriv("01", crEnumPrivilegios.crePrvInclusao, 1))
        Assert.False(CR77Lib.CR_f76ChecaUsrPriv("1011", crEnumPrivilegios.crPrivInclusao, 1))
        Assert.True(CR77Lib.CR_f76ChecaUsrPriv("001", crEnumPrivilegios.crPrivExclusao, 1))
        Assert.False(CR77Lib.CR_f76ChecaUsrPriv("1101", crEnumPrivilegios.crPrivExclusao, 1))
        Assert.True(CR77Lib.CR_f76ChecaUsrPriv("0001", crEnumPrivilegios.crPrivExecucao, 1))
        ' Supervisor passes with "1111" but fails with "1110", where only the last digit is
        ' missing.
        Assert.True(CR77Lib.CR_f76ChecaUsrPriv("1111", crEnumPrivilegios.CRPrivSupervisor, 1))
        Assert.False(CR77Lib.CR_f76ChecaUsrPriv("1110", crEnumPrivilegios.CRPrivSupervisor, 1))
    End Sub

End Class
