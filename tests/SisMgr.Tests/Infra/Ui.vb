Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports System.Windows.Forms

' The program keeps global state (HSIS, default form instances, the connection): tests run one
' at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs every WinForms action of the tests on one STA thread with a message loop. Message boxes
''' are answered through VBLibrary.VB6Methods.MsgBoxAnswer; other modal windows through Responde.
''' </summary>
Public Module Ui

    ''' <summary>An action still waiting after this long closes the modal windows and fails.</summary>
    Private ReadOnly Tempo As TimeSpan = TimeSpan.FromSeconds(60)

    Private mUi As Control
    Private mErroResposta As Exception
    ' The waiting answers' timers, held so that they are not collected.
    Private ReadOnly mEsperas As New HashSet(Of Threading.Timer)

    Private Function Fila() As Control
        SyncLock GetType(Ui)
            If mUi Is Nothing Then
                Dim pronto As New ManualResetEventSlim()
                Dim t As New Thread(Sub()
                                        Dim c As New Control()
                                        c.CreateControl()
                                        mUi = c
                                        pronto.Set()
                                        ' Under Mono, the end of a nested loop (Sub Main's Load6 after a
                                        ' dialog) also ends this one: it runs again until the tests end.
                                        Dim fim As Boolean
                                        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub()
                                                                                             fim = True
                                                                                             c.BeginInvoke(New Action(AddressOf Application.ExitThread))
                                                                                         End Sub
                                        Do
                                            Application.Run()
                                        Loop Until fim
                                    End Sub) With {.IsBackground = True}
                t.SetApartmentState(ApartmentState.STA)
                t.Start()
                pronto.Wait()
            End If
            Return mUi
        End SyncLock
    End Function

    ''' <summary>Runs the action on the UI thread and waits for it; its exception is the test's.</summary>
    Public Sub Run(acao As Action)
        If Not Fila().InvokeRequired Then acao() : Return
        Dim erro As Exception = Nothing
        Dim fim As IAsyncResult = mUi.BeginInvoke(New Action(Sub()
                                                                  Try
                                                                      acao()
                                                                  Catch ex As Exception
                                                                      erro = ex
                                                                  End Try
                                                              End Sub))
        If Not fim.AsyncWaitHandle.WaitOne(Tempo) Then
            mUi.BeginInvoke(New Action(Sub()
                                           For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).Reverse().ToList()
                                               f.Close()
                                           Next
                                       End Sub))
            fim.AsyncWaitHandle.WaitOne(Tempo)
            Throw New TimeoutException("A UI action did not end (an unanswered modal window?).")
        End If
        If erro Is Nothing Then erro = Interlocked.Exchange(mErroResposta, Nothing)
        If erro IsNot Nothing Then ExceptionDispatchInfo.Capture(erro).Throw()
    End Sub

    Public Function Run(Of T)(funcao As Func(Of T)) As T
        Dim r As T
        Run(Sub() r = funcao())
        Return r
    End Function

    ''' <summary>Posts the action to the UI thread's loop and returns; Sub Main starts so, as from a loop.</summary>
    Public Sub Posta(acao As Action)
        Fila().BeginInvoke(acao)
    End Sub

    ''' <summary>
    ''' Answers the next window of type TForm (the latest one shown): once one shows, runs acao on
    ''' it on the UI thread; acao closes it (the window is closed anyway if acao leaves it open or
    ''' fails). Call it before the action that opens the window. It looks every 50 ms through
    ''' posted calls, which any loop of the UI thread runs: under Mono, a WinForms timer may stop
    ''' ticking once a nested loop has ended.
    ''' </summary>
    Public Sub Responde(Of TForm As Form)(acao As Action(Of TForm))
        Dim feito As Boolean, tm As Threading.Timer = Nothing
        Dim olha As Action = Sub()
                                 If feito Then Return
                                 Dim f As TForm = Application.OpenForms.OfType(Of TForm)().LastOrDefault(Function(x) x.Visible)
                                 If f Is Nothing Then Return
                                 feito = True
                                 tm.Dispose()
                                 SyncLock mEsperas
                                     mEsperas.Remove(tm)
                                 End SyncLock
                                 Try
                                     acao(f)
                                 Catch ex As Exception
                                     mErroResposta = ex
                                 Finally
                                     If Not f.IsDisposed AndAlso f.Visible Then f.Close()
                                 End Try
                             End Sub
        tm = New Threading.Timer(Sub(o) If Not feito Then Posta(olha))
        SyncLock mEsperas
            mEsperas.Add(tm)
        End SyncLock
        tm.Change(50, 50)
    End Sub

End Module
