' Stand-in for the VB6 migration runtime (VBLibrary): VB6's global functions.
Namespace VBLibrary

    Public NotInheritable Class VB6Methods
        ''' <summary>Set only by a test: answers each message box instead of showing it.</summary>
        Public Shared MsgBoxAnswer As Func(Of String, MsgBoxStyle, String, MsgBoxResult)

        Public Shared Function MsgBox6(prompt As Object, Optional buttons As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional title As Object = Nothing) As MsgBoxResult
            If MsgBoxAnswer IsNot Nothing Then Return MsgBoxAnswer("" & prompt, buttons, "" & title)
            Return MsgBox(prompt, buttons, title)
        End Function
    End Class

End Namespace
