Imports Microsoft.Win32

Namespace CRCfgMgr80

    ''' <summary>Connection block of the configuration (HKLM\SOFTWARE\Mitadex\&lt;versão&gt;\Conexao).</summary>
    Public Class CRCfgConexao
        Public CR_DefaultUserID As String = ""
        Public CR_DSNRelatorios As String = ""
    End Class

    ''' <summary>Application block of the configuration (HKLM\SOFTWARE\Mitadex\&lt;versão&gt;\Aplicativo).</summary>
    Public Class CRCfgAplicativo
        Public CR_DirSistema As String = ""
        Public CR_DirTemp As String = ""
        Public CR_ConfEncerraModulo As String = "0"
        Public CR_TipoPessoaDefault As String = ""
        Public CR_MostraTituloToolbar As Short
    End Class

    ''' <summary>Reads and saves the configuration blocks of a version in the registry.</summary>
    Public Class CRGerenciadorConfiguracao

        ''' <summary>
        ''' Builds the key path relative to HKEY_LOCAL_MACHINE. The blocks sit side by side under
        ''' the version's key: pBloco "Conexao" or "Aplicativo" is appended after pVersao.
        ''' </summary>
        Private Shared Function fChave(pVersao As String, pBloco As String) As String
            Return "SOFTWARE\Mitadex\" & pVersao & "\" & pBloco
        End Function

        ''' <summary>The block; an empty one when it was never saved.</summary>
        Public Function CR_CarregaCfgConexao(pVersao As String) As CRCfgConexao
            ' OpenSubKey opens read-only and returns Nothing when the key is absent, which gives
            ' the empty-defaults fallback. Using releases the handle.
            Using k As RegistryKey = Registry.LocalMachine.OpenSubKey(fChave(pVersao, "Conexao"))
                If k Is Nothing Then Return New CRCfgConexao
                ' Prefixing "" turns a value that was never written (Nothing) into an empty
                ' string.
                Return New CRCfgConexao With {.CR_DefaultUserID = "" & k.GetValue("DefaultUserID"), .CR_DSNRelatorios = "" & k.GetValue("DSNRelatorios")}
            End Using
        End Function

        Public Function CR_CarregaCfgAplicativo(pVersao As String) As CRCfgAplicativo
            Using k As RegistryKey = Registry.LocalMachine.OpenSubKey(fChave(pVersao, "Aplicativo"))
                If k Is Nothing Then Return New CRCfgAplicativo
                ' ConfEncerraModulo falls back to "0", the class's own default.
                ' MostraTituloToolbar goes through Val, so non-numeric text reads as 0 and "1" as
                ' 1. A number outside the Short range makes CShort throw, which is not caught
                ' here.
                Return New CRCfgAplicativo With {.CR_DirSistema = "" & k.GetValue("DirSistema"), .CR_DirTemp = "" & k.GetValue("DirTemp"),
                    .CR_ConfEncerraModulo = "" & k.GetValue("ConfEncerraModulo", "0"), .CR_TipoPessoaDefault = "" & k.GetValue("TipoPessoaDefault"),
                    .CR_MostraTituloToolbar = CShort(Val("" & k.GetValue("MostraTituloToolbar", 0)))}
            End Using
        End Function

        Public Function CR_SalvaCfgConexao(pVersao As String, pCfg As CRCfgConexao) As Boolean
            ' CreateSubKey opens the key or creates it. There is no Try, so a registry failure,
            ' such as lacking write access to HKLM, propagates; True only means every write
            ' finished.
            Using k As RegistryKey = Registry.LocalMachine.CreateSubKey(fChave(pVersao, "Conexao"))
                k.SetValue("DefaultUserID", pCfg.CR_DefaultUserID)
                k.SetValue("DSNRelatorios", pCfg.CR_DSNRelatorios)
            End Using
            Return True
        End Function

        Public Function CR_SalvaCfgAplicativo(pVersao As String, pCfg As CRCfgAplicativo) As Boolean
            Using k As RegistryKey = Registry.LocalMachine.CreateSubKey(fChave(pVersao, "Aplicativo"))
                k.SetValue("DirSistema", pCfg.CR_DirSistema)
                k.SetValue("DirTemp", pCfg.CR_DirTemp)
                ' Stored as text, matching how the loader reads it back.
                k.SetValue("ConfEncerraModulo", "" & pCfg.CR_ConfEncerraModulo)
                k.SetValue("TipoPessoaDefault", pCfg.CR_TipoPessoaDefault)
                ' Stored as a number; the loader reads it through Val, so the round trip keeps the
                ' value.
                k.SetValue("MostraTituloToolbar", CInt(pCfg.CR_MostraTituloToolbar))
            End Using
            Return True
        End Function

    End Class

End Namespace
