' The forms share one X display and message queue, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Drives the main form as a user does: shown, typed into, clicked.</summary>
Friend Module Ui
    ''' <summary>
    ''' Each test gets a fresh form through this, with Load and the first paint already handled by
    ''' the single DoEvents, and closes it itself when done.
    ''' </summary>
    Function Open() As Kolangal
        ' BackgroundWorker hands its reports to the form's thread through this context.
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Dim f As New Kolangal
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' Reads a private instance field by reflection. GetField returns Nothing for a misspelled
    ''' name, so that shows up as a NullReferenceException at GetValue. The Object result is
    ''' assigned straight to typed variables by implicit conversion.
    ''' </summary>
    Function Field(ByVal f As Kolangal, ByVal name As String) As Object
        Return GetType(Kolangal).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
    End Function

    ''' <summary>
    ''' Calls a control's protected On… method with the given arguments, so the event and its
    ''' handlers run as they would for a user action, without the window needing focus.
    ''' </summary>
    Sub Raise(ByVal c As Control, ByVal method As String, ByVal e As EventArgs)
        c.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {e})
    End Sub

    ' Types into a box and leaves it.
    Sub Enter(ByVal box As TextBox, ByVal text As String)
        box.Text = text
        ' The form applies typed input in its Validated handlers, so setting Text alone would
        ' leave the linked boxes and stored speeds unchanged.
        Raise(box, "OnValidated", EventArgs.Empty)
    End Sub

    Sub PumpUntil(ByVal done As Func(Of Boolean))
        ' The 60 second limit makes a stuck worker fail the following asserts instead of hanging
        ' the run.
        Dim deadline = Date.Now.AddSeconds(60)
        Do Until done() OrElse Date.Now > deadline
            ' DoEvents lets the BackgroundWorker's progress and completion callbacks run on this
            ' thread, and Sleep(1) keeps the wait from spinning a core.
            Application.DoEvents()
            Threading.Thread.Sleep(1)
        Loop
        ' Handles messages already queued when the condition turned true before the caller
        ' asserts.
        Application.DoEvents()
    End Sub

    Sub RunToEnd(ByVal f As Kolangal)
        ' Returns once the worker is idle, which also happens after Pause, as the pause tests rely
        ' on.
        PumpUntil(Function() Not f.BackgroundWorker1.IsBusy)
    End Sub

    Function Track(ByVal f As Kolangal) As PointF()
        Return Field(f, "relTrack")
    End Function

    ''' <summary>
    ''' Colours are compared by ToArgb because Color.Equals also compares names, so Color.Maroon
    ''' would not equal the same ARGB value read back by GetPixel.
    ''' </summary>
    Function CountPixels(ByVal img As Bitmap, ByVal c As Color) As Integer
        Dim n = 0
        For x = 0 To img.Width - 1
            For y = 0 To img.Height - 1
                If img.GetPixel(x, y).ToArgb() = c.ToArgb() Then n += 1
            Next
        Next
        Return n
    End Function

    ' Clicks OK in the next modal dialog once its own message loop runs.
    Sub AnswerNextDialogWithOK()
        ' A Windows Forms timer ticks on the UI thread, so it still fires inside the dialog's own
        ' modal loop; 200 ms gives ShowDialog time to start.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               ' Stopping first makes the handler run only once.
                               t.Stop()
                               ' Assumes the dialog is the last opened form.
                               Dim dialog As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                               Dim ok As Button = Nothing
                               For Each c As Control In dialog.Controls
                                   ' If no control reads OK, ok stays Nothing and PerformClick
                                   ' throws inside the Tick handler.
                                   If c.Text = "OK" Then ok = c
                               Next
                               ok.PerformClick()
                           End Sub
        t.Start()
    End Sub
End Module

Public Class StartTests
    <Fact>
    Public Sub MainFormLoadsWithOuterSpeedFromRatioAndMarkerInsideRelativeTrack()
        Dim f = Open()
        Assert.Equal("Kolam", f.Text)
        Assert.Equal("1.4", f.txtSpeed2.Text)
        ' The marker starts at the centre of PictureBox1 plus radius2 - radius1 = 49 to the right.
        Dim marker As Rectangle = Field(f, "relPlanet")
        ' The centre is Width / 2 as a Double, and the range of 48 to 50 allows for the marker
        ' rectangle's whole-pixel rounding.
        Assert.InRange(marker.X + marker.Width / 2 - f.PictureBox1.Width / 2, 48, 50)
        Assert.True(New Rectangle(Point.Empty, f.PictureBox1.Size).Contains(marker))
        f.Close()
    End Sub

    <Fact>
    Public Sub LcmIsTheSmallestCommonMultipleAlsoOfDecimalSpeeds()
        Dim f = Open()
        Assert.Equal(12.0, CDbl(f.LCM(4, 6)))
        ' 1.4 × 5 = 7 = 1 × 7, so the smallest common multiple is 7, checked to nine decimals.
        Assert.Equal(7.0, CDbl(f.LCM(1, 1.4)), 9)
        ' -1.4 × -3 gives 4.199999999999999, not 4.2, so this checks that LCM(3, 4.2) = 21
        ' survives that float error.
        Assert.Equal(21.0, CDbl(f.LCM(3, -1.4 * -3)), 9)
        Assert.Equal(12.0, CDbl(New PS().LCM(4, 6)))
        Assert.Equal(7.0, CDbl(New PS().LCM(1, 1.4)), 9)
        f.Close()
    End Sub
End Class

Public Class ComputeTests
    <Fact>
    Public Sub ComputeDrawsTheClosedRosetteOfFiveInnerAndSevenOuterTurns()
        Dim f = Open()
        f.btnCompute.PerformClick()
        ' Read right after the click, before any pumping, while the worker is still running.
        Assert.False(f.btnCompute.Enabled)
        Assert.True(f.btnPause.Visible)
        Assert.True(f.pgbConstruct.Visible)
        RunToEnd(f)
        Dim t = Track(f)
        ' 7 turns of the faster outer point, 115 steps each, plus the starting point.
        Assert.Equal(7 * 115 + 1, t.Length)
        ' With inner speed 1 and outer 1.4, the track closes at 10π: 5 inner turns of 2π, and 1.4
        ' × 10π = 14π, or 7 outer turns.
        Assert.Equal(10 * Math.PI, CType(Field(f, "RelTrackTime"), Double())(t.Length - 1), 6)
        ' The end point lies within one pixel (x plus y distance) of the start.
        Assert.InRange(Math.Abs(t(t.Length - 1).X - t(0).X) + Math.Abs(t(t.Length - 1).Y - t(0).Y), 0, 1)
        Assert.True(CountPixels(Field(f, "RelTrackImage"), f.ColorDialog1.Color) > 500)
        Assert.True(f.btnCompute.Enabled)
        Assert.False(f.btnPause.Visible)
        Assert.True(f.btnLnColor.Visible)

        ' Inner -3 makes the outer -1.4 x -3 = 4.199999999999999: 5 inner and 7 outer turns again.
        Enter(f.txtSpeed1, "-3")
        f.btnCompute.PerformClick()
        RunToEnd(f)
        Assert.Equal(7 * 115 + 1, Track(f).Length)
        f.Close()
    End Sub

    <Fact>
    Public Sub OuterAtRestClosesAfterOneTurnOfTheInner()
        Dim f = Open()
        ' A ratio of 0 puts the outer speed at 0, so only the inner turn counts: 115 steps plus
        ' the start.
        Enter(f.txtSpeedRatio, "0")
        f.btnCompute.PerformClick()
        RunToEnd(f)
        Dim t = Track(f)
        Assert.Equal(115 + 1, t.Length)
        Assert.InRange(Math.Abs(t(t.Length - 1).X - t(0).X) + Math.Abs(t(t.Length - 1).Y - t(0).Y), 0, 1)
        f.Close()
    End Sub

    <Fact>
    Public Sub PauseThenResumeEndsWithTheSameTrackAsAnUninterruptedRun()
        Dim f = Open()
        f.btnCompute.PerformClick()
        RunToEnd(f)
        Dim whole = Track(f)

        f.btnCompute.PerformClick()
        ' Pausing only after step 100 guarantees a partial track of more than 100 points.
        PumpUntil(Function() Field(f, "StepNr") >= 100)
        f.btnPause.PerformClick()
        RunToEnd(f)
        Dim paused = Track(f).Length
        Assert.InRange(paused, 101, whole.Length - 1)
        ' The & marks the button's access key.
        Assert.Equal("Res&ume", f.btnPause.Text)
        Assert.True(f.btnPause.Visible)

        f.btnPause.PerformClick()
        RunToEnd(f)
        Dim resumed = Track(f)
        Assert.Equal(whole.Length, resumed.Length)
        Assert.Equal(whole(whole.Length - 1), resumed(resumed.Length - 1))
        ' The first point after the pause equals the uninterrupted run's point at that index, so
        ' resuming continues from the paused step instead of restarting.
        Assert.Equal(whole(paused), resumed(paused))
        f.Close()
    End Sub

    <Fact>
    Public Sub StopDrawsThePartSoFarAndBringsTheControlsBackAlsoWhenPaused()
        Dim f = Open()
        f.btnCompute.PerformClick()
        PumpUntil(Function() Field(f, "StepNr") >= 50)
        f.btnStop.PerformClick()
        RunToEnd(f)
        ' A full run has 7 × 115 + 1 points, so the upper bound 7 × 115 shows Stop ended early.
        Assert.InRange(Track(f).Length, 51, 7 * 115)
        Assert.True(CountPixels(Field(f, "RelTrackImage"), f.ColorDialog1.Color) > 0)
        Assert.True(f.btnCompute.Enabled)
        Assert.False(f.btnPause.Visible)
        Assert.False(f.btnStop.Visible)
        Assert.True(f.txtLineWidth.Visible)
        Assert.False(f.pgbConstruct.Visible)

        f.btnCompute.PerformClick()
        PumpUntil(Function() Field(f, "StepNr") >= 50)
        f.btnPause.PerformClick()
        RunToEnd(f)
        ' The worker is already idle after the pause, and Stop must still restore the controls.
        f.btnStop.PerformClick()
        Assert.False(f.btnPause.Visible)
        Assert.True(f.btnCompute.Enabled)
        f.btnCompute.PerformClick()
        RunToEnd(f)
        ' After Stop while paused, the next Compute still yields the full track.
        Assert.Equal(7 * 115 + 1, Track(f).Length)
        f.Close()
    End Sub

    <Fact>
    Public Sub RevolvingMovesBothPointsAndTheMarkerAlongTheTrack()
        Dim f = Open()
        ' Checked before any Compute, the animation waits for the first track.
        f.ckbShowObjects.Checked = True
        Assert.True(f.ckbShowRev.Enabled)
        f.ckbShowRev.Checked = True
        ' The animation timer stays off until a track exists.
        Assert.False(f.Timer1.Enabled)
        f.btnCompute.PerformClick()
        RunToEnd(f)
        Dim sunBefore As Rectangle = Field(f, "Sun")
        PumpUntil(Function() Field(f, "ShowStepNr") >= 5)
        Dim marker As Rectangle = Field(f, "relPlanet")
        ' ShowStepNr is one past the track point the marker is drawn at.
        Dim onTrack = Track(f)(Field(f, "ShowStepNr") - 1)
        Assert.InRange(marker.X + marker.Width / 2 - onTrack.X, -1, 1)
        Assert.InRange(marker.Y + marker.Height / 2 - onTrack.Y, -1, 1)
        Assert.NotEqual(sunBefore, CType(Field(f, "Sun"), Rectangle))
        ' Revolving started again during a new Compute shows the new track from its start.
        f.btnCompute.PerformClick()
        f.ckbShowRev.Checked = False
        f.ckbShowRev.Checked = True
        ' Read while the new Compute is still running, so the index must fit the track being
        ' built.
        Assert.InRange(CInt(Field(f, "ShowStepNr")), 0, Track(f).Length - 1)
        RunToEnd(f)
        f.ckbShowObjects.Checked = False
        ' Clearing Show objects also stops the revolving timer.
        Assert.False(f.Timer1.Enabled)
        f.Close()
    End Sub

    <Fact>
    Public Sub LineColourBackgroundAndWidthRedrawTheTrackImageWhichCopiesToTheClipboard()
        Dim f = Open()
        f.btnCompute.PerformClick()
        RunToEnd(f)
        Dim image As Bitmap = Field(f, "RelTrackImage")
        ' Maroon is the line colour before any change.
        Dim thin = CountPixels(image, Color.Maroon)

        ' The dialog colour is set before the click, so answering OK returns this colour.
        f.ColorDialog1.Color = Color.Blue
        AnswerNextDialogWithOK()
        f.btnLnColor.PerformClick()
        ' The same Bitmap object read before is checked, so the recolour redraws into that image
        ' in place, and with thin width the pixel count carries over unchanged.
        Assert.Equal(0, CountPixels(image, Color.Maroon))
        Assert.Equal(thin, CountPixels(image, Color.Blue))

        ' Text is set without Validated, so the redraw comes from the text change itself.
        f.txtLineWidth.Text = "4"
        Assert.True(CountPixels(image, Color.Blue) > 2 * thin)

        f.ColorDialog2.Color = Color.Yellow
        AnswerNextDialogWithOK()
        f.BtnBgColor.PerformClick()
        ' The corner pixel lies off the track, so it shows the background colour.
        Assert.Equal(Color.Yellow.ToArgb(), image.GetPixel(0, 0).ToArgb())

        ' Mono keeps the image on its clipboard but hands no bitmap back, so only its presence is
        ' checked.
        Clipboard.Clear()
        f.btnCopyImage.PerformClick()
        Assert.True(Clipboard.ContainsImage())
        f.Close()
    End Sub
End Class

Public Class InputTests
    <Fact>
    Public Sub UnlockedSpeedsKeepOuterEqualToRatioTimesInner()
        Dim f = Open()
        Enter(f.txtSpeed1, "-2")
        ' With the starting ratio of -1.4, an inner speed of -2 gives -2 × -1.4 = 2.8.
        Assert.Equal("2.8", f.txtSpeed2.Text)
        Assert.Equal(-2.0, CDbl(Field(f, "speed1")))
        Enter(f.txtSpeedRatio, "2")
        Assert.Equal("-4", f.txtSpeed2.Text)
        Enter(f.txtSpeed2, "6")
        ' With the outer speed entered, the ratio follows: 6 / -2 = -3.
        Assert.Equal("-3", f.txtSpeedRatio.Text)
        Enter(f.txtSpeed1, "abc")
        Enter(f.txtSpeed2, "")
        ' Unparsable or empty entries leave the stored speeds and ratio as they were.
        Assert.Equal(-2.0, CDbl(Field(f, "speed1")))
        Assert.Equal(6.0, CDbl(Field(f, "speed2")))
        Assert.Equal(-3.0, CDbl(Field(f, "SpeedRatio")))
        ' A ratio beyond the bar's range of -100 to 100 leaves the bar at its end.
        Enter(f.txtSpeedRatio, "150")
        ' 150 × -2 = -300.
        Assert.Equal("-300", f.txtSpeed2.Text)
        Assert.Equal(100, f.hsbSpeedRatio.Value)
        f.Close()
    End Sub

    <Fact>
    Public Sub LockedOuterSpeedIsKeptAndTheRatioChangesAroundIt()
        Dim f = Open()
        f.ckbLockSpeed.Checked = True
        Assert.False(f.txtSpeed2.Enabled)
        Assert.True(f.txtSpeedRatio.Enabled)
        Enter(f.txtSpeed1, "-2")
        ' The outer speed stays at 1.4, so the ratio becomes 1.4 / -2 = -0.7.
        Assert.Equal("-0.7", f.txtSpeedRatio.Text)
        Assert.Equal("1.4", f.txtSpeed2.Text)
        ' An inner speed of 0 is refused while the outer one moves.
        Enter(f.txtSpeed1, "0")
        Assert.Equal("-2", f.txtSpeed1.Text)
        Enter(f.txtSpeed1, "abc")
        ' The refused text does not change the stored ratio either.
        Assert.Equal(-0.7, CDbl(Field(f, "SpeedRatio")), 9)
        ' With the outer at rest the inner may stop too, and the ratio is then 0.
        f.ckbLockSpeed.Checked = False
        Enter(f.txtSpeed2, "0")
        f.ckbLockSpeed.Checked = True
        Enter(f.txtSpeed1, "0")
        Assert.Equal("0", f.txtSpeedRatio.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub LockedRatioIsKeptAndANewOuterSpeedSetsTheInner()
        Dim f = Open()
        f.ckbLockSpeed.Checked = True
        f.cmbLockSpeedRatio.Checked = True
        Assert.False(f.txtSpeedRatio.Enabled)
        Assert.False(f.hsbSpeedRatio.Enabled)
        Assert.True(f.txtSpeed2.Enabled)
        Enter(f.txtSpeed2, "2.8")
        ' With the ratio held at -1.4, the inner speed is 2.8 / -1.4 = -2.
        Assert.Equal("-2", f.txtSpeed1.Text)
        Assert.Equal("-1.4", f.txtSpeedRatio.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub RadiusBarRedrawsTheOrbitAndTheBoxTakesEffectAtCompute()
        Dim f = Open()
        f.hsbRadius1.Value = 50
        ' Setting Value does not raise Scroll, so the event is raised by hand with the same
        ' position.
        Raise(f.hsbRadius1, "OnScroll", New ScrollEventArgs(ScrollEventType.ThumbPosition, 50))
        Assert.Equal("50", f.txtRadius1.Text)
        ' The orbit rectangle spans the diameter, 2 × 50.
        Assert.Equal(100, CType(Field(f, "SunOrbit"), Rectangle).Width)

        Enter(f.txtRadius2, "90")
        Assert.Equal(90, f.hsbRadius2.Value)
        Enter(f.txtRadius1, "150")
        ' 150 is beyond the bar's maximum, so the bar stays at 100 while the box keeps the typed
        ' value.
        Assert.Equal(100, f.hsbRadius1.Value)
        f.btnCompute.PerformClick()
        ' Checked right after the click: the radius of 90 typed earlier is applied when Compute
        ' starts, giving a width of 2 × 90.
        Assert.Equal(180, CType(Field(f, "PlanetOrbit"), Rectangle).Width)
        RunToEnd(f)
        f.Close()
    End Sub
End Class

Public Class AboutTests
    <Fact>
    Public Sub AboutShowsTheDeveloperLinesEachOnItsOwnLineAndThenItsText()
        Dim f = Open()
        f.btnAbout.PerformClick()
        ' Lets the About form load and fill its text before it is read.
        Application.DoEvents()
        Dim text = WindowsApplication1.My.MyProject.Forms.frmAbout.rtxAbout.Text
        Assert.StartsWith("This program was developed by", text)
        ' Each developer line must follow a line feed, so each starts on its own line.
        Assert.Contains(vbLf & "J. Doe", text)
        Assert.Contains(vbLf & "Website: http://jdoe.example", text)
        Assert.Contains(vbLf & "E-mail: jdoe@jdoe.example", text)
        ' The descriptive text must come after the contact lines.
        Assert.True(text.IndexOf("concentric circular orbits") > text.IndexOf("E-mail"))
        f.Close()
    End Sub

    <Fact>
    Public Sub ClickedLinkReachesTheBrowser()
        Dim log = IO.Path.GetTempFileName()
        ' The variable is set before the form opens, so any process it starts inherits it, and the
        ' test reads the link back from that file.
        Environment.SetEnvironmentVariable("IEXPLORE_LOG", log)
        Dim f = Open()
        f.btnAbout.PerformClick()
        Dim about = WindowsApplication1.My.MyProject.Forms.frmAbout
        Raise(about.rtxAbout, "OnLinkClicked", New LinkClickedEventArgs("http://jdoe.example"))
        ' Waits for the process started from the About form to exit, so the file is fully written
        ' before it is read.
        about.p.WaitForExit()
        ' Trim drops any trailing line break written after the link.
        Assert.Equal("http://jdoe.example", IO.File.ReadAllText(log).Trim())
        f.Close()
    End Sub
End Class
