''' <summary>
''' The form's waits on the tracker. Both keep the window alive while they wait: reports that arrive
''' meanwhile are handled and the window repaints. On any other thread than the window's they touch
''' no window and end at once.
''' </summary>
Module ER

 ' WaitForData gives up after this long, so that a silent or unplugged tracker does not freeze
 ' the window.
 Const DataTimeout As Integer = 1000

 Public Sub Sleep(ByVal ms As Integer)
    Dim watch As Stopwatch = Stopwatch.StartNew()
    Dim app As GARVEVEL_APP = Window()
    Do While watch.ElapsedMilliseconds < ms And app IsNot Nothing
        Application.DoEvents()
        Threading.Thread.Sleep(1)
    Loop
 End Sub

 ' Waits until the form has handled the tracker's next answer (PortDataReceived sets DataReceived),
 ' then sets DataReceived back, so the next call waits for the next answer.
 Public Sub WaitForData()
    Dim watch As Stopwatch = Stopwatch.StartNew()
    Dim app As GARVEVEL_APP = Window()
    If app Is Nothing Then Exit Sub
    Do Until app.DataReceived Or watch.ElapsedMilliseconds > DataTimeout
        Application.DoEvents()
        Threading.Thread.Sleep(1)
    Loop
    app.DataReceived = False
 End Sub

 ' The open window of this thread, Nothing on any other thread.
 Private Function Window() As GARVEVEL_APP
    For Each open As Form In Application.OpenForms
        If TypeOf open Is GARVEVEL_APP AndAlso Not open.InvokeRequired Then Return open
    Next
    Return Nothing
 End Function

End Module
