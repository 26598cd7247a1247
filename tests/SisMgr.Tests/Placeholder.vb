Public Class PlaceholderTests
    <Xunit.Fact>
    Public Sub Builds()
    End Sub
End Class
