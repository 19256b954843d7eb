Imports System.Collections.Concurrent
Imports System.Threading

''' <summary>
''' Runs every test body on one thread, as the program runs on its one UI thread: My.Forms keeps
''' one default instance of each form per thread, and the forms' timers tick only while that
''' thread pumps its messages.
''' </summary>
Public Module Ui
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private ReadOnly Worker As Thread = StartWorker()

    Private Function StartWorker() As Thread
        Dim t As New Thread(Sub()
                                For Each job In Work.GetConsumingEnumerable()
                                    job()
                                Next
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    Public Sub Run(body As Action)
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim()
            Work.Add(Sub()
                         Try
                             body()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>The program's own main window, as My.Forms creates it.</summary>
    Public ReadOnly Property MainForm As AutoGuider_Port.Form1
        Get
            Return AutoGuider_Port.My.MyProject.Forms.Form1
        End Get
    End Property

    ''' <summary>Pumps messages until the condition holds or the time runs out.</summary>
    Public Function PumpUntil(condition As Func(Of Boolean), Optional timeoutMs As Integer = 5000) As Boolean
        Dim watch = Diagnostics.Stopwatch.StartNew()
        Do
            Application.DoEvents()
            If condition() Then Return True
            Thread.Sleep(5)
        Loop While watch.ElapsedMilliseconds < timeoutMs
        Return condition()
    End Function

    Public Sub Pump(ms As Integer)
        PumpUntil(Function() False, ms)
    End Sub
End Module
