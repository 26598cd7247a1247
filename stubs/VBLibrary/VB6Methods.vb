' Stand-in for the VB6 migration runtime (VBLibrary): VB6's global functions.
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Namespace VBLibrary

    Public NotInheritable Class VB6Methods
        ''' <summary>Set only by a test: answers each message box instead of showing it.</summary>
        Public Shared MsgBoxAnswer As Func(Of String, MsgBoxStyle, String, MsgBoxResult)

        Public Shared Function MsgBox6(prompt As Object, Optional buttons As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional title As Object = Nothing) As MsgBoxResult
            If MsgBoxAnswer IsNot Nothing Then Return MsgBoxAnswer("" & prompt, buttons, "" & title)
            Return MsgBox(prompt, buttons, If(title, Reflection.Assembly.GetEntryAssembly()?.GetName().Name))
        End Function

        ''' <summary>VB6 Load: raises the form's Load without showing it. Called last in Sub Main, it runs
        ''' the program's message loop while the form is up.</summary>
        Public Shared Sub Load6(form As VB6Form)
            form.LoadForm()
            If Not Application.MessageLoop AndAlso Not form.IsDisposed AndAlso form.Visible Then Application.Run(form)
        End Sub

        ''' <summary>VB6 Unload: QueryUnload, Unload, then the form is destroyed unless Cancel was set.</summary>
        Public Shared Sub Unload6(form As VB6Form)
            form.UnloadForm()
        End Sub

        Public Shared Sub DoEvents6()
            Application.DoEvents()
        End Sub

        Public Shared Function IsNumeric6(expression As Object) As Boolean
            Return IsNumeric(expression)
        End Function

        Public Shared Function Len6(expression As String) As Integer
            Return Len(expression)
        End Function

        ''' <summary>The byte size of a structure, as Win32 calls expect in cbSize fields.</summary>
        Public Shared Function Len6(Of T As Structure)(expression As T) As Integer
            Return Marshal.SizeOf(expression)
        End Function

        Public Shared Function String6(number As Integer, character As String) As String
            Return StrDup(number, character)
        End Function

        Public Shared Function Split6(expression As String, delimiter As String, limit As Integer, compare As CompareMethod) As String()
            Return Split(expression, delimiter, limit, compare)
        End Function

        Public Shared Function CDate6(expression As Object) As Date
            Dim d As Date
            Return If(TryDate(expression, d), d, CDate(expression))
        End Function

        ''' <summary>Reads a date as VB6 did: in the locale's order, or day first when that order gives no date.</summary>
        Private Shared Function TryDate(value As Object, ByRef d As Date) As Boolean
            If IsDate(value) Then d = CDate(value) : Return True
            Return TypeOf value Is String AndAlso Date.TryParseExact(value, "d/M/yyyy", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d)
        End Function

        ''' <summary>VB6 Format: a string holding a date is formatted as that date, and "mm" there is the month.</summary>
        Public Shared Function Format6(expression As Object, Optional style As String = "", Optional dayOfWeek As FirstDayOfWeek = FirstDayOfWeek.Sunday, Optional weekOfYear As FirstWeekOfYear = FirstWeekOfYear.Jan1) As String
            Dim d As Date
            If TypeOf expression Is String AndAlso Not IsNumeric(expression) AndAlso TryDate(expression, d) Then expression = d
            If TypeOf expression Is Date Then style = style.Replace("mm", "MM")
            Return Format(expression, style)
        End Function

        ''' <summary>VB6 LoadPicture: no file name gives no picture.</summary>
        Public Shared Function LoadPicture6(Optional fileName As Object = Nothing, Optional size As Object = Nothing, Optional colorDepth As Object = Nothing, Optional x As Object = Nothing, Optional y As Object = Nothing) As Image
            Return If(String.IsNullOrEmpty(fileName), Nothing, Image.FromFile(fileName))
        End Function

        ''' <summary>VB6 Dir: the first match of a pattern, then (with no arguments) the next, then "".</summary>
        Public Shared Function Dir6(Optional pathName As String = Nothing, Optional attributes As FileAttribute = FileAttribute.Normal) As String
            Return If(pathName Is Nothing, Dir(), Dir(pathName, attributes))
        End Function
    End Class

    Public NotInheritable Class VB6ArrayMethods
        Public Shared Sub Erase6(Of T)(ByRef array As T())
            array = Nothing
        End Sub

        Public Shared Function UBound6(array As Array, Optional rank As Integer = 1) As Integer
            Return UBound(array, rank)
        End Function
    End Class

    Public NotInheritable Class VB6FileMethods
        Public Shared Function FreeFile6(Optional range As Integer = 0) As Integer
            Return FreeFile()
        End Function

        Public Shared Sub FileOpen6(fileNumber As Integer, fileName As String, mode As OpenMode, Optional access As OpenAccess = OpenAccess.Default, Optional share As OpenShare = OpenShare.Default, Optional recordLength As Integer = -1)
            FileOpen(fileNumber, fileName, mode, access, share, recordLength)
        End Sub

        Public Shared Function EOF6(fileNumber As Integer) As Boolean
            Return EOF(fileNumber)
        End Function

        Public Shared Function FileLineInput6(fileNumber As Integer) As String
            Return LineInput(fileNumber)
        End Function

        Public Shared Sub FileClose6(fileNumber As Integer)
            FileClose(fileNumber)
        End Sub
    End Class

    Public NotInheritable Class VB6VariantMethods
        Public Shared Function Chr6(charCode As Integer) As String
            Return Chr(charCode)
        End Function

        ''' <summary>VB6 DateDiff; string arguments are read as dates.</summary>
        Public Shared Function DateDiff6(interval As String, date1 As Object, date2 As Object, Optional dayOfWeek As FirstDayOfWeek = FirstDayOfWeek.Sunday, Optional weekOfYear As FirstWeekOfYear = FirstWeekOfYear.Jan1) As Long
            Return DateDiff(interval, VB6Methods.CDate6(date1), VB6Methods.CDate6(date2), dayOfWeek, weekOfYear)
        End Function
    End Class

    ''' <summary>A VB6 fixed-length string (String * n).</summary>
    Public Class VB6FixedString
        Private ReadOnly mValue As String

        Public Sub New(length As Integer)
            mValue = New String(ChrW(0), length)
        End Sub

        Public Function Clone() As VB6FixedString
            Return DirectCast(MemberwiseClone(), VB6FixedString)
        End Function
    End Class

End Namespace
