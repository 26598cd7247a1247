''' <summary>
''' Record of two five-character fixed strings and a short; the string fields stay Nothing until
''' InitializeUDT runs, and Clone copies them deeply.
''' </summary>
Friend Structure TD_RecStack
    Implements System.ICloneable

    Dim Pai As VBLibrary.VB6FixedString
    Dim Filho As VBLibrary.VB6FixedString
    Dim Seq As Short

    ''' <summary>
    ''' The unused argument exists because a structure cannot declare a parameterless constructor.
    ''' </summary>
    Public Sub New(ByVal dummyArg As Boolean)
        InitializeUDT()
    End Sub

    Public Sub InitializeUDT()
        Pai = New VBLibrary.VB6FixedString(5)
        Filho = New VBLibrary.VB6FixedString(5)
    End Sub

    Public Function Clone() As TD_RecStack
        Dim copia As TD_RecStack = Me
        copia.Pai = Pai.Clone()
        copia.Filho = Filho.Clone()
        Return copia
    End Function

    Private Function ICloneable_Clone() As Object Implements System.ICloneable.Clone
        Return Clone()
    End Function
End Structure
