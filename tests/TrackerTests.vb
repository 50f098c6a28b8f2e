Imports System.IO.Packaging

''' <summary>
''' Tests that run the form against a plugged-in tracker whose answers come from the session's
''' files. settings.txt serves the handshake, READ and WRITE; bank1.txt to bank4.txt serve
''' downloads; rssi.txt and track.txt serve streamed reports. Deleting and recreating the tracker
''' folder unplugs and plugs the tracker.
''' </summary>
Public Class TrackerTests

    ''' <summary>
    ''' Settings of a transmitter. Firmware 01.07 gives that layout, and most values differ from
    ''' FormSession.Receiver, so the READ test shows where each field came from.
    ''' </summary>
    Private Const Transmitter As String = "firmware=01.07" & vbLf & "bootloader=01.02" & vbLf & "frequency=14123008" & vbLf & "cycle=30" & vbLf & "bandwidth=3" & vbLf & "zone=14" & vbLf & "battery=2" & vbLf & "power=1"

    <Fact>
    Public Sub ConnectShowsVersionsAndReadsByItself()
        FormSession.Run(Sub(session)
                            Dim form As GARVEVEL_APP = session.Open()
                            Assert.Equal("USB CONNECTED", form.Button_BREO_M.Text)
                            Assert.Equal(Color.Green, form.Button_BREO_M.BackColor)
                            ' The versions come from the handshake answers, which Tracker prefixes
                            ' with '{' for the firmware and '}' for the bootloader.
                            Assert.Equal("02.05", form.Label_Fw.Text)
                            Assert.Equal("01.02", form.Label_boot.Text)
                            Assert.Equal("7110656", form.TextBox1.Text)
                            Assert.Equal(2, form.ComboBox1.SelectedIndex)
                            ' A receiver gets the download, RSSI, TRACK and preset buttons but not
                            ' the cycle and power boxes. A transmitter gets the reverse, as the
                            ' next test shows.
                            Assert.True(form.Button1.Enabled And form.Button4.Enabled And form.Button_rssi.Enabled And form.Button_track.Enabled And form.Button_set.Enabled)
                            Assert.False(form.TextBox_period.Enabled Or form.ComboBox_Power.Enabled)
                        End Sub)
    End Sub

    <Fact>
    Public Sub ReadPlacesTheEightAnswersAndATransmittersLayout()
        FormSession.Run(Sub(session)
                            Dim form As GARVEVEL_APP = session.Open()
                            ' Each field answers one READ command, which Tracker looks up in
                            ' Answers and fills from settings.txt. A name missing from the file
                            ' answers "0".
                            Assert.Equal("14123008", form.TextBox1.Text)
                            Assert.Equal("30", form.TextBox_period.Text)
                            Assert.Equal(3, form.ComboBox1.SelectedIndex)
                            ' zone=14, bandwidth=3, battery=2 and power=1 land as the selected
                            ' indexes of their boxes.
                            Assert.Equal(14, form.ComboBox_Time_zone.SelectedIndex)
                            Assert.Equal("01.07", form.Label_Fw.Text)
                            Assert.Equal("01.02", form.Label_boot.Text)
                            Assert.Equal(2, form.ComboBox_battery.SelectedIndex)
                            Assert.Equal(1, form.ComboBox_Power.SelectedIndex)
                            Assert.True(form.TextBox_period.Enabled And form.ComboBox_Power.Enabled And form.Button_read.Enabled)
                            Assert.False(form.Button1.Enabled Or form.Button_rssi.Enabled Or form.Button_track.Enabled Or form.Button_set.Enabled)
                        End Sub, Transmitter)
    End Sub

    <Fact>
    Public Sub ReadGivesATransceiverItsLayout()
        FormSession.Run(Sub(session)
                            Dim form As GARVEVEL_APP = session.Open()
                            ' The cycle and power boxes show 0 and index 0 rather than
                            ' Transmitter's 30 and 1, and both stay disabled.
                            Assert.Equal("0", form.TextBox_period.Text)
                            Assert.Equal(0, form.ComboBox_Power.SelectedIndex)
                            Assert.True(form.TextBox1.Enabled And form.ComboBox1.Enabled And form.Button_write.Enabled)
                            Assert.False(form.Button1.Enabled Or form.Button_rssi.Enabled Or form.Button_track.Enabled Or form.Button_set.Enabled Or form.TextBox_period.Enabled Or form.ComboBox_Power.Enabled)
                        End Sub, Transmitter.Replace("firmware=01", "firmware=03"))
    End Sub

    <Fact>
    Public Sub WriteSendsEachSettingAfterTheAnswerToTheOneBefore()
        FormSession.Run(Sub(session)
                            Dim form As GARVEVEL_APP = session.Open()
                            form.TextBox1.Text = "7110656"
                            ' Each value differs from Transmitter's, so the settings file
                            ' afterwards shows that all six were written.
                            form.TextBox_period.Text = "45"
                            form.ComboBox1.SelectedIndex = 2
                            form.ComboBox_Time_zone.SelectedIndex = 13
                            form.ComboBox_battery.SelectedIndex = 4
                            form.ComboBox_Power.SelectedIndex = 5
                            Dim captions As New List(Of String)
                            ' The timer ticks only while the click handler pumps messages in its
                            ' waits, so it samples the caption during the write. PerformClick
                            ' returns only after the whole write.
                            Dim timer As New Windows.Forms.Timer With {.Interval = 20}
                            AddHandler timer.Tick, Sub() captions.Add(form.Button_write.Text)
                            timer.Start()
                            form.Button_write.PerformClick()
                            timer.Stop()
                            ' Tracker answers '%' once to each WRITE command and once to the value
                            ' that follows it. 16 answers are eight commands, as many as Setters
                            ' holds; the frequency takes three of them.
                            Assert.Equal(16, session.Log().Split({vbCrLf & "%"}, StringSplitOptions.None).Length - 1)
                            ' The frequency arrives as bytes 2, 1 and 0. 7110656 is &H6C8000, so
                            ' Store keeps 108 and 128, and on byte 0 saves 108 << 16 Or 128 << 8
                            ' Or 0 = 7110656.
                            Assert.Equal("7110656", session.Setting("frequency"))
                            Assert.Equal("45", session.Setting("cycle"))
                            Assert.Equal("2", session.Setting("bandwidth"))
                            Assert.Equal("13", session.Setting("zone"))
                            Assert.Equal("4", session.Setting("battery"))
                            Assert.Equal("5", session.Setting("power"))
                            Assert.Contains("DONE", captions)
                            Assert.Equal("WRITE", form.Button_write.Text)
                        End Sub, Transmitter)
    End Sub

    <Fact>
    Public Sub WriteWithAnEmptyFrequencySendsNothing()
        FormSession.Run(Sub(session)
                            Dim form As GARVEVEL_APP = session.Open()
                            form.TextBox1.Text = ""
                            form.Button_write.PerformClick()
                            ' No '%' in the log means that no WRITE command reached the tracker,
                            ' so the frequency on file stays Transmitter's.
                            Assert.DoesNotContain("%", session.Log())
                            Assert.Equal("14123008", session.Setting("frequency"))
                        End Sub, Transmitter)
    End Sub

    <Fact>
    Public Sub DownloadWritesKmlKmzAndTxtForEachBank()
        FormSession.Run(Sub(session)
                            Dim shown As String = Path.Combine(session.Folder, "explorer.log")
                            ' A shell script named explorer.exe, placed first on PATH, appends
                            ' each call's arguments to explorer.log. The ':' separator and chmod
                            ' need a Unix-like system.
                            Dim tools As String = Directory.CreateDirectory(Path.Combine(session.Folder, "path")).FullName
                            File.WriteAllText(Path.Combine(tools, "explorer.exe"), "#!/bin/sh" & vbLf & "echo ""$*"" >> " & shown & vbLf)
                            Process.Start("chmod", "+x " & Path.Combine(tools, "explorer.exe")).WaitForExit()
                            Environment.SetEnvironmentVariable("PATH", tools & ":" & Environment.GetEnvironmentVariable("PATH"))
                            For bank As Integer = 1 To 4
                                ' Fields are split by ';', with latitude second, longitude third,
                                ' altitude fourth and time last. The bank number sits inside each
                                ' latitude, so every output can be told apart. Tracker sends each
                                ' line with CRLF and ends the bank with ']'.
                                File.WriteAllLines(Path.Combine(session.Tracker, "bank" & bank & ".txt"), {
                                    "== MEMORY BANK " & bank & " ==",
                                    "1;45.81" & bank & "0000;15.9819000;120.50;0;47;-87;9;4.10;7110656;7110700;11:30:00",
                                    "2;45.82" & bank & "0000;15.9825000;125.50;35;47;-88;9;4.10;7110656;7110701;11:30:30",
                                    "== END =="})
                            Next
                            Dim form As GARVEVEL_APP = session.Open()
                            Dim buttons As Button() = {form.Button1, form.Button2, form.Button3, form.Button4}
                            For bank As Integer = 1 To 4
                                buttons(bank - 1).PerformClick()
                                Dim pattern As String = "*_MEM" & bank & ".txt"
                                ' Files carry the bank in their name, so each click is checked
                                ' against the single text file it should add.
                                Assert.True(FormSession.WaitFor(Function() Directory.GetFiles(Path.Combine(session.Folder, "DOWNLOAD"), pattern).Length = 1), "no " & pattern)
                                Dim txt As String = Directory.GetFiles(Path.Combine(session.Folder, "DOWNLOAD"), pattern)(0)
                                Dim name As String = Path.GetFileNameWithoutExtension(txt)
                                ' The text file keeps time, latitude, longitude and altitude from
                                ' each record, separated by commas. Blank lines are ignored.
                                Assert.Equal({"11:30:00,45.81" & bank & "0000,15.9819000,120.50", "11:30:30,45.82" & bank & "0000,15.9825000,125.50"}, File.ReadAllLines(txt).Where(Function(line) line <> ""))
                                ' KML orders coordinates as longitude, latitude, altitude.
                                Assert.Contains("15.9825000,45.82" & bank & "0000,125.50", File.ReadAllText(Path.ChangeExtension(txt, "kml")))
                                ' The kmz is read as an Open Packaging package. Besides point.png,
                                ' it must hold a kml part named like the text file.
                                Using kmz As Package = Package.Open(Path.ChangeExtension(txt, "kmz"), FileMode.Open, FileAccess.Read)
                                    Assert.True(kmz.PartExists(New Uri("/point.png", UriKind.Relative)))
                                    Using kml As New StreamReader(kmz.GetPart(New Uri("/" & name & ".kml", UriKind.Relative)).GetStream())
                                        Assert.Contains("<coordinates>15.9819000,45.81" & bank & "0000,120.50</coordinates>", kml.ReadToEnd())
                                    End Using
                                End Using
                            Next
                            ' There is one explorer call per bank, and the first call shows the
                            ' DOWNLOAD folder.
                            Assert.True(FormSession.WaitFor(Function() File.Exists(shown) AndAlso File.ReadAllLines(shown).Length = 4), "explorer.exe not called")
                            Assert.EndsWith("DOWNLOAD", File.ReadAllLines(shown)(0))
                            Assert.True(form.Button_read.Enabled And form.Button_rssi.Enabled)
                        End Sub)
    End Sub

    <Fact>
    Public Sub RssiMovesTheBarUntilStopped()
        FormSession.Run(Sub(session)
                            ' Tracker streams these two lines in turn every 300 ms, so the label
                            ' alternates between -87 and -120 while RSSI runs.
                            File.WriteAllLines(Path.Combine(session.Tracker, "rssi.txt"), {"#-87", "#-120"})
                            Dim form As GARVEVEL_APP = session.Open()
                            form.Button_rssi.PerformClick()
                            Assert.Equal("RSSI STOP", form.Button_rssi.Text)
                            Assert.False(form.Button_read.Enabled)
                            Assert.True(FormSession.WaitFor(Function() form.Label_rssi.Text = "-87"), "no RSSI")
                            ' Both bar values are 164 plus the RSSI: 164 − 87 = 77 and 164 − 120 =
                            ' 44.
                            Assert.Equal(77, form.ProgressBar1.Value)
                            Assert.True(FormSession.WaitFor(Function() form.Label_rssi.Text = "-120"), "no second RSSI")
                            Assert.Equal(44, form.ProgressBar1.Value)
                            ' Tracker ends the RSSI stream on byte &HA, answering '[', or on byte
                            ' 100.
                            form.Button_rssi.PerformClick()
                            Assert.Equal("RSSI", form.Button_rssi.Text)
                            Assert.True(form.Button_read.Enabled And form.Button1.Enabled And form.Button_track.Enabled)
                            ' With the label cleared, a whole second without a new value shows the
                            ' stream stopped. At 300 ms a running stream would send about three.
                            form.Label_rssi.Text = ""
                            Assert.False(FormSession.WaitFor(Function() form.Label_rssi.Text <> "", 1), "RSSI goes on")
                        End Sub)
    End Sub

    <Fact>
    Public Sub TrackFillsThePositionPanelUntilStopped()
        FormSession.Run(Sub(session)
                            ' A '!' line and a '?' line, streamed alternately 300 ms apart. The
                            ' asserted fields come from both lines.
                            File.WriteAllLines(Path.Combine(session.Tracker, "track.txt"), {"!7;45.8150123;15.9819456;", "?123.4;1520;87;-92;8;4.05;7110656;7110712;25;12:30:05"})
                            Dim form As GARVEVEL_APP = session.Open()
                            form.Button_track.PerformClick()
                            Assert.Equal("STOP", form.Button_track.Text)
                            Assert.True(FormSession.WaitFor(Function() form.Label_tpa.Text.Trim() = "12:30:05"), "no record")
                            ' Longitude is padded to three whole digits. 7110712 is 56 above 434 ×
                            ' 16384, and 56 / 16384 ≈ 0.0034. "7/25" pairs the '!' line's first
                            ' field with the 25 of the '?' line.
                            Assert.Equal({"45.8150123", "015.9819456", "123.4", "1520", "87", "-92", "8", "4.05", "434.0000", "434.0034", "7/25"},
                                         {form.Label_lat.Text, form.Label_lon.Text, form.Label_alt.Text, form.Label_dis.Text, form.Label_bear.Text, form.Label_rssi.Text, form.Label_snr.Text, form.Label_bat.Text, form.Label_fn.Text, form.Label_fa.Text, form.Label_pos.Text})
                            ' The text box holds the two lines joined without their '!' and '?'
                            ' markers.
                            Assert.Contains("7;45.8150123;15.9819456;123.4;1520;87;-92;8;4.05;7110656;7110712;25;12:30:05", form.TextBox_INPUT.Text)
                            form.Button_track.PerformClick()
                            Assert.Equal("TRACK", form.Button_track.Text)
                            Assert.True(form.Button_read.Enabled And form.Button_rssi.Enabled)
                            form.Label_tpa.Text = ""
                            ' Tracker ends track.txt only on byte 100 or on an unplug. The folder
                            ' still exists, so this silent second shows the stop click reached the
                            ' tracker.
                            Assert.False(FormSession.WaitFor(Function() form.Label_tpa.Text <> "", 1), "TRACK goes on")
                        End Sub)
    End Sub

    <Fact>
    Public Sub MessagesShowInTheTextBoxAndTheLog()
        FormSession.Run(Sub(session)
                            ' A line starting with '@' is a message. TRACK repeats it every 300
                            ' ms.
                            File.WriteAllLines(Path.Combine(session.Tracker, "track.txt"), {"@GPS FIX OK"})
                            Dim form As GARVEVEL_APP = session.Open()
                            form.Button_track.PerformClick()
                            Assert.True(FormSession.WaitFor(Function() form.TextBox_INPUT.Text.Contains("GPS FIX OK")), "no message")
                            Assert.Contains("GPS FIX OK" & vbCrLf, session.Log())
                        End Sub)
    End Sub

    <Fact>
    Public Sub UnplugDisablesTheFormAndPluggingInConnectsAgain()
        FormSession.Run(Sub(session)
                            Dim form As GARVEVEL_APP = session.Open()
                            ' Deleting the folder is an unplug. Tracker's worker notices it on its
                            ' next 50 ms check, drops any half-done WRITE and any stream, and the
                            ' form hears of it through OnUnplugged.
                            Directory.Delete(session.Tracker, True)
                            Assert.True(FormSession.WaitFor(Function() form.Button_BREO_M.Text = "USB NOT CONNECTED"), "still connected")
                            Assert.Equal("00.00", form.Label_Fw.Text)
                            Assert.False(form.Button_read.Enabled Or form.Button_write.Enabled Or form.Button1.Enabled Or form.TextBox1.Enabled Or form.ComboBox1.Enabled)
                            ' Recreating the folder is a new plug-in, which the form answers with
                            ' a fresh handshake and READ.
                            session.Plug(FormSession.Receiver)
                            Assert.True(FormSession.WaitFor(Function() form.Button_write.Enabled), "no reconnect")
                            Assert.Equal("USB CONNECTED", form.Button_BREO_M.Text)
                            Assert.Equal("02.05", form.Label_Fw.Text)
                        End Sub)
    End Sub

    <Fact>
    Public Sub ReadAndWriteEndWithinSecondsWithTheTrackerUnplugged()
        FormSession.Run(Sub(session)
                            Dim form As GARVEVEL_APP = session.Open()
                            Dim watch As Stopwatch = Stopwatch.StartNew()
                            ' The button is forced on because an unplugged form disables it.
                            form.Button_read.Enabled = True
                            form.Button_read.PerformClick()
                            Assert.InRange(watch.Elapsed.TotalSeconds, 0, 12)
                            ' Every field gets a valid value so the write goes ahead, unlike the
                            ' empty frequency in WriteWithAnEmptyFrequencySendsNothing.
                            form.TextBox1.Text = "7110656"
                            form.TextBox_period.Text = "0"
                            form.ComboBox1.SelectedIndex = 0
                            form.ComboBox_Power.SelectedIndex = 0
                            form.ComboBox_Time_zone.SelectedIndex = 0
                            form.ComboBox_battery.SelectedIndex = 0
                            watch.Restart()
                            form.Button_write.Enabled = True
                            form.Button_write.PerformClick()
                            Assert.InRange(watch.Elapsed.TotalSeconds, 0, 20)
                            Assert.Equal("WRITE", form.Button_write.Text)
                            Dim clock As String = form.Label_tloc.Text
                            ' The clock still changing shows that the window keeps handling
                            ' messages after all those waits.
                            Assert.True(FormSession.WaitFor(Function() form.Label_tloc.Text <> clock, 3), "the window does not answer")
                        End Sub, settings:=Nothing)
    End Sub

End Class
