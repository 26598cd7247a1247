''' <summary>A system resource of this module and the logged user's privilege string on it.</summary>
Friend Structure TD_Recurso
    Dim CodRecurso As String
    Dim Privilegio As String
End Structure
