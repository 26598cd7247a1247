Imports System.Windows.Forms
Imports SisMgr
Imports Xunit

''' <summary>
''' The dialogs the profile screen opens on the profile in edit (PF1): companies, branches (and the
''' CST0049 variant), lotações, modules, resources, person types, payroll types, hour restrictions.
''' </summary>
Public Class VinculosTests
    Inherits BasePerfis

    Public Sub New()
        NovoPerfil("PF1", "Perfil um", 1, "1100")
    End Sub

    ''' <summary>
    ''' Appends "%" so LIKE matches by prefix, and orders by DataHora so tests compare the audit
    ''' trail in the order the operations ran; a "%" or "_" inside inicio would also act as a
    ''' wildcard.
    ''' </summary>
    Private Shared Function Auditoria(inicio As String) As List(Of String)
        Return Texto("SELECT Operacao FROM SIS_AUDITORIA WHERE Operacao LIKE ? ORDER BY DataHora", inicio & "%")
    End Function

    <Fact>
    Public Sub Empresas_ConcedeERevogaComConfirmacao()
        ' msgs collects the message boxes shown; the test expects exactly one, the removal
        ' confirmation.
        Dim msgs As List(Of String) = Respostas("Confirma a remoção do vínculo do perfil com a empresa?")
        Dim linhas As List(Of String) = Nothing
        ' Set up before the click on cmdEmpresas further down, so it acts on the companies dialog
        ' once that opens.
        Ui.Responde(Of f76PerfilEmpresa)(Sub(f)
                                             ' The True clicks are double clicks: P81 is granted
                                             ' once, and P82 is granted and then revoked. That
                                             ' gives the Inclui, Inclui, Exclui audit sequence,
                                             ' with a confirmation only for the revocation.
                                             Clica(f.Grid1, "P81", True)
                                             Clica(f.Grid1, "P82", True)
                                             Clica(f.Grid1, "P82", True)
                                             ' Read with picOK, a marked row ends in "x" and an
                                             ' unmarked one ends empty, as the assertion after the
                                             ' dialog closes shows.
                                             linhas = Grade(f.Grid1, f.picOK)
                                             ' Requires the picOK picture to be fully opaque
                                             ' (alpha 255) at pixel (8, 8).
                                             Assert.Equal(255, DirectCast(f.picOK.Picture, Drawing.Bitmap).GetPixel(8, 8).A)
                                         End Sub)
        NaTela("PF1", Sub(t) Clica(t.cmdEmpresas))
        ' Only the P8 rows are compared, so any other companies in the grid don't affect the
        ' result.
        Assert.Equal({"P81|Alfa PF|x", "P82|Beta PF|"}, linhas.Where(Function(l) l.StartsWith("P8")))
        Assert.Equal({"P81"}, Texto("SELECT CodEmpresa FROM SIS_PERFIL_EMPRESA WHERE CodPerfil = 'PF1'"))
        Assert.Equal({"Confirma a remoção do vínculo do perfil com a empresa?"}, msgs)
        Assert.Equal({"Perfil/Empresa/Inclui: PF1-P81-Alfa PF", "Perfil/Empresa/Inclui: PF1-P82-Beta PF", "Perfil/Empresa/Exclui: PF1-P82-Beta PF"}, Auditoria("Perfil/Empresa/"))
    End Sub

    ''' <summary>Runs acao on the branch screen of company P81 (granted), opened from the companies screen.</summary>
    Private Shared Sub NasFiliais(Of TForm As Form)(acao As Action(Of TForm))
        ' P81 is linked in the database first, so the branch screen opens for a company the
        ' profile already has.
        Vinculo("EMPRESA", "CodEmpresa", "PF1", "P81")
        Ui.Responde(Of f76PerfilEmpresa)(Sub(f)
                                             ' Registered before cmdFiliais is clicked, so acao
                                             ' runs on the branch dialog of type TForm. P81 is
                                             ' selected with a single click, not toggled.
                                             Ui.Responde(Of TForm)(acao)
                                             Clica(f.Grid1, "P81")
                                             Clica(f.cmdFiliais)
                                         End Sub)
        NaTela("PF1", Sub(t) Clica(t.cmdEmpresas))
    End Sub

    <Fact>
    Public Sub Filiais_TodasDeUmaVezEUmaRevogadaComConfirmacao()
        Dim msgs As List(Of String) = Respostas("Confirma a remoção do vínculo do perfil com a filial?")
        Dim linhas As List(Of String) = Nothing
        NasFiliais(Of f76PerfilEmpFilial)(Sub(f)
                                              ' chkSetReset set to 1 before cmdTodas grants every
                                              ' branch. Double-clicking branch 1 then revokes it
                                              ' with a confirmation, leaving only branch 2.
                                              Marca(f.chkSetReset, 1)
                                              Clica(f.cmdTodas)
                                              Clica(f.Grid1, "1", True)
                                              linhas = Grade(f.Grid1, f.picOK)
                                          End Sub)
        Assert.Equal({"1|Matriz|", "2|Campinas|x"}, linhas)
        Assert.Equal({"2"}, Texto("SELECT NroFilial FROM SIS_PERFIL_FILIAL WHERE CodPerfil = 'PF1'"))
        Assert.Equal({"Confirma a remoção do vínculo do perfil com a filial?"}, msgs)
    End Sub

    <Fact>
    Public Sub FiliaisCst0049_ConcedeERevogaSemConfirmar()
        ' With this CustomID the branch button is expected to open f76CstPerfilEmpFilial, the
        ' dialog type passed to NasFiliais.
        CR77LibLogin.HSIS.CustomID = "CST0049"
        ' Branch 1 of P81 is granted beforehand. The double click on 2 therefore grants it, and
        ' the one on 1 revokes it.
        Vinculo("FILIAL", "CodEmpresa, NroFilial", "PF1", "P81", 1S)
        ' No texts are given, and the test expects that no message box appears at all in this
        ' variant.
        Dim msgs As List(Of String) = Respostas()
        NasFiliais(Of f76CstPerfilEmpFilial)(Sub(f)
                                                 Clica(f.Grid1, "2", True)
                                                 Clica(f.Grid1, "1", True)
                                             End Sub)
        Assert.Equal({"2"}, Texto("SELECT NroFilial FROM SIS_PERFIL_FILIAL WHERE CodPerfil = 'PF1'"))
        Assert.Empty(msgs)
        ' The variant writes its own PerfilCst prefix with company "000"; Inclui comes before
        ' Exclui because that is the click order.
        Assert.Equal({"000|PerfilCst/Empresa/Filial/Inclui: PF1-P81-2-Campinas", "000|PerfilCst/Empresa/Filial/Exclui: PF1-P81-1-Matriz"},
                     Texto("SELECT CodEmpresa, Operacao FROM SIS_AUDITORIA WHERE Operacao LIKE 'PerfilCst/%' ORDER BY DataHora"))
    End Sub

    ''' <summary>Two lotações picked from the list, then the second one chosen and removed: the audit names it.</summary>
    <Fact>
    Public Sub Lotacoes_LiberaPelaListaERemoveAEscolhida()
        ' Branch 2 is granted first, because the lotações button is pressed with row "2" selected.
        Vinculo("FILIAL", "CodEmpresa, NroFilial", "PF1", "P81", 2S)
        Dim lista As New List(Of String)
        NasFiliais(Of f76PerfilEmpFilial)(
            Sub(f)
                Ui.Responde(Of f76PerfilLotacao)(
                    Sub(l)
                        ' PFL2 is included before PFL1, but the list then reads PFL1 then PFL2.
                        ' Index 1 is therefore PFL2, which is what gets removed and what the audit
                        ' names.
                        For Each lot As String In {"PFL2", "PFL1"}
                            ' Each pick-list handler is registered before cmdInclui opens the
                            ' list. It selects the entry whose text is lot and confirms with OK.
                            Ui.Responde(Of CRPLst80.fPickList)(Sub(p)
                                                                   p.lvItens.Items.Cast(Of ListViewItem).First(Function(i) i.Text = lot).Selected = True
                                                                   p.cmdOk.PerformClick()
                                                               End Sub)
                            Clica(l.cmdInclui)
                        Next
                        ' Captured before the removal, so it holds both included lotações.
                        lista.AddRange(Enumerable.Range(0, l.List1.ListCount).Select(Function(i) l.List1.List(i)))
                        l.List1.ListIndex = 1
                        Clica(l.cmdRemove)
                    End Sub)
                Clica(f.Grid1, "2")
                Clica(f.cmdLotacoes)
            End Sub)
        Assert.Equal({"PFL1-Diretoria", "PFL2-Produção"}, lista)
        Assert.Equal({"PFL1"}, Texto("SELECT CodLotacao FROM SIS_PERFIL_LOTACAO WHERE CodPerfil = 'PF1'"))
        Assert.Equal("Perfil/Empresa/Filial/Lotação/Exclui: PF1 - P81 - 2 - PFL2", Auditoria("Perfil/Empresa/Filial/Lotação/").Last())
    End Sub

    <Fact>
    Public Sub Modulos_ListaOsInstaladosEMarcaPorClique()
        Dim modulos As List(Of String) = Nothing, marcado As List(Of String) = Nothing
        Ui.Responde(Of f76PerfilModulo)(Sub(f)
                                            ' Keeps only column 0, the module number, of every
                                            ' row.
                                            modulos = Grade(f.Grid1).Select(Function(l) l.Split("|"c)(0)).ToList()
                                            ' Single clicks toggle here: 3 is marked, and 4 is
                                            ' marked and then unmarked.
                                            Clica(f.Grid1, "3")
                                            Clica(f.Grid1, "4")
                                            Clica(f.Grid1, "4")
                                            marcado = Grade(f.Grid1, f.picOK).Where(Function(l) l.EndsWith("|x")).ToList()
                                        End Sub)
        NaTela("PF1", Sub(t) Clica(t.cmdModulos))
        ' Optional modules (2, 5, …) are not installed; 9 and 21 are not for end users; 14 never.
        Assert.Equal({"1", "3", "4", "6", "11", "12", "13", "16", "19"}, modulos.Take(9))
        Assert.Equal({"3|Cargos, Salários e Benef. Básicos|x"}, marcado)
        Assert.Equal({"3"}, Texto("SELECT NroModulo FROM SIS_PERFIL_MODULO WHERE CodPerfil = 'PF1'"))
    End Sub

    ''' <summary>A privilege given on a resource reaches its subordinates; the customisation's only its own digits.</summary>
    <Fact>
    Public Sub Recursos_PrivilegioComSubordinadosECustomizacao()
        ' Module 3 is granted first; without a module the resource screen only warns (see the
        ' next-but-one test).
        Vinculo("MODULO", "NroModulo", "PF1", 3S)
        Dim rotulos As List(Of String) = Nothing
        Ui.Responde(Of f76PerfilRecursos)(Sub(f)
                                              ' On selecting "Tabela de Cargos", chkPriv(3) is
                                              ' disabled and the subordinates box is already
                                              ' checked.
                                              ClicaNo(f.OL1, "Tabela de Cargos")
                                              Assert.False(f.chkPriv(3).Enabled)
                                              Assert.Equal(1, f.chkSubrodinados.Value)
                                              ' Marking chkPriv(2) and saving writes "1110" to
                                              ' both R0301 and R0302, so the privilege also
                                              ' reaches the subordinate.
                                              Marca(f.chkPriv(2), 1)
                                              Barra(f.CRTBAR1, "Salva")
                                              ClicaNo(f.OL1, "Relatório PF")
                                              ' Privileges 0 and 3 on the custom resource store
                                              ' "1001" under PFREL in SIS_PERFIL_CUSTOM.
                                              Marca(f.chkPriv(0), 1)
                                              Marca(f.chkPriv(3), 1)
                                              Barra(f.CRTBAR1, "Salva")
                                              rotulos = Nos(f.OL1).Select(Function(n) n.Text).ToList()
                                          End Sub)
        NaTela("PF1", Sub(t) Clica(t.cmdRecursos))
        Assert.Equal({"R0301|1110", "R0302|1110"}, Texto("SELECT CodRecurso, Privilegio FROM SIS_PERFIL_RECURSO WHERE CodPerfil = 'PF1' ORDER BY 1"))
        Assert.Equal({"PFREL|1001"}, Texto("SELECT CodRecurso, Privilegio FROM SIS_PERFIL_CUSTOM WHERE CodPerfil = 'PF1'"))
        ' Each digit maps by position to A, I, E, X, and a 0 shows "-". So "1110" reads AIE- and
        ' "1001" reads A--X.
        Assert.Equal({"Recursos", "Cargos     (A---)", "Tabela de Cargos     (AIE-)", "Faixas     (AIE-)", "Customizações Externas", "Relatório PF     (A--X)"}, rotulos)
    End Sub

    ''' <summary>Control mode: a Sistema profile lists its modules but 9 and 21, a Controle profile only those, as the modules screen grants them.</summary>
    <Fact>
    Public Sub Recursos_ModoControleListaOsModulosDoTipoDoPerfil()
        ' Control-user mode together with SysAdmin is the setting in which the module list depends
        ' on the profile type.
        G_GEN.G_UsuarioControle = 1
        CR77LibLogin.HSIS.SysAdmin = True
        NovoPerfil("PFC", "Controle", 1, "1100")
        ' TipoPerfil is set directly in the table, making PFC the Controle profile.
        Db.Sql("UPDATE SIS_PERFIL SET TipoPerfil = 1 WHERE Codigo = 'PFC'")
        Respostas()
        Dim modulos As New List(Of String)
        For Each p As String In {"PF1", "PFC"}
            ' Both profiles get modules 3 and 9. PF1 is expected to list only 3, and PFC only 9.
            Vinculo("MODULO", "NroModulo", p, 3S)
            Vinculo("MODULO", "NroModulo", p, 9S)
            ' ItemData holds each combo entry's module number, so the joined list is, for example,
            ' "PF1:3".
            Ui.Responde(Of f76PerfilRecursos)(Sub(f) modulos.Add(p & ":" & String.Join(",", Enumerable.Range(0, f.cbModulo.ListCount).Select(Function(i) f.cbModulo.ItemData(i)))))
            NaTela(p, Sub(t) Clica(t.cmdRecursos))
        Next
        Assert.Equal({"PF1:3", "PFC:9"}, modulos)
    End Sub

    <Fact>
    Public Sub Recursos_SemModuloAvisaEFecha()
        ' The constructor grants PF1 no module, so opening resources should only warn.
        Dim msgs As List(Of String) = Respostas()
        NaTela("PF1", Sub(t) Clica(t.cmdRecursos))
        Assert.Equal({"Não há módulo disponível para este perfil!"}, msgs)
    End Sub

    <Fact>
    Public Sub TiposDePessoa_MarcaEDesmarcaComDuploClique()
        Dim linhas As List(Of String) = Nothing
        Ui.Responde(Of f76PerfilTipoPessoa)(Sub(f)
                                                ' Double clicks: PFE is granted; PFT is granted and
                                                ' then revoked.
                                                Clica(f.Grid1, "PFE", True)
                                                Clica(f.Grid1, "PFT", True)
                                                Clica(f.Grid1, "PFT", True)
                                                linhas = Grade(f.Grid1, f.picOK).Where(Function(l) l.StartsWith("PF")).ToList()
                                            End Sub)
        NaTela("PF1", Sub(t) Clica(t.cmdTpPessoas))
        Assert.Equal({"PFE|Empregado|x", "PFT|Terceiro|"}, linhas)
        Assert.Equal({"PFE"}, Texto("SELECT CodTipoPessoa FROM SIS_PERFIL_TIPOPESSOA WHERE CodPerfil = 'PF1'"))
    End Sub

    ''' <summary>Payroll codes need not be numbers.</summary>
    <Fact>
    Public Sub TiposDeFolha_MarcaEDesmarcaComDuploClique()
        ' Grants 8813, grants 8801, then revokes 8813, leaving only 8801; the audit lists all
        ' three operations in that order.
        Ui.Responde(Of f76PerfilFolha)(Sub(f)
                                           Clica(f.Grid1, "8813", True)
                                           Clica(f.Grid1, "8801", True)
                                           Clica(f.Grid1, "8813", True)
                                       End Sub)
        NaTela("PF1", Sub(t) Clica(t.cmdTpFolha))
        Assert.Equal({"8801"}, Texto("SELECT CodFolha FROM SIS_PERFIL_FOLHA WHERE CodPerfil = 'PF1'"))
        Assert.Equal({"Perfil/Folha/Inclui: PF1-8813-Décimo Terceiro", "Perfil/Folha/Inclui: PF1-8801-Mensal", "Perfil/Folha/Exclui: PF1-8813-Décimo Terceiro"}, Auditoria("Perfil/Folha/"))
    End Sub

    <Fact>
    Public Sub RestricaoDeHorario_RecusaInicioDepoisDoFimEGrava()
        Dim msgs As List(Of String) = Respostas()
        Dim lista As New List(Of String)
        Ui.Responde(Of f77PerfilRestrHorario)(Sub(f)
                                                  ' Inclui starts a new restriction. ListIndex 1 is
                                                  ' stored as DiaSemana 2 and shown as
                                                  ' "Segunda-feira".
                                                  Barra(f.CRTBAR1, "Inclui")
                                                  f.cbDia.ListIndex = 1
                                                  Digita(f.txInicio, "13:00")
                                                  Digita(f.txFim, "12:00")
                                                  ' Start 13:00 after end 12:00 is refused with the
                                                  ' format message and nothing is saved.
                                                  Barra(f.CRTBAR1, "Salva")
                                                  ' Only the start changes. "8:00" is stored and shown
                                                  ' zero-padded as "08:00".
                                                  Digita(f.txInicio, "8:00")
                                                  Barra(f.CRTBAR1, "Salva")
                                                  lista.AddRange(Enumerable.Range(0, f.List1.ListCount).Select(Function(i) f.List1.List(i)))
                                              End Sub)
        NaTela("PF1", Sub(t) Clica(t.cmdRestrHorario))
        Assert.Equal({"Informe os horários como HH:mm, o início antes do fim!"}, msgs)
        Assert.Equal({"Segunda-feira: 08:00 às 12:00"}, lista)
        Assert.Equal({"2|08:00|12:00"}, Texto("SELECT DiaSemana, InicioRestricao, FimRestricao FROM SIS_PERFIL_RESTRICAO WHERE CodPerfil = 'PF1'"))
    End Sub

End Class
