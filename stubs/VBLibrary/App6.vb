' Stand-in for the VB6 migration runtime (VBLibrary): VB6's App and Screen objects, reached as
' VisualBasic6_Support.App6/Screen6 and, where VBLibrary is imported, as App6/Screen6.
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms

Namespace VisualBasic6_Support

    ''' <summary>VB6 App: the program that calls it (its folder, file name and version).</summary>
    Public Class App6
        Private Shared mInstanceLock As IO.FileStream
        Private Shared mPrevInstance As Boolean?

        Protected Sub New()
        End Sub

        Public Shared Property HelpFile As String = ""

        ''' <summary>The program's folder, without a trailing separator.</summary>
        Public Shared ReadOnly Property Path As String
            <MethodImpl(MethodImplOptions.NoInlining)>
            Get
                Return IO.Path.GetDirectoryName(Assembly.GetCallingAssembly().Location)
            End Get
        End Property

        Public Shared ReadOnly Property EXEName As String
            <MethodImpl(MethodImplOptions.NoInlining)>
            Get
                Return Assembly.GetCallingAssembly().GetName().Name
            End Get
        End Property

        Public Shared ReadOnly Property Major As Integer
            <MethodImpl(MethodImplOptions.NoInlining)>
            Get
                Return Assembly.GetCallingAssembly().GetName().Version.Major
            End Get
        End Property

        Public Shared ReadOnly Property Minor As Integer
            <MethodImpl(MethodImplOptions.NoInlining)>
            Get
                Return Assembly.GetCallingAssembly().GetName().Version.Minor
            End Get
        End Property

        ''' <summary>True when another copy of the program runs: it holds the lock on a file beside the program.</summary>
        Public Shared ReadOnly Property PrevInstance As Boolean
            <MethodImpl(MethodImplOptions.NoInlining)>
            Get
                If mPrevInstance Is Nothing Then
                    Dim program = Assembly.GetCallingAssembly()
                    mInstanceLock = New IO.FileStream(program.Location & ".lock", IO.FileMode.OpenOrCreate, IO.FileAccess.ReadWrite, IO.FileShare.ReadWrite)
                    Try
                        mInstanceLock.Lock(0, 1)
                        mPrevInstance = False
                    Catch ex As IO.IOException
                        mPrevInstance = True
                    End Try
                End If
                Return mPrevInstance
            End Get
        End Property
    End Class

    ''' <summary>VB6 Screen: its size in twips and the application-wide mouse pointer.</summary>
    Public Class Screen6
        Private Shared mPointer As VBLibrary.VBRUN.MousePointerConstants

        Protected Sub New()
        End Sub

        Public Shared ReadOnly Property Width As Integer
            Get
                Return Screen.PrimaryScreen.Bounds.Width * VBLibrary.VB6Form.Twips
            End Get
        End Property

        Public Shared ReadOnly Property Height As Integer
            Get
                Return Screen.PrimaryScreen.Bounds.Height * VBLibrary.VB6Form.Twips
            End Get
        End Property

        Public Shared Property MousePointer As VBLibrary.VBRUN.MousePointerConstants
            Get
                Return mPointer
            End Get
            Set(value As VBLibrary.VBRUN.MousePointerConstants)
                mPointer = value
                Application.UseWaitCursor = value = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
            End Set
        End Property
    End Class

End Namespace

Namespace VBLibrary
    Public Class App6
        Inherits VisualBasic6_Support.App6
    End Class

    Public Class Screen6
        Inherits VisualBasic6_Support.Screen6
    End Class
End Namespace
