Option Strict Off
Option Explicit On
Imports VBLibrary

''' <summary>Ajuda › Sobre: the program's version and the session in use, as HSIS holds them.</summary>
Partial Friend Class f77InfoSessao
	Inherits VB6Form

	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		MyBase.ObjectIsInitializing = False
	End Sub

	Private Sub cmdOK_Click() Handles cmdOK.Click
		VB6Methods.Unload6(Me)
	End Sub

	Private Sub Form_Load() Handles MyBase.Load
		setaHelpContextID(Me)
		' A field that can't be read (no connection yet, no main window) stays blank.
		On Error Resume Next
		CR_s76CenterForm(Me)
		Me.Icon = CR77LibView.FMDI.Icon

		With HSIS
			lblVersao.Caption = .VERSAO
			lblUsuario.Caption = .UsrNome
			' The same level names as MDIGen's status bar.
			If .SysAdmin Then
				lblNivel.Caption = "Admin. Interno"
			Else
				lblNivel.Caption = IIf(.UsrNivel = 0, "Supervisor", "Operador")
			End If
			lblFonteDados.Caption = .BDDSN
			lblBancoDados.Caption = .BDConexao.DefaultDatabase
			lblEstacao.Caption = .NomeEstacao
		End With
	End Sub
End Class
