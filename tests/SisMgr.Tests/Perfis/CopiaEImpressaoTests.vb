Imports SisMgr
Imports Xunit

''' <summary>Duplicate and replicate profiles, print and export their reports, the index text.</summary>
Public Class CopiaEImpressaoTests
    Inherits BasePerfis

    ''' <summary>
    ''' This runs after the BasePerfis constructor has cleared and seeded the rows. Each test
    ''' therefore starts with PF1 and PF2 and no links.
    ''' </summary>
    Public Sub New()
        NovoPerfil("PF1", "Perfil um", 1, "1000")
        NovoPerfil("PF2", "Perfil dois", 2, "1100")
    End Sub

    <Fact>
    Public Sub Duplica_RecusaCodigoVazioOuExistenteExigeFilialECopia()
        Dim msgs As List(Of String) = Respostas()
        Dim codigos As List(Of String) = Nothing
        Ui.Responde(Of f76PerfilCopiaPadrao)(Sub(f)
                                                 Clica(f.cmdExecuta)
                                                 ' The lower-case "pf2" is refused as existing.
                                                 Digita(f.txCodigoBase, "pf2")
                                                 Clica(f.cmdExecuta)
                                                 Digita(f.txCodigoBase, "pf9")
                                                 Clica(f.cmdExecuta)
                                                 ' The links of PF1 are written straight to the
                                                 ' database while the window is open, so the fourth
                                                 ' try finds them. The suffix 1S makes Db.Sql bind a
                                                 ' smallint.
                                                 Vinculo("EMPRESA", "CodEmpresa", "PF1", "P81")
                                                 Vinculo("FILIAL", "CodEmpresa, NroFilial", "PF1", "P81", 1S)
                                                 Clica(f.cmdExecuta)
                                             End Sub)
        ' PF1 is taken into edit first, so it is the profile that gets copied.
        NaTela("PF1", Sub(t)
                          Clica(t.cmdCopia)
                          codigos = Grade(t.gdPerfil).Select(Function(l) l.Split("|"c)(0)).ToList()
                      End Sub)
        Assert.Equal({"Código do novo perfil não informado!", "Código informado já existe!", "Perfil não possui Empresa/Filial liberada!", "Duplicação bem sucedida!"}, msgs)
        ' The copy PF9 is expected to carry PF1's name, privileges and its branch link P81/1.
        Assert.Equal({"Perfil um|1000|P81|1"}, Texto("SELECT p.Denominacao, p.Privilegios, f.CodEmpresa, f.NroFilial FROM SIS_PERFIL p JOIN SIS_PERFIL_FILIAL f ON f.CodPerfil = p.Codigo WHERE p.Codigo = 'PF9'"))
        Assert.Contains("PF9", codigos)
    End Sub

    ''' <summary>CST0004: one profile per basic profile and branch, named after both; codes over 3 characters skipped.</summary>
    <Fact>
    Public Sub ReplicaPerfisBasicos_UmPerfilPorFilial()
        CR77LibLogin.HSIS.CustomID = "CST0004"
        NovoPerfil("PFB", "Básico", 4, "1000")
        NovoPerfil("PFBX", "Longo", 3, "1000")
        Vinculo("MODULO", "NroModulo", "PFB", 3S)
        Dim msgs As List(Of String) = Respostas()
        Ui.Responde(Of f76PerfilReplicaPerfilBasico)(Sub(f)
                                                         ' Executa with nothing selected raises "Nenhum
                                                         ' perfil básico selecionado!".
                                                         Clica(f.cmdExecuta)
                                                         Clica(f.cmdSelTodos)
                                                         ' First throws if no entry reads "P81 - Alfa PF", so
                                                         ' a missing company fails here.
                                                         f.cbEmpresa.ListIndex = Enumerable.Range(0, f.cbEmpresa.ListCount).First(Function(i) f.cbEmpresa.List(i) = "P81 - Alfa PF")
                                                         Clica(f.cmdSelTodosPE)
                                                         Clica(f.cmdExecuta)
                                                     End Sub)
        NaTela("PFB", Sub(t) Clica(t.cmdCopiaPerfilBasico))
        Assert.Equal({"Nenhum perfil básico selecionado!", "Perfil básico com tamanho superior a 3 caracteres, perfil ignorado! Cód.: PFBX"}, msgs)
        ' Worked example: PFB with P81 branch 1 gives code "PFB81001" and name
        ' "Básico_P81_0001_Matriz (Alfa PF)" with Supervisor 2. Only branches 1 and 2 of P81 are
        ' expected, not branch 3.
        Assert.Equal({"PFB81001|Básico_P81_0001_Matriz (Alfa PF)|2|1|3", "PFB81002|Básico_P81_0002_Campinas (Alfa PF)|2|2|3"},
                     Texto("SELECT p.Codigo, p.Denominacao, p.Supervisor, f.NroFilial, m.NroModulo FROM SIS_PERFIL p JOIN SIS_PERFIL_FILIAL f ON f.CodPerfil = p.Codigo" &
                           " JOIN SIS_PERFIL_MODULO m ON m.CodPerfil = p.Codigo WHERE p.Codigo LIKE 'PFB8%' ORDER BY 1"))
    End Sub

    ''' <summary>
    ''' CST0004's print button: the seven options for PF1 and PF2, "all" to the preview, the others
    ''' exported; the temporary rows hold each company, module, person type and resource against
    ''' both profiles (1 linked or no links of the kind, 0 not, -1 empty slot or no privilege).
    ''' </summary>
    <Fact>
    Public Sub Imprime_SeteOpcoesEAsLinhasDosPerfis()
        CR77LibLogin.HSIS.CustomID = "CST0004"
        ' The base class Dispose puts the previous connection record back.
        CR77Lib.CR_oRegConexao = New CRCfgMgr80.CRRegConexao With {.FonteDados = "sismgr"}
        ' Only PF1 gets links: company P82, module 3, person type PFE and resource R0301 with
        ' "1000". PF2 has none, so both cases show up in the temporary rows.
        Vinculo("EMPRESA", "CodEmpresa", "PF1", "P82")
        Vinculo("MODULO", "NroModulo", "PF1", 3S)
        Vinculo("TIPOPESSOA", "CodTipoPessoa", "PF1", "PFE")
        Vinculo("RECURSO", "NroModulo, CodRecurso, Privilegio", "PF1", 3S, "R0301", "1000")
        Dim msgs As List(Of String) = Respostas()
        NaTela(Nothing, Sub(t)
                            Barra(t.CRTBAR1, "Imprime")
                            Dim f As f77PerfisImprime = Global.SisMgr.My.MyProject.Forms.f77PerfisImprime
                            Try
                                ' Printing before any profile is selected must give "Nenhum perfil
                                ' foi selecionado!".
                                Marca(f.optRel(2))
                                Barra(f.CRTBAR1, "Imprime")
                                For i As Integer = 0 To f.lstPerfis.ListCount - 1
                                    ' The trailing space keeps codes that merely start with "PF1"
                                    ' or "PF2", such as PF10, unselected.
                                    f.lstPerfis.Selected(i) = f.lstPerfis.List(i).StartsWith("PF1 ") Or f.lstPerfis.List(i).StartsWith("PF2 ")
                                Next
                                ' Option 0 goes to the preview. From option 1 on, export is
                                ' ticked, so options 1 to 6 write their files to Pasta.
                                For i As Short = 0 To 6
                                    Marca(f.optRel(i))
                                    If i > 0 Then Marca(f.chkExporta, 1)
                                    Barra(f.CRTBAR1, "Imprime")
                                Next
                            Finally
                                f.Close()
                            End Try
                        End Sub)
        Assert.Equal({"Nenhum perfil foi selecionado!"}, msgs)
        ' Ordinal order puts the upper-case "RPerfil…" names before the lower-case "rgpe…" ones.
        Assert.Equal({"RPerfilDescricao.txt", "RPerfilEmpModTipoPessoa.txt", "RPerfilEmpresas.txt", "RPerfilFuncionarios.txt", "RPerfilIndice.txt", "RPerfilRecursos.txt",
                      "rgpedp.txt", "rgpeep.txt", "rgpefp.txt", "rgpein.txt", "rgpere.txt", "rgpevi.txt"}, IO.Directory.GetFiles(Pasta).Select(Function(a) IO.Path.GetFileName(a)).OrderBy(Function(a) a, StringComparer.Ordinal))
        ' The selection formula lists the selected codes followed by an empty '' entry.
        Assert.Contains("SelectionFormula={SIS_PERFIL.Codigo} IN ['PF1','PF2','']", IO.File.ReadAllLines(Pasta & "RPerfilDescricao.txt"))
        Assert.Contains("SelectionFormula={SIS_USUARIO_PERFIL.CODPERFIL} IN ['PF1','PF2',''] ", IO.File.ReadAllLines(Pasta & "RPerfilEmpresas.txt"))
        Assert.Contains("SelectionFormula=", IO.File.ReadAllLines(Pasta & "RPerfilIndice.txt"))
        ' PFLVINC_01 is PF1, 02 is PF2 and 03 an empty slot. Example: P82 gives 1|1 because PF1
        ' links it and PF2 has no company links, while P81 gives 0|1. The station filter matches
        ' the rows Limpa deletes.
        Assert.Equal({"1|P81 - Alfa PF|PF1|Perfil um|0|1|-1", "1|P82 - Beta PF|PF1|Perfil um|1|1|-1", "2|3 - Cargos|PF1|Perfil um|1|1|-1",
                      "3|PFE - Empregado|PF1|Perfil um|1|1|-1", "3|PFT - Terceiro|PF1|Perfil um|0|1|-1",
                      "4|3 - Cargos-R0300|PF1|Perfil um|-1|-1|-1", "4|3 - Tabela de Cargos-R0301|PF1|Perfil um|1|0|-1", "4|3 - Faixas-R0302|PF1|Perfil um|0|0|-1"},
                     Texto("SELECT PFLTIPOITEM, PFLDESCRICAOITEM, PFLCOD_01, PFLDESC_01, PFLVINC_01, PFLVINC_02, PFLVINC_03 FROM SIS_PERFIL_VINCULOS_TMP" &
                           " WHERE PFLNROESTACAO = ? AND (PFLDESCRICAOITEM LIKE 'P%' OR PFLDESCRICAOITEM LIKE '3 -%') ORDER BY PFLTIPOITEM, PFLNROITEM", CR77LibLogin.HSIS.NroEstacao))
    End Sub

    ''' <summary>The index text, from the print screen: saved, then saved again when the window is closed with it edited.</summary>
    <Fact>
    Public Sub Indice_GravaEPedeParaSalvarAoFechar()
        CR77LibLogin.HSIS.CustomID = "CST0004"
        ' Only the unsaved-changes prompt is answered Yes, so closing with an edit saves it.
        Dim msgs As List(Of String) = Respostas("Existem alterações não salvas. Deseja salvá-las antes de sair?")
        Dim salvo As List(Of String) = Nothing
        NaTela(Nothing, Sub(t)
                            Barra(t.CRTBAR1, "Imprime")
                            Dim f As f77PerfisImprime = Global.SisMgr.My.MyProject.Forms.f77PerfisImprime
                            ' The index window is the default instance opened by this button. It
                            ' is taken on the next line.
                            Clica(f.cmdIndice)
                            Dim i As f77PerfisIndice = Global.SisMgr.My.MyProject.Forms.f77PerfisIndice
                            Try
                                Digita(i.txIndice, "PF: perfis de teste")
                                Barra(i.CRTBAR1, "Salva")
                                ' Saving is expected to write the text to the row with
                                ' pflIndCodigo 1.
                                salvo = Texto("SELECT pflIndDescricao1 FROM SIS_PERFIL_INDICE WHERE pflIndCodigo = 1")
                                Digita(i.txIndice, "PF: perfis de teste, revistos")
                                i.Close()
                            Finally
                                ' Both windows are closed even when an earlier step fails.
                                i.Close()
                                f.Close()
                            End Try
                        End Sub)
        Assert.Equal({"PF: perfis de teste"}, salvo)
        Assert.Equal({"PF: perfis de teste, revistos"}, Texto("SELECT pflIndDescricao1 FROM SIS_PERFIL_INDICE WHERE pflIndCodigo = 1"))
        Assert.Equal({"Existem alterações não salvas. Deseja salvá-las antes de sair?"}, msgs)
    End Sub

End Class
