' Replicates the access settings of chosen basic profiles into company- and branch-specific
' profiles. Form_Load gives the replication object its database connection, lists the basic
' profiles and loads the companies. Picking a company sets sCodEmp and sNomEmp and reloads the
' branch list for that company. cmdExecuta_Click then deletes and recreates one specific profile
' for each selected profile and branch pair. A company must be picked before executing, because
' the new profile codes and descriptions are built from sCodEmp and sNomEmp.
Option Strict Off
Option Explicit On
Imports VBLibrary
Imports VBLibrary.Support
Imports VBLibrary.VB6Methods
Partial Friend Class f76PerfilReplicaPerfilBasico
	Inherits VB6Form
	
	Dim oPerfil As New CRSegMgr80.Perfil
	''' <summary>
	''' Company code and name parsed from cbEmpresa's text; they are empty when no dash is found,
	''' and both the branch query and the profile naming read them.
	''' </summary>
	Private sCodEmp As String = ""
	Private sNomEmp As String = ""
	
	''' <summary>
	''' Deletes and replicates the specific profiles; its connection is assigned in Form_Load.
	''' </summary>
	Private oPerfRepl As New o77PerfilReplicacao
	
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		MyBase.ObjectIsInitializing = False
	End Sub
	
	Private Sub sCarregaFiliais(ByRef pLstFilial As VB6CheckedListBox)
    
        Dim sSQL As String = ""
        Dim rsFilial As ADODB.Recordset
        Dim cmdFilial As ADODB.Command

        On Error GoTo Trata_Erro

        pLstFilial.Clear()

        sSQL = "SELECT filNroFilial, filNomeFilial FROM FILIAL"
        sSQL = sSQL & " WHERE filCodEmpresa = ?"
        ' Only branches whose filHabilitado is 0 or null are listed.
        sSQL = sSQL & " AND (filHabilitado = 0 OR filHabilitado Is Null) "
        sSQL = sSQL & " ORDER BY filNroFilial ASC"

        cmdFilial = New ADODB.Command
        cmdFilial.ActiveConnection = HSIS.BDConexao
        cmdFilial.CommandText = sSQL
        ' The parameter size is the company code length plus one, so an empty code still gives a
        ' size of 1.
        cmdFilial.Parameters.Append(cmdFilial.CreateParameter("filCodEmpresa", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Len(sCodEmp) + 1, sCodEmp))
        rsFilial = cmdFilial.Execute()

        Do While Not rsFilial.EOF

            ' Each item is the formatted branch number, a dash and the name; cmdExecuta_Click
            ' splits it on the first dash.
            pLstFilial.AddItem(oLib.CR_fAjustaDireita(rsFilial.Fields("filNroFilial").Value, 4, "0") & "-" & rsFilial.Fields("filNomeFilial").Value, -1)

            rsFilial.MoveNext()

        Loop

Sai_Trata_Erro:
        ' The recordset is still Nothing if the error came before Execute, so it is closed only
        ' when it exists.
        If Not rsFilial Is Nothing Then
            rsFilial.Close()
        End If
        rsFilial = Nothing
        sSQL = ""
        Exit Sub

Trata_Erro:

        ' When the error handler returns 5, execution goes on after the failing statement; any
        ' other result jumps to the cleanup.
        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Filiais")
            Case 5
                Resume Next
            Case Else
                Resume Sai_Trata_Erro
        End Select

    End Sub

    Private Sub sListaPerfisBasicos()

        On Error GoTo Trata_Erro

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        List1.Clear()

        With oPerfil

            .Busca(True)

            ' The search is read forward until Retorno is no longer 0.
            While .Retorno = 0

                ' Only profiles with Supervisor 3 or 4 count as basic profiles.
                If .Supervisor = 3 Or .Supervisor = 4 Then

                    Me.List1.AddItem(.Codigo & " - " & .Denominacao, -1)
                    Me.List1.Selected(List1.NewIndex) = False

                End If

                .LeProximo()

            End While

        End With

Sai_Trata_Erro:

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub

Trata_Erro:

        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Lista Perfis Básicos", 0)

        Resume Sai_Trata_Erro


    End Sub

    Private Sub cbEmpresa_Click() Handles cbEmpresa.Click

        Dim sAux As String = ""

        '╔════════════════════════════════════════════════════════╗
        '║Atualiza Empresa
        '╚════════════════════════════════════════════════════════╝
        ProgresBar.Value = 0
        sAux = cbEmpresa.Text
        ' The text is split around " - ". For "12 - ACME", nPos is 4, so Left takes 2 characters
        ' ("12") and Mid from position 6 gives "ACME".
        Dim nPos As Short = InStr(sAux, "-")
        If (nPos = 0) Then
            sCodEmp = ""
            sNomEmp = ""
        Else
            sCodEmp = Microsoft.VisualBasic.Left(sAux, nPos - 2)
            sNomEmp = Mid(sAux, nPos + 2)
        End If

        '╔════════════════════════════════════════════════════════╗
        '║Atualiza Filiais
        '╚════════════════════════════════════════════════════════╝
        Call sCarregaFiliais(List2)

    End Sub

    Private Sub cmdDesmarcaTodos_Click() Handles cmdDesmarcaTodos.Click
        Dim i As Short

        For i = 0 To List1.ListCount - 1
            Me.List1.Selected(i) = False
        Next

    End Sub

    Private Sub cmdExecuta_Click() Handles cmdExecuta.Click

        Dim i, j As Short
        Dim sAux As String = ""
        Dim nPos As Short
        Dim sPerfBas As String = ""
        Dim sDesPerfBas As String = ""
        Dim nPas As Double

        Dim sAuxFil As String = ""
        Dim sFilCod As String = ""
        Dim sFilNom As String = ""

        Dim sPerfEspec As String = ""
        Dim sDescPerfEspec As String = ""

        On Error GoTo Trata_Erro

        '╔════════════════════════════════════════════════════════╗
        '║Testes para saida do processamento
        '╚════════════════════════════════════════════════════════╝
        If List1.SelCount = 0 Then
            MsgBox6("Nenhum perfil básico selecionado!", MsgBoxStyle.Critical, "Crítica")
            Exit Sub
        End If
        If List2.SelCount = 0 Then
            MsgBox6("Nenhuma filial selecionada!", MsgBoxStyle.Critical, "Crítica")

            Exit Sub
        End If

        '╔════════════════════════════════════════════════════════╗
        '║Cálculo do passo para progress bar
        '╚════════════════════════════════════════════════════════╝
        nPas = 100 / Me.List1.ListCount
        ' The button stays disabled during replication and is turned back on at Sai_Trata_Erro on
        ' both the normal and the error path.
        Me.cmdExecuta.Enabled = False

        '╔════════════════════════════════════════════════════════╗
        '║Processo de replicação
        '╚════════════════════════════════════════════════════════╝
        For i = 1 To Me.List1.ListCount
            ' The loop counter starts at 1, while list indexes start at 0.
            If Me.List1.Selected(i - 1) = True Then
                sAux = Me.List1.List(i - 1)
                nPos = InStr(sAux, "-")
                sPerfBas = Trim(Microsoft.VisualBasic.Left(sAux, nPos - 1))
                ' Codes longer than 3 characters are reported and skipped, which keeps the
                ' specific code to at most 8 characters.
                If Len6(sPerfBas) > 3 Then
                    MsgBox6("Perfil básico com tamanho superior a 3 caracteres, perfil ignorado! Cód.: " & sPerfBas, MsgBoxStyle.Critical, "Crítica")
                Else
                    sDesPerfBas = Trim(Mid(sAux, nPos + 1))

                    For j = 1 To Me.List2.ListCount
                        If Me.List2.Selected(j - 1) = True Then
                            sAuxFil = Me.List2.List(j - 1)
                            nPos = InStr(sAuxFil, "-")
                            sFilCod = Trim(Microsoft.VisualBasic.Left(sAuxFil, nPos - 1))
                            sFilNom = Trim(Mid(sAuxFil, nPos + 1))
                            ' The specific code is the basic code, the last 2 characters of the
                            ' zero-padded company code and the last 3 of the zero-padded branch
                            ' code. For "ABC", company "1" and branch "0007" this gives
                            ' "ABC01007".
                            sPerfEspec = sPerfBas & Microsoft.VisualBasic.Right("00" & sCodEmp, 2) & Microsoft.VisualBasic.Right("000" & sFilCod, 3)
                            ' For example, "Basic_1_0007_Center (ACME)".
                            sDescPerfEspec = sDesPerfBas & "_" & sCodEmp & "_" & sFilCod & "_" & sFilNom & " (" & sNomEmp & ")"

                            '╔════════════════════════════════════════════════════════╗
                            '║Replica ACL do perfil básico para o perfil específico
                            '╚════════════════════════════════════════════════════════╝
                            oPerfRepl.Exclui(sPerfEspec)
                            ' Val turns the branch text into a number, so "0007" becomes 7.
                            oPerfRepl.ReplicaPerfil(sPerfBas, sPerfEspec, sDescPerfEspec, sCodEmp, Val(sFilCod))

                        End If
                    Next
                End If

            End If

            ProgresBar.Value = (nPas * i)

        Next

        ' Setting the bar to 100 at the end absorbs any rounding left over from the step values.
        ProgresBar.Value = 100

Sai_Trata_Erro:
        Me.cmdExecuta.Enabled = True

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:

        ' Any error stops all remaining replication and goes to the cleanup.
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Executa Seleção Coletiva")

        Resume Sai_Trata_Erro
        Resume

    End Sub

    Private Sub cmdSelTodos_Click() Handles cmdSelTodos.Click
        Dim i As Short

        For i = 0 To List1.ListCount - 1
            Me.List1.Selected(i) = True
        Next

    End Sub

    Private Sub cmdSelTodosPE_Click() Handles cmdSelTodosPE.Click
        Dim i As Short

        For i = 0 To List2.ListCount - 1
            Me.List2.Selected(i) = True
        Next

    End Sub

	Private Sub cmdDesmarcaTodosPE_Click() Handles cmdDesmarcaTodosPE.Click
		Dim i As Short
		
		For i = 0 To List2.ListCount - 1
			Me.List2.Selected(i) = False
		Next 
		
	End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        Dim sKey As String = ""


        ' Turn on Error Handler
        On Error GoTo Trata_Erro

        sKey = button.Key
        ' Only the "SAI" key does anything here; it closes the form.
        Select Case sKey

            Case "SAI"

                Unload6(Me)

                Exit Sub

        End Select

Sai_Trata_Erro:

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub

Trata_Erro:

        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)

        Resume Sai_Trata_Erro

    End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		Call setaHelpContextID(Me)
        CR_s76CenterForm(Me)

		'╔═════════════════════════════════════════════════════╗
		'║Cria Barra de toolbar Cabec.
		'╠═════════════════════════════════════════════════════╣
		'║Botoes: Sair
		'╚═════════════════════════════════════════════════════╝
		Me.CRTBAR1.CR_SetBarra("0000000")
		
		With oPerfRepl
			' The replication object shares the application's connection and class with the rest
			' of the form.
			.BDConexao = HSIS.BDConexao
			.BDClasse = HSIS.BDClasse
		End With 
		
		
		ProgresBar.Value = 0
		
		'Lista os perfis básicos
		Call sListaPerfisBasicos()
		
		'carrega lista de empresas
		Call CRObsoletas.CR_sCarregaEmpresas(cbEmpresa, "", 0, "")
		
	End Sub
	
	Private Sub List1_Click() Handles List1.Click
		' Changing either selection resets the progress bar from the previous run.
		ProgresBar.Value = 0
	End Sub
	
	Private Sub List2_Click() Handles List2.Click
		ProgresBar.Value = 0
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
	End Sub
End Class
