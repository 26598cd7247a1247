' Temporary shells so that src/ compiles while the program's missing parts are written (issue 7); to be replaced.
Friend Class f77PerfilRestrHorario
    Inherits VBLibrary.VB6Form
End Class
