Imports System.Collections.Concurrent
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Opens the program's form as the program does, in a working folder of the test's own with a
''' tracker folder that the test makes. Every form lives on one thread, one after another, because
''' of the form's single-instance mutex.
''' </summary>
Friend Class FormSession
    Implements IDisposable

    ''' <summary>
    ''' Settings of a receiver, firmware 02.05 and bandwidth 2 among them. Lines are joined with
    ''' vbLf. Tracker reads them with ReadAllLines, splits each at '=' and trims both sides, so a
    ''' line without exactly one '=' is ignored.
    ''' </summary>
    Public Const Receiver As String = "firmware=02.05" & vbLf & "bootloader=01.02" & vbLf & "frequency=7110656" & vbLf & "cycle=0" & vbLf & "bandwidth=2" & vbLf & "zone=12" & vbLf & "battery=0" & vbLf & "power=0"
    ''' <summary>
    ''' Queue of test bodies for the form thread. It is declared before FormThread because shared
    ''' initializers run in order, and that thread starts consuming Work at once.
    ''' </summary>
    Private Shared ReadOnly Work As New BlockingCollection(Of Action)
    Private Shared ReadOnly FormThread As Thread = StartFormThread()
    ''' <summary>
    ''' A fresh folder under the temp path for each session, so no log, download or tracker file
    ''' carries over from an earlier test.
    ''' </summary>
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "garvevel-" & Guid.NewGuid().ToString("N"))
    Public Form As GARVEVEL_APP

    Public Sub New(Optional settings As String = Receiver)
        Directory.CreateDirectory(Path.Combine(Folder, "DOWNLOAD"))
        ' The download test looks for point.png inside each kmz, so the file must sit here before
        ' the form opens.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "point.png"), Path.Combine(Folder, "point.png"))
        ' With settings Nothing no tracker folder is made, so the tracker stays unplugged and Open
        ' does not wait for a READ.
        If settings IsNot Nothing Then Plug(settings)
        ' This is done last and applies to the whole process. Tracker resolves its folder to
        ' "tracker" under the working directory when the form connects, and Log reads the form's
        ' temp.log from here. That shared directory is one reason tests must not run in parallel.
        Directory.SetCurrentDirectory(Folder)
    End Sub

    Public ReadOnly Property Tracker As String
        Get
            Return Path.Combine(Folder, "tracker")
        End Get
    End Property

    Public Sub Plug(settings As String)
        ' The tracker's worker checks for this folder every 50 ms. Once the folder exists, the
        ' tracker reports itself plugged in and starts the handshake.
        Directory.CreateDirectory(Tracker)
        File.WriteAllText(Path.Combine(Tracker, "settings.txt"), settings)
    End Sub

    Public Function Setting(name As String) As String
        ' Matching the name plus '=' keeps one name from matching a longer name that begins with
        ' it. First throws when no line has that name.
        Return File.ReadAllLines(Path.Combine(Tracker, "settings.txt")).First(Function(line) line.StartsWith(name & "=")).Substring(name.Length + 1)
    End Function

    Public Function Log() As String
        Return File.ReadAllText(Path.Combine(Folder, "temp.log"))
    End Function

    ' Shows the form; with a tracker plugged in, waits until the handshake and READ are done.
    Public Function Open() As GARVEVEL_APP
        Form = New GARVEVEL_APP()
        Form.Show()
        ' READ ends by enabling Button_write, so that state shows the connect sequence is done.
        ' The assert fails after WaitFor's default of 5 seconds.
        If Directory.Exists(Tracker) Then Assert.True(WaitFor(Function() Form.Button_write.Enabled), "no READ after connect")
        Return Form
    End Function

    Public Shared Function WaitFor(condition As Func(Of Boolean), Optional seconds As Double = 5) As Boolean
        Dim watch As Stopwatch = Stopwatch.StartNew()
        ' Each pass pumps messages because the waits run on the form thread. HidInterface delivers
        ' tracker events through BeginInvoke, and those run only during DoEvents. The condition is
        ' tried before the timeout, so a condition that is already true returns at once.
        Do Until condition()
            If watch.Elapsed.TotalSeconds > seconds Then Return False
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return True
    End Function

    ' Clicks the button of that caption on the next message box that opens.
    Public Shared Sub Answer(caption As String)
        ' The timer ticks on the form thread, and so also inside a message box's modal loop, which
        ' is where it finds the box. Call Answer before the step that opens the box, because that
        ' step blocks until the box closes.
        Dim timer As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each box As Form In Application.OpenForms
                                       For Each button As Button In box.Controls.OfType(Of Button)()
                                           ' The main form is skipped, so a button with the same
                                           ' caption on it is never clicked.
                                           If TypeOf box IsNot GARVEVEL_APP AndAlso button.Text = caption Then
                                               timer.Stop()
                                               button.PerformClick()
                                               Return
                                           End If
                                       Next
                                   Next
                               End Sub
        timer.Start()
    End Sub

    ' Runs a test's body on the form thread and rethrows what it throws.
    Public Shared Sub Run(body As Action(Of FormSession), Optional settings As String = Receiver)
        Dim failure As ExceptionDispatchInfo = Nothing
        Using done As New ManualResetEventSlim()
            ' The session is made and disposed inside the try on the form thread, so a failing
            ' body still closes its form before the next test.
            Work.Add(Sub()
                         Try
                             Using session As New FormSession(settings)
                                 body(session)
                             End Using
                         Catch ex As Exception
                             ' Capture keeps the original stack trace for the rethrow on the
                             ' caller's thread. failure is written before done is set, so it is
                             ' visible after Wait.
                             failure = ExceptionDispatchInfo.Capture(ex)
                         Finally
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    Private Shared Function StartFormThread() As Thread
        Dim thread As New Thread(Sub()
                                     For Each job As Action In Work.GetConsumingEnumerable()
                                         job()
                                     Next
                                 End Sub) With {.IsBackground = True}
        ' Windows Forms needs a single-threaded apartment. The thread is a background thread, so
        ' the endless GetConsumingEnumerable loop does not keep the test process alive.
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        Return thread
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Form IsNot Nothing Then
            ' Closing is what disconnects the tracker and releases the mutex, as
            ' ClosingDisconnectsAndClosesTheMutex checks, so the next test's form can start.
            Form.Close()
            Form.Dispose()
        End If
    End Sub
End Class
