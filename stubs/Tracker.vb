' Stand-in for the LoRa GPS tracker on USB, which is not here. Its state is a folder: the one named
' by TRACKER_DIR, else "tracker" in the working directory. It is plugged in while that folder
' exists. settings.txt holds its settings as name=value lines, bank1.txt to bank4.txt its memory
' banks, and track.txt and rssi.txt the reports that it sends, one line at a time, while TRACK or
' RSSI runs.
Imports System.IO
Imports System.Threading

Namespace UsbHid

    Public Class Tracker
        ' What each READ and handshake command answers with, and what each WRITE command sets.
        Private Shared ReadOnly Answers As New Dictionary(Of Byte, String) From {
            {&H20, "{firmware"}, {&H21, "}bootloader"}, {&H8, "$frequency"}, {&HA, "$cycle"}, {&HD, "$bandwidth"},
            {&HF, "$zone"}, {&H1E, "$firmware"}, {&H1F, "$bootloader"}, {&H11, "$battery"}, {&H13, "$power"}}
        Private Shared ReadOnly Setters As New Dictionary(Of Byte, String) From {
            {&HC, "bandwidth"}, {&H5, "frequency2"}, {&H6, "frequency1"}, {&HB, "cycle"}, {&HE, "zone"},
            {&H10, "battery"}, {&H12, "power"}, {&H7, "frequency"}}
        Private Const StopTrack As Byte = 100
        Private Const StreamPace As Integer = 300

        Private ReadOnly folder As String
        Private ReadOnly send As Action(Of String)
        Private ReadOnly plug As Action(Of Boolean)
        Private ReadOnly worker As Thread
        Private running As Boolean = True
        Private pending As String
        Private frequencyBytes(2) As Byte
        Private streamFile As String
        Private streamLine As Integer
        Public Plugged As Boolean

        Public Sub New(send As Action(Of String), plug As Action(Of Boolean))
            Me.send = send
            Me.plug = plug
            folder = Environment.GetEnvironmentVariable("TRACKER_DIR")
            If String.IsNullOrEmpty(folder) Then folder = Path.Combine(Directory.GetCurrentDirectory(), "tracker")
            worker = New Thread(AddressOf Run) With {.IsBackground = True}
        End Sub

        Public Sub Start()
            worker.Start()
        End Sub

        Public Sub [Stop]()
            running = False
            worker.Join()
        End Sub

        ' Watches the folder for plugging in and out, and streams track.txt or rssi.txt.
        Private Sub Run()
            Dim clock As Stopwatch = Stopwatch.StartNew()
            Dim lastSent As Long
            Do While running
                SyncLock Me
                    If Directory.Exists(folder) <> Plugged Then
                        Plugged = Not Plugged
                        pending = Nothing
                        streamFile = Nothing
                        plug(Plugged)
                        If Plugged Then send("&")
                    ElseIf streamFile IsNot Nothing AndAlso clock.ElapsedMilliseconds - lastSent >= StreamPace Then
                        lastSent = clock.ElapsedMilliseconds
                        Dim lines As String() = ReadLines(streamFile)
                        If lines.Length > 0 Then send(lines(streamLine Mod lines.Length))
                        streamLine += 1
                    End If
                End SyncLock
                Thread.Sleep(50)
            Loop
        End Sub

        ' Byte 1 of an output report: a command, or the value that follows a WRITE command.
        Public Sub Receive(value As Byte)
            SyncLock Me
                If pending IsNot Nothing Then
                    Store(pending, value)
                    pending = Nothing
                    send("%")
                ElseIf value = &HA AndAlso streamFile = "rssi.txt" Then
                    streamFile = Nothing
                    send("[")
                ElseIf Answers.ContainsKey(value) Then
                    send(Answers(value).Substring(0, 1) & Setting(Answers(value).Substring(1)))
                ElseIf Setters.ContainsKey(value) Then
                    pending = Setters(value)
                    send("%")
                ElseIf value >= 1 And value <= 4 Then
                    For Each line As String In ReadLines("bank" & value & ".txt")
                        send(line & vbCrLf)
                    Next
                    send("]")
                ElseIf value = &H9 Or value = &H14 Then
                    streamFile = If(value = &H9, "rssi.txt", "track.txt")
                    streamLine = 0
                ElseIf value = StopTrack Then
                    streamFile = Nothing
                End If
            End SyncLock
        End Sub

        ' The frequency is stored whole when its byte 0 arrives, after bytes 2 and 1.
        Private Sub Store(name As String, value As Byte)
            Select Case name
                Case "frequency2" : frequencyBytes(2) = value
                Case "frequency1" : frequencyBytes(1) = value
                Case "frequency" : Save(name, (CInt(frequencyBytes(2)) << 16 Or CInt(frequencyBytes(1)) << 8 Or value).ToString())
                Case Else : Save(name, value.ToString())
            End Select
        End Sub

        Private Function Settings() As Dictionary(Of String, String)
            Dim values As New Dictionary(Of String, String)
            For Each line As String In ReadLines("settings.txt")
                Dim parts As String() = line.Split("="c)
                If parts.Length = 2 Then values(parts(0).Trim()) = parts(1).Trim()
            Next
            Return values
        End Function

        Private Function Setting(name As String) As String
            Dim values As Dictionary(Of String, String) = Settings()
            Return If(values.ContainsKey(name), values(name), "0")
        End Function

        Private Sub Save(name As String, value As String)
            Dim values As Dictionary(Of String, String) = Settings()
            values(name) = value
            File.WriteAllLines(Path.Combine(folder, "settings.txt"), values.Select(Function(pair) pair.Key & "=" & pair.Value))
        End Sub

        Private Function ReadLines(name As String) As String()
            Dim file As String = Path.Combine(folder, name)
            Return If(IO.File.Exists(file), IO.File.ReadAllLines(file), New String() {})
        End Function
    End Class

End Namespace
