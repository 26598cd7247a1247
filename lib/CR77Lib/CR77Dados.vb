''' <summary>
''' The libraries' own SQL: runs on the session's connection (HSIS.BDConexao, opened by
''' CR_f77AbreConexao), values passed as "?" parameters.
''' </summary>
Friend Module CR77Dados

    Friend Function CR_fConectado() As Boolean
        Return HSIS.BDConexao IsNot Nothing AndAlso HSIS.BDConexao.State = ADODB.ObjectStateEnum.adStateOpen
    End Function

    Friend Function CR_fSQL(pSQL As String, ParamArray pValores() As Object) As ADODB.Recordset
        Return CR_fSQLCnx(HSIS.BDConexao, pSQL, pValores)
    End Function

    Friend Function CR_fSQLCnx(pCnx As ADODB.Connection, pSQL As String, ParamArray pValores() As Object) As ADODB.Recordset
        Dim cmd As New ADODB.Command With {.ActiveConnection = pCnx, .CommandText = pSQL}
        For Each v As Object In pValores
            Dim tipo As ADODB.DataTypeEnum = ADODB.DataTypeEnum.adVarChar
            If TypeOf v Is Short Then
                tipo = ADODB.DataTypeEnum.adSmallInt
            ElseIf TypeOf v Is Integer Then
                tipo = ADODB.DataTypeEnum.adInteger
            ElseIf TypeOf v Is Date Then
                tipo = ADODB.DataTypeEnum.adDBTimeStamp
            End If
            cmd.Parameters.Append(cmd.CreateParameter("", tipo, ADODB.ParameterDirectionEnum.adParamInput, 0, v))
        Next
        Return cmd.Execute()
    End Function

    ''' <summary>The field's value as text: NULL gives "".</summary>
    Friend Function CR_fCampo(pRs As ADODB.Recordset, pNome As String) As String
        Return "" & pRs.Fields(pNome).Value
    End Function

End Module
