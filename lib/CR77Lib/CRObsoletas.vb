''' <summary>Older helpers the program still calls.</summary>
Public Module CRObsoletas

    ''' <summary>
    ''' Fills a combo with the companies as "&lt;code&gt; - &lt;razão social&gt;" (EMPRESA) and selects the
    ''' first: the callers read the chosen company from the combo's text at once.
    ''' </summary>
    Public Sub CR_sCarregaEmpresas(pCombo As Object, pCodEmpresa As String, pModo As Short, pUsuario As String)
        Try
            pCombo.Clear()
            Dim rs As ADODB.Recordset = CR_fSQL("SELECT empCodEmpresa, empRazaoSocial FROM EMPRESA ORDER BY empCodEmpresa")
            Do While Not rs.EOF
                pCombo.AddItem(CR_fCampo(rs, "empCodEmpresa") & " - " & CR_fCampo(rs, "empRazaoSocial"))
                rs.MoveNext()
            Loop
            If pCombo.ListCount > 0 Then pCombo.ListIndex = 0
        Catch ex As Exception
            oErr.CR_ExibeErros(Err.Number, ex.Message, MsgBoxStyle.Critical, "Carga das Empresas", 0)
        End Try
    End Sub

End Module
