Imports System.ComponentModel
Imports SegBD = CRSegMgr80.SegBD

Namespace CREmp80

    ''' <summary>
    ''' The only mode; CR_Carrega accepts it but does not read it.
    ''' </summary>
    Public Enum crEnumModoCargaDeEmpresa
        crModoCargaPadrao = 0
    End Enum

    ''' <summary>
    ''' The company picker: a list of the companies (EMPRESA) as "code - name". Choosing one sets
    ''' CR_CodEmpresa and CR_RazaoSocial and raises Resposta(True); a failure raises Erro.
    ''' </summary>
    Public Class CREMP
        Inherits UserControl
        Implements ISupportInitialize

        Friend WithEvents cbEmpresa As New ComboBox With {.Name = "cbEmpresa", .DropDownStyle = ComboBoxStyle.DropDownList, .Dock = DockStyle.Fill}
        ''' <summary>
        ''' mCodigos and mNomes stay index-aligned with the combo's items: item i shows mCodigos(i)
        ''' &amp; " - " &amp; mNomes(i).
        ''' </summary>
        Private ReadOnly mCodigos As New List(Of String)
        Private ReadOnly mNomes As New List(Of String)
        ''' <summary>
        ''' Can hold a code that is not in the list; CR_Carrega reapplies it after reloading.
        ''' </summary>
        Private mCodEmpresa As String = ""

        Public Event Resposta(pModo As Boolean)
        Public Event Erro(CodErro As Integer, Descricao As String, OndeOcorreu As String, Tipo As Short)

        Public Sub New()
            Controls.Add(cbEmpresa)
        End Sub

        Public Property CR_DBConexao As ADODB.Connection
        Public Property CR_DBClasse As Short
        Public Property CR_UserID As String = ""
        Public Property CR_UserNivel As Short
        Public Property BackStyle As VBLibrary.VB6BackStyleConstants

        ''' <summary>The chosen company; setting a loaded code selects it.</summary>
        Public Property CR_CodEmpresa As String
            Get
                Return mCodEmpresa
            End Get
            Set(value As String)
                mCodEmpresa = If(value, "")
                ' Selecting by index fires SelectedIndexChanged and so Resposta(True) when the
                ' index changes. An unknown code keeps the old selection while mCodEmpresa takes
                ' the new value.
                If mCodigos.Contains(mCodEmpresa) Then cbEmpresa.SelectedIndex = mCodigos.IndexOf(mCodEmpresa)
            End Set
        End Property

        Public ReadOnly Property CR_RazaoSocial As String
            Get
                Dim i As Integer = mCodigos.IndexOf(mCodEmpresa)
                ' A code not among the loaded companies gives "", so the name can be empty while
                ' CR_CodEmpresa is not.
                Return If(i < 0, "", mNomes(i))
            End Get
        End Property

        ''' <summary>Fills the list with every company.</summary>
        Public Sub CR_Carrega(pModo As crEnumModoCargaDeEmpresa)
            Try
                ' Clearing the items drops the selection to -1; the handler ignores that index.
                cbEmpresa.Items.Clear()
                mCodigos.Clear()
                mNomes.Clear()
                Dim rs As ADODB.Recordset = SegBD.Consulta(CR_DBConexao, "SELECT empCodEmpresa, empRazaoSocial FROM EMPRESA ORDER BY empCodEmpresa")
                Do Until rs.EOF
                    mCodigos.Add(SegBD.Texto(rs.Fields(0).Value))
                    mNomes.Add(SegBD.Texto(rs.Fields(1).Value))
                    cbEmpresa.Items.Add(mCodigos(mCodigos.Count - 1) & " - " & mNomes(mNomes.Count - 1))
                    rs.MoveNext()
                Loop
                ' Reassigning the remembered code reselects it in the new list, so the choice
                ' survives a reload. If the code is gone, nothing is selected.
                CR_CodEmpresa = mCodEmpresa
            Catch ex As Exception
                ' Errors go to the Erro event rather than a message box, and the list may be left
                ' partly filled.
                RaiseEvent Erro(Err.Number, ex.Message, "CREMP.CR_Carrega", 0)
            End Try
        End Sub

        Private Sub cbEmpresa_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbEmpresa.SelectedIndexChanged
            If cbEmpresa.SelectedIndex < 0 Then Exit Sub
            ' A user's pick replaces the code and is announced through Resposta(True).
            mCodEmpresa = mCodigos(cbEmpresa.SelectedIndex)
            RaiseEvent Resposta(True)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
