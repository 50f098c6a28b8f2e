''' <summary>
''' Tests of the form mostly on its own: startup logging and the clock, clearing of an oversized
''' log, the checks on the frequency and cycle boxes, the SET preset, rebuilding by CLEAR, closing,
''' and the painted frames. Each body runs through FormSession.Run on the shared form thread. Tests
''' that pass settings:=Nothing get no tracker folder, so Open returns without waiting for a READ.
''' Message boxes are answered by FormSession.Answer, which is armed before the click or Open that
''' shows them, and boxes are typed into by setting Text.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartOpensTheWindowLogsTheSessionAndRunsTheClock()
        FormSession.Run(Sub(session)
                            Dim form As GARVEVEL_APP = session.Open()
                            Assert.True(form.Visible)
                            ' Counts the form's direct children, ShapeContainer1 among them.
                            ' Adding or removing any control in the designer changes this number.
                            Assert.Equal(68, form.Controls.Count)
                            Assert.StartsWith("'" & Format(Now, "M/d/yyyy"), session.Log())
                            Dim first As String = form.Label_tloc.Text
                            ' Waiting for a change first puts the comparison just after a tick,
                            ' when the label should show the current second.
                            Assert.True(FormSession.WaitFor(Function() form.Label_tloc.Text <> first, 3), "the clock stands")
                            Assert.Equal(Format(Now, "HH:mm:ss"), form.Label_tloc.Text)
                        End Sub)
    End Sub

    <Fact>
    Public Sub LogOverFourMegabytesIsClearedAfterOk()
        FormSession.Run(Sub(session)
                            ' Five megabytes is above the four-megabyte limit the test is named
                            ' for.
                            File.WriteAllText(Path.Combine(session.Folder, "temp.log"), New String("x"c, 5 * 1024 * 1024))
                            ' Armed before Open, because the box about the large log opens while
                            ' the form is being shown.
                            FormSession.Answer("OK")
                            session.Open()
                            ' After OK the old content is gone, and only this session's opening
                            ' line, starting with a quote, remains.
                            Dim lines As String() = session.Log().Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
                            Assert.Single(lines)
                            Assert.StartsWith("'", lines(0))
                        End Sub, settings:=Nothing)
    End Sub

    <Fact>
    Public Sub FrequencyBoxShowsMegahertzOrClearsANonNumber()
        FormSession.Run(Sub(session)
                            Dim form As GARVEVEL_APP = session.Open()
                            ' 7110656 is 434 × 16384 and shows as 434.0000 MHz. 9000000 is kept in
                            ' the box, but the label shows zeros. A value that is not a number is
                            ' cleared.
                            form.TextBox1.Text = "7110656"
                            Assert.Equal("434.0000 MHz", form.Label2.Text)
                            form.TextBox1.Text = "9000000"
                            Assert.Equal("000.0000 MHz", form.Label2.Text)
                            form.TextBox1.Text = "434MHz"
                            Assert.Equal("", form.TextBox1.Text)
                        End Sub, settings:=Nothing)
    End Sub

    <Fact>
    Public Sub CycleBoxClearsANonNumberAndZeroesTooLargeAValue()
        FormSession.Run(Sub(session)
                            Dim form As GARVEVEL_APP = session.Open()
                            form.TextBox_period.Text = "ten"
                            Assert.Equal("", form.TextBox_period.Text)
                            ' 256 is one past a byte's range and becomes 0, while 255 stays.
                            ' Tracker takes each written value as one byte.
                            form.TextBox_period.Text = "256"
                            Assert.Equal("0", form.TextBox_period.Text)
                            form.TextBox_period.Text = "255"
                            Assert.Equal("255", form.TextBox_period.Text)
                        End Sub, settings:=Nothing)
    End Sub

    <Fact>
    Public Sub SetRxTxSets525MegahertzAnd250Kilohertz()
        FormSession.Run(Sub(session)
                            Dim form As GARVEVEL_APP = session.Open()
                            form.Button_set.PerformClick()
                            ' 8601600 is 525 × 16384, which matches the 525.0000 MHz label.
                            Assert.Equal("8601600", form.TextBox1.Text)
                            Assert.Equal("525.0000 MHz", form.Label2.Text)
                            Assert.Equal("250 kHz", form.ComboBox1.Text)
                        End Sub)
    End Sub

    <Fact>
    Public Sub ClearRebuildsTheFormAndReconnects()
        FormSession.Run(Sub(session)
                            Dim form As GARVEVEL_APP = session.Open()
                            ' The old button is kept to show that CLEAR builds new controls rather
                            ' than resetting the old ones.
                            Dim oldRead As Button = form.Button_read
                            form.Label_lat.Text = "45.8150000"
                            ' Armed before the click, because the confirmation box blocks
                            ' PerformClick until it is answered.
                            FormSession.Answer("OK")
                            form.Button_CLEAR.PerformClick()
                            Assert.NotSame(oldRead, form.Button_read)
                            Assert.Equal("+00.0000000", form.Label_lat.Text)
                            ' The rebuilt form connects and READs again, which refills the
                            ' frequency from Receiver's settings.
                            Assert.True(FormSession.WaitFor(Function() form.Button_write.Enabled), "no reconnect")
                            Assert.Equal("USB CONNECTED", form.Button_BREO_M.Text)
                            Assert.Equal("7110656", form.TextBox1.Text)
                        End Sub)
    End Sub

    <Fact>
    Public Sub ClosingDisconnectsAndClosesTheMutex()
        FormSession.Run(Sub(session)
                            Dim form As GARVEVEL_APP = session.Open()
                            form.Close()
                            ' hidGetHandle gives 0 once DisconnectFromHID has dropped the device,
                            ' so this shows that closing disconnected.
                            Assert.Equal(0, UsbHid.hidGetHandle(&H1781, &H7EF))
                            ' objMutex is private, so it is read by reflection. After Close it
                            ' must be Nothing.
                            Assert.Null(GetType(GARVEVEL_APP).GetField("objMutex", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form))
                        End Sub)
    End Sub

    <Fact>
    Public Sub WindowShowsItsFramesBehindTheControlsAlsoAfterClear()
        FormSession.Run(Sub(session)
                            Dim form As GARVEVEL_APP = session.Open()
                            ' The same checks run on the first form and on the one CLEAR builds,
                            ' so the frames must stay behind the rebuilt controls too.
                            For Each rebuilt As Boolean In {False, True}
                                If rebuilt Then
                                    FormSession.Answer("OK")
                                    form.Button_CLEAR.PerformClick()
                                    Assert.True(FormSession.WaitFor(Function() form.Button_write.Enabled), "no reconnect")
                                End If
                                ' The last child index is the back of the z-order, so the
                                ' container that paints the outlines lies beneath every other
                                ' control.
                                Assert.Equal(form.Controls.Count - 1, form.Controls.GetChildIndex(form.ShapeContainer1))
                                Assert.Equal(SystemColors.ButtonFace.ToArgb(), ScreenColor(form, 50, 87))
                                Assert.Equal(SystemColors.ButtonFace.ToArgb(), ScreenColor(form, 50, 199))
                                Assert.Equal(Color.Navy.ToArgb(), ScreenColor(form, 50, 89))
                            Next
                        End Sub)
    End Sub

    Private Shared Function ScreenColor(form As Form, x As Integer, y As Integer) As Integer
        ' Refresh repaints at once, before the copy. The pixel is whatever is on screen at that
        ' point, so the form must be shown and uncovered.
        form.Refresh()
        Using pixel As New Bitmap(1, 1)
            Using graphics As Graphics = Graphics.FromImage(pixel)
                graphics.CopyFromScreen(form.PointToScreen(New Point(x, y)), Point.Empty, New Size(1, 1))
            End Using
            Return pixel.GetPixel(0, 0).ToArgb()
        End Using
    End Function

End Class
