Option Explicit On

Imports System.ComponentModel

''' <summary>
''' This is the main form. PictureBox2 shows both orbits, and PictureBox1 shows the path of one
''' point relative to the other.
''' </summary>
Public Class Kolangal
    ' Declare variables that will be initiated on load
    Dim ToRun As Boolean = False
    ' Initialization Parameters
    Dim radius1, radius2, speed1, speed2, SpeedRatio As Object
    Dim Angle1 As Object = 0
    Dim Angle2 As Object = 0
    Dim time, dt, dAngle1 As Object
    ' Process variables
    Dim programPaused As Boolean = False
    Dim NrOfPtsPerCircle = 115
    ' RelTrack graphic variables
    Dim relTrack(), SunTrack(), PlanetTrack() As PointF
    Dim RelTrackTime() As Double
    Dim RelPlanetColor As Color
    Dim RelTrackPen As New Pen(Color.Coral)
    Dim RelTrackImage As Bitmap
    Dim SunPlanetTrackImage As Bitmap
    ' Progress variables
    Dim NrOfSteps, StepNr, currentProcBlockSize, stepSize, TotTime As Object
    'Orbit Variables
    Dim SunOrbit, PlanetOrbit, Sun, Planet, relPlanet As Rectangle
    Dim relX, relY As Object
    'Show Track Variables
    Dim ShowStepNr As Integer
    Dim ShowTime As Double
    Dim TimePerStep As Integer
    Dim relPlanetHalfWidth, relPlanetHalfHeight, SunHalfWidth, SunHalfHeight, PlanetHalfWidth, PlanetHalfHeight As Object

    Private Sub Kolangal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Set graphic Parameters
        pbxBkGrndDraw2.Location = PictureBox2.Location
        pbxBkGrndDraw2.Size = PictureBox2.Size
        pbxBkGrndDraw2.BackColor = PictureBox2.BackColor
        pbxBkGrndDraw1.Location = PictureBox1.Location
        pbxBkGrndDraw1.Size = PictureBox1.Size
        pbxBkGrndDraw1.BackColor = PictureBox1.BackColor
        hsbShowSpeed.Value = Timer1.Interval
        RelTrackPen.Color = ColorDialog1.Color
        RelTrackPen.Width = txtLineWidth.Text
        pbxBkGrndDraw1.BackColor = ColorDialog2.Color
        ' This line must follow the size set above, because the bitmap is sized once here and
        ' reused for every later copy.
        RelTrackImage = New Bitmap(pbxBkGrndDraw1.Width, pbxBkGrndDraw1.Height)
        ' Set initial values
        radius1 = txtRadius1.Text
        hsbRadius1.Value = Val(radius1)
        radius2 = txtRadius2.Text
        hsbRadius2.Value = Val(radius2)
        SpeedRatio = Val(txtSpeedRatio.Text)
        speed1 = Val(txtSpeed1.Text)
        ' With the designer defaults, ratio -1.4 and speed1 -1 give speed2 = 1.4.
        speed2 = SpeedRatio * speed1
        txtSpeed2.Text = speed2
        ckbLockSpeed.Checked = False
        frmAbout.rtxAbout.SelectAll()

        ' Show objects values 
        ' Defined here for use during initialize
        Sun.Width = 6
        ' The half sizes are kept here for the offsets in Timer1_Tick; for example the Sun width
        ' of 6 gives 3.
        SunHalfWidth = Sun.Width / 2
        Sun.Height = 6
        SunHalfHeight = Sun.Height / 2
        Planet.Width = 5
        PlanetHalfWidth = Planet.Width / 2
        Planet.Height = 5
        PlanetHalfHeight = Planet.Height / 2
        relPlanet.Width = Planet.Width
        relPlanet.Height = Planet.Height
        relPlanetHalfWidth = relPlanet.Width / 2
        relPlanetHalfHeight = relPlanet.Height / 2

        ' Initial orbit positions
        '  In PictureBox2 all variables, length of radius etc. are measured in pixels of PictureBox2,
        '  and not in meters!!!
        '  InitialPositions and step sizes must be calculated here for displaying on the Form when loaded
        '     in order to avoid that the orbits are shown outside the PictureBox2. 
        SunOrbit.X = CInt(PictureBox2.Width / 2) - radius1
        SunOrbit.Y = CInt(PictureBox2.Height / 2) - radius1
        SunOrbit.Width = radius1 * 2
        SunOrbit.Height = radius1 * 2
        PlanetOrbit.X = CInt(PictureBox2.Width / 2) - radius2
        PlanetOrbit.Y = CInt(PictureBox2.Height / 2) - radius2
        PlanetOrbit.Width = radius2 * 2
        PlanetOrbit.Height = radius2 * 2
        ' Angles are in radians. With Angle1 = 0 the Sun starts at the right-most point of its
        ' orbit.
        Sun.X = SunOrbit.X + radius1 + (radius1 * Math.Cos(Angle1)) - Sun.Width / 2
        Sun.Y = SunOrbit.Y + radius1 + (radius1 * Math.Sin(Angle1)) - Sun.Width / 2
        Planet.X = PlanetOrbit.X + radius2 + (radius2 * Math.Cos(Angle2)) - Planet.Width / 2
        Planet.Y = PlanetOrbit.Y + radius2 + (radius2 * Math.Sin(Angle2)) - Planet.Width / 2
        relPlanet.X = radius2 * Math.Cos(Angle2) - radius1 * Math.Cos(Angle1) + PictureBox1.Width / 2 - relPlanet.Width / 2
        relPlanet.Y = radius2 * Math.Sin(Angle2) - radius1 * Math.Sin(Angle1) + PictureBox1.Height / 2 - relPlanet.Height / 2

    End Sub

    Private Sub btnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbout.Click
        frmAbout.Show()
    End Sub

    ' A value outside the bar's range gives the nearest end of the bar.
    Private Function BarValue(ByVal bar As ScrollBar, ByVal value As Object) As Integer
        Return Math.Min(Math.Max(value, bar.Minimum), bar.Maximum)
    End Function

    Private Sub txtRadius1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRadius1.Validated
        radius1 = Val(txtRadius1.Text)
        ' The bar keeps its default range of 0 to 100, so a radius outside it leaves the bar at its
        ' nearest end.
        hsbRadius1.Value = BarValue(hsbRadius1, radius1)
    End Sub

    Private Sub hsbRadius1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hsbRadius1.Scroll
        radius1 = hsbRadius1.Value
        txtRadius1.Text = radius1
        ' Recalculate the orbit parameters
        SunOrbit.X = CInt(PictureBox2.Width / 2) - radius1
        SunOrbit.Y = CInt(PictureBox2.Height / 2) - radius1
        SunOrbit.Width = radius1 * 2
        SunOrbit.Height = radius1 * 2
        Sun.X = SunOrbit.X + radius1 + (radius1 * Math.Cos(Angle1)) - (Sun.Width / 2 * Math.Cos(Angle1))
        Sun.Y = SunOrbit.Y + radius1 + (radius1 * Math.Sin(Angle1)) - (Sun.Width / 2 * Math.Sin(Angle1))
        PictureBox2.Refresh()
    End Sub

    Private Sub txtRadius2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRadius2.Validated
        radius2 = Val(txtRadius2.Text)
        hsbRadius2.Value = BarValue(hsbRadius2, radius2)
    End Sub

    Private Sub hsbRadius2_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hsbRadius2.Scroll
        radius2 = hsbRadius2.Value
        txtRadius2.Text = radius2
        ' Recalculate the orbit parameters
        PlanetOrbit.X = CInt(PictureBox2.Width / 2) - radius2
        PlanetOrbit.Y = CInt(PictureBox2.Height / 2) - radius2
        PlanetOrbit.Width = radius2 * 2
        PlanetOrbit.Height = radius2 * 2
        Planet.X = PlanetOrbit.X + radius2 + (radius2 * Math.Cos(Angle2)) - (Planet.Width / 2 * Math.Cos(Angle2))
        Planet.Y = PlanetOrbit.Y + radius2 + (radius2 * Math.Sin(Angle2)) - (Planet.Width / 2 * Math.Sin(Angle2))
        PictureBox2.Refresh()
    End Sub

    Private Sub ckbLockSpeed_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbLockSpeed.CheckedChanged
        If ckbLockSpeed.Checked = True Then
            cmbLockSpeed2.Enabled = True
            ' Changing Enabled does not raise CheckedChanged. The radio handlers are called
            ' directly so that the enabled state of txtSpeed2 and of the ratio controls is worked
            ' out again.
            cmbLockSpeed2_CheckedChanged(sender, e)
            cmbLockSpeedRatio.Enabled = True
            cmbLockSpeedRatio_CheckedChanged(sender, e)
        Else
            cmbLockSpeed2.Enabled = False
            cmbLockSpeed2_CheckedChanged(sender, e)
            cmbLockSpeedRatio.Enabled = False
            cmbLockSpeedRatio_CheckedChanged(sender, e)
        End If
    End Sub

    Private Sub cmbLockSpeed2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLockSpeed2.CheckedChanged
        If ckbLockSpeed.Checked = True And cmbLockSpeed2.Checked = True Then
            txtSpeed2.Enabled = False
        Else
            txtSpeed2.Enabled = True
        End If
    End Sub

    Private Sub cmbLockSpeedRatio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLockSpeedRatio.CheckedChanged
        If ckbLockSpeed.Checked = True And cmbLockSpeedRatio.Checked = True Then
            hsbSpeedRatio.Enabled = False
            txtSpeedRatio.Enabled = False
        Else
            hsbSpeedRatio.Enabled = True
            txtSpeedRatio.Enabled = True
        End If
    End Sub

    Private Sub hsbSpeed1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs)

    End Sub

    Private Sub txtSpeed1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSpeed1.Validated
        If txtSpeed1.Text <> "" And IsNumeric(txtSpeed1.Text) Then
            If ckbLockSpeed.Checked = True And cmbLockSpeed2.Checked = True Then
                ' Allow speed1=0 if speed2 is equal to 0
                If Val(txtSpeed1.Text) = 0 And speed2 <> 0 Then
                    txtSpeed1.Text = speed1
                Else
                    speed1 = Val(txtSpeed1.Text)
                    ' Both speeds 0 give SpeedRatio = 0, as in txtSpeed2_Validated, and not 0 / 0.
                    If speed1 = 0 Then SpeedRatio = 0 Else SpeedRatio = speed2 / speed1
                    txtSpeedRatio.Text = SpeedRatio
                End If
            Else
                speed1 = txtSpeed1.Text
                speed2 = SpeedRatio * speed1
                txtSpeed2.Text = speed2
            End If
        End If
    End Sub

    Private Sub hsbSpeedRatio_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hsbSpeedRatio.Scroll
        If ckbLockSpeed.Checked = True And cmbLockSpeed2.Checked = True Then 'Speed1 and speed2 are locked - so change Ratio not speed1 and speed2

            If hsbSpeedRatio.Value = 0 Then ' Special case: speed1 and/or speed2 may be equal to zero
                ' but only 1 of them may be zero and therefore SpeedRatio may only be equal to 0 if speed2 = 0
                If speed2 = 0 Then ' If hsbSpeedRatio=0 and speed2 = 0 then Speed1 <>0 and SpeedRatio = 0
                    SpeedRatio = hsbSpeedRatio.Value
                    txtSpeedRatio.Text = SpeedRatio
                Else                'If hsbSpeedRatio=0 and speed2<>0 then speed1 = 0 and SpeedRatio <>0
                    ' restore old SpeedRatio value and reset end point of bar
                    hsbSpeedRatio.Value = BarValue(hsbSpeedRatio, SpeedRatio) ' It is now sure that SpeedRatio <>0
                End If
            Else 'If hsbSpeedRatio<>0 then SpeedRatio<>0 and the value of Speed1 can be calculated
                SpeedRatio = hsbSpeedRatio.Value ' It is now sure that SpeedRatio <>0
                txtSpeedRatio.Text = SpeedRatio
                speed1 = speed2 / SpeedRatio
                txtSpeed1.Text = speed1
            End If

        Else 'Speed1 and/or speed2 are not locked - so change only Ratio 
            SpeedRatio = hsbSpeedRatio.Value
            txtSpeedRatio.Text = SpeedRatio
            speed2 = SpeedRatio * speed1
            txtSpeed2.Text = speed2

        End If
    End Sub

    Private Sub txtSpeedRatio_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSpeedRatio.TextChanged

    End Sub

    Private Sub txtSpeedRatio_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSpeedRatio.Validated
        If txtSpeedRatio.Text <> "" And IsNumeric(txtSpeedRatio.Text) Then ' Allow SpeedRatio = 0, IF speed1 and or speed2<>0

            If ckbLockSpeed.Checked = True And cmbLockSpeed2.Checked = True Then 'Speed1 and speed2 are locked - so change Ratio not speed 1 and speed 2
                If Val(txtSpeedRatio.Text) = 0 Then ' SpeedRatio should only be 0 if speed1 = 0 or speed2 = 0 and these cases are special
                    ' If speed1 = 0 and speed2 = 0 or speed1 = 0 and  speed2 <> 0 then  SpeedRatio = 0
                    If speed2 = 0 Then  ' Only if speed1 = 0 and speed2 = 0 then SpeedRatio = 0.
                        SpeedRatio = txtSpeedRatio.Text ' so try to set textstring to field-string
                        hsbSpeedRatio.Value = SpeedRatio ' so try to set position scrollbar to field-string
                    Else     ' Speedratio is not allowed = 0 if speed2 <> 0 
                        txtSpeedRatio.Text = SpeedRatio  ' restore SpeedRatio value
                    End If
                Else  ' It is now sure that speedratio is no longer equal to zero but may have any other value

                    SpeedRatio = Val(txtSpeedRatio.Text) 'It is now sure that speedratio is numeric
                    ' The scroll bar holds only whole numbers from -100 up to its Maximum of 100.
                    ' A ratio of -1.4 shows as -1 on the bar, while SpeedRatio keeps -1.4. A value
                    ' outside that range leaves the bar at its nearest end.
                    hsbSpeedRatio.Value = BarValue(hsbSpeedRatio, SpeedRatio)
                    speed1 = speed2 / SpeedRatio
                    txtSpeed1.Text = speed1

                End If

            Else 'Speed1 and/or speed2 are not locked - so change only Ratio 
                SpeedRatio = Val(txtSpeedRatio.Text)
                hsbSpeedRatio.Value = BarValue(hsbSpeedRatio, SpeedRatio)
                speed2 = speed1 * SpeedRatio
                txtSpeed2.Text = speed2

            End If
        End If
    End Sub

    Private Sub txtSpeed2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSpeed2.TextChanged

    End Sub

    Private Sub txtSpeed2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSpeed2.Validated
        If txtSpeed2.Text <> "" And IsNumeric(txtSpeed2.Text) Then
            If ckbLockSpeed.Checked = True And cmbLockSpeedRatio.Checked = True Then 'Speed1 and Ratio are locked - so change speed2 not Speed1 and Ratio
                ' Any value is allowed for Speed2, but SpeedRatio = 0 needs special treatment
                If Val(txtSpeed2.Text) = 0 And SpeedRatio = 0 Then
                    speed2 = txtSpeed2.Text
                    speed1 = 0
                    txtSpeed1.Text = speed1
                ElseIf Val(txtSpeed2.Text) <> 0 And SpeedRatio = 0 Then
                    txtSpeed2.Text = speed2
                Else
                    speed2 = Val(txtSpeed2.Text)
                    speed1 = speed2 / SpeedRatio
                    txtSpeed1.Text = speed1
                End If

            Else 'Speed1 and/or Ratio are not locked - so change only Speed2 
                ' But if either speed1 = 0 or speed2 = 0, then also SpeedRatio = 0
                ' If speed1 = 0 and speed2 = 0, then also SpeedRatio = 0
                If Val(txtSpeed2.Text) = 0 And speed1 = 0 Then

                    speed2 = Val(txtSpeed2.Text)
                    SpeedRatio = 0
                    txtSpeedRatio.Text = SpeedRatio
                    hsbSpeedRatio.Value = SpeedRatio
                ElseIf Val(txtSpeed2.Text) <> 0 And speed1 = 0 Then
                    txtSpeed2.Text = speed2
                Else
                    speed2 = Val(txtSpeed2.Text)
                    SpeedRatio = speed2 / speed1
                    txtSpeedRatio.Text = SpeedRatio
                End If
            End If
        End If
    End Sub

    Private Sub btnCompute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The inverse of what BackgroundWorker1_RunWorkerCompleted restores. Pause lies over the
        ' disabled Compute button.
        btnPause.BringToFront()
        btnPause.Visible = True
        btnStop.Visible = True
        btnCompute.Enabled = False
        btnLnColor.Visible = False
        BtnBgColor.Visible = False
        txtLineWidth.Visible = False
        lblLineWidth.Visible = False
        lblStatus.Visible = True
        pgbConstruct.Visible = True
        ' The timer reads the track arrays, which are built anew below, from ShowStepNr 0 again.
        Timer1.Stop()
        ' A radius typed in its box is drawn from now on.
        SunOrbit = New Rectangle(CInt(PictureBox2.Width / 2) - radius1, CInt(PictureBox2.Height / 2) - radius1, radius1 * 2, radius1 * 2)
        PlanetOrbit = New Rectangle(CInt(PictureBox2.Width / 2) - radius2, CInt(PictureBox2.Height / 2) - radius2, radius2 * 2, radius2 * 2)

        ' The track closes when both points are back at their start at the same time. With the
        ' defaults LCM(1, 1.4) = 7 = 7 x 1 = 5 x 1.4, so the outer makes 7 turns and the inner 5,
        ' in a time of 2 x Pi x 7 / 1.4. With the outer at rest one turn of the inner closes the
        ' track, and with both at rest there is no step to compute.
        Dim Abs1 As Double = Math.Abs(CDbl(speed1))
        Dim Abs2 As Double = Math.Abs(CDbl(speed2))
        TotTime = 0
        If Abs2 <> 0 Then
            TotTime = 2 * Math.PI * LCM(Abs1, Abs2) / (Abs1 * Abs2)
        ElseIf Abs1 <> 0 Then
            TotTime = 2 * Math.PI / Abs1
        End If
        ' NrOfPtsPerCircle steps for each turn of the faster point
        NrOfSteps = CInt(NrOfPtsPerCircle * TotTime * Math.Max(Abs1, Abs2) / (2 * Math.PI))
        dt = TotTime / NrOfSteps
        pgbConstruct.Maximum = NrOfSteps

        ' The starting position is stored at index 0, as if it were reported at time 0.
        Erase relTrack, SunTrack, PlanetTrack, RelTrackTime
        ShowStepNr = 0
        StepNr = -1
        Dim start As New PS.currentAngles
        start.currentAngle1 = Angle1
        start.currentAngle2 = Angle2
        start.time = 0
        start.StepNr = 0
        start.NrOfSteps = NrOfSteps
        BackgroundWorker1_ProgressChanged(sender, New ProgressChangedEventArgs(0, start))

        ' A run starts as a resume from step 0; a Pause left over from an earlier run is reset.
        programPaused = True
        btnPause_Click(sender, e)
    End Sub

    Private Sub btnPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPause.Click
        ' Xor True flips the flag, so each click toggles between pause and resume.
        programPaused = programPaused Xor True 'invert status
        If programPaused = True Then  'Reacting to initiating a Pause
            btnPause.Text = "Res&ume"
            ' CancelAsync only asks the worker to stop. RunWorkerCompleted then sees programPaused
            ' = True and leaves the Pause and Stop buttons visible.
            BackgroundWorker1.CancelAsync()
        Else  'Resetting start variables and resuming revolving
            btnPause.Text = "Pa&use"
            ' A new PS carries the current values into the new run. RunWorkerAsync requires that
            ' the previous run has finished.
            Dim PS1 As New PS

            PS1.radius1 = radius1
            PS1.radius2 = radius2
            PS1.speed1 = speed1
            PS1.time = time
            PS1.SpeedRatio = SpeedRatio
            ' The run goes on from StepNr with the same step size.
            PS1.dt = dt
            PS1.NrOfSteps = NrOfSteps - StepNr

            BackgroundWorker1.RunWorkerAsync(PS1)

        End If
    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        BackgroundWorker1.CancelAsync()
        ' A paused run has no RunWorkerCompleted to come, so Pause and Stop are hidden here.
        btnPause.Visible = False
        btnStop.Visible = False
        btnCompute.Enabled = True
        btnLnColor.Visible = True
        BtnBgColor.Visible = True
        txtLineWidth.Visible = True
        lblLineWidth.Visible = True
    End Sub

    Private Sub ckbShowObjects_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbShowObjects.CheckedChanged
        If ckbShowObjects.Checked = True Then
            ckbShowRev.Enabled = True
            ' Only the marker's rectangle is invalidated, so the marker appears or disappears
            ' without repainting the whole track.
            PictureBox1.Invalidate(relPlanet)
            ' This call restarts the timer when Show revolving was already checked.
            ckbShowRev_CheckedChanged(sender, e)
        Else
            Timer1.Stop()
            ckbShowRev.Enabled = False
            PictureBox1.Invalidate(relPlanet)
        End If
    End Sub
    Private Sub ckbShowRev_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbShowRev.CheckedChanged
        ' There is no track to show before the first Compute; RunWorkerCompleted calls this again.
        If ckbShowRev.Checked = True And relTrack IsNot Nothing Then
            Timer1.Start()
        Else
            Timer1.Stop()
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The four track arrays must already hold at least ShowStepNr + 1 entries when the timer
        ' ticks.
        ShowTime = RelTrackTime(ShowStepNr)
        ' The interval is forced to 1 ms here. Frames then advance as fast as the Windows Forms
        ' timer allows, whatever interval the timer had when it started.
        Timer1.Interval = 1
        ' The track arrays hold centre points. Subtracting the half size gives the top-left corner
        ' that a Rectangle needs.
        Sun.X = SunTrack(ShowStepNr).X - SunHalfWidth
        Sun.Y = SunTrack(ShowStepNr).Y - SunHalfHeight
        Planet.X = PlanetTrack(ShowStepNr).X - PlanetHalfWidth
        Planet.Y = PlanetTrack(ShowStepNr).Y - PlanetHalfHeight
        relPlanet.X = relTrack(ShowStepNr).X - relPlanetHalfWidth
        relPlanet.Y = relTrack(ShowStepNr).Y - relPlanetHalfHeight
        PictureBox2.Refresh()
        PictureBox1.Refresh()
        ' Mod wraps the step back to 0 after the last point, so the animation loops over the
        ' finished track.
        ShowStepNr = (ShowStepNr + 1) Mod relTrack.GetLength(0)
    End Sub

    Public Sub New()
        InitializeComponent()
        ' These handlers are wired here. If a Handles clause were also added to them, they would
        ' run twice per event.
        AddHandler btnCompute.Click, AddressOf btnCompute_Click
        AddHandler BackgroundWorker1.ProgressChanged, AddressOf BackgroundWorker1_ProgressChanged
    End Sub

    'Function to calculate LCM: ans = number of repetitions starting from 1 so that
    '   (ans x n / m) x m equals ans x n. The LCM = ans x n for this ans. 
    Public Function LCM(ByVal m, ByVal n)
        Dim ans As Integer
        ans = 1
        ' The loop looks for the smallest whole ans for which ans x n is a whole multiple of m,
        ' within a billionth of ans x n, as speeds such as -1.4 x -3 = 4.199999999999999 are not exact.
        ' For m = 4 and n = 6: ans = 1 gives Round(1.5) x 4 = 8, which is not 6; ans = 2 gives
        ' Round(3) x 4 = 12, which equals 12, so the result is 12.
        While Math.Abs(Math.Round(ans * n / m) * m - ans * n) > 0.000000001 * ans * n
            ans = ans + 1
        End While
        Return ans * n
    End Function

    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, _
        ByVal e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        '   instructs the BackgroundWorker1 to do the actual revolving

        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)

        ' e.Argument is the PS passed to RunWorkerAsync. DoWork runs off the UI thread, so Revolve
        ' reports through the worker and does not touch the controls.
        Dim PS1 As PS = CType(e.Argument, PS)
        PS1.Revolve(worker, e)

    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs)
        Dim angles As PS.currentAngles = e.UserState
        ' A resumed run numbers its steps from 1 again over the steps that remain, and the first
        ' time its message queue grows Mono hands on the reports out of order. So each step is
        ' stored at its own index, and StepNr and time are those of the last step reached.
        Dim i = NrOfSteps - angles.NrOfSteps + angles.StepNr
        If i > StepNr Then
            StepNr = i
            time = angles.time
            ReDim Preserve relTrack(StepNr), SunTrack(StepNr), PlanetTrack(StepNr), RelTrackTime(StepNr)
        End If
        ' Centre points of the two objects on their orbits in PictureBox2
        SunTrack(i) = New PointF(PictureBox2.Width / 2 + radius1 * Math.Cos(angles.currentAngle1), PictureBox2.Height / 2 + radius1 * Math.Sin(angles.currentAngle1))
        PlanetTrack(i) = New PointF(PictureBox2.Width / 2 + radius2 * Math.Cos(angles.currentAngle2), PictureBox2.Height / 2 + radius2 * Math.Sin(angles.currentAngle2))
        ' The outer object seen from the inner one, around the centre of PictureBox1
        relTrack(i) = New PointF(PictureBox1.Width / 2 + PlanetTrack(i).X - SunTrack(i).X, PictureBox1.Height / 2 + PlanetTrack(i).Y - SunTrack(i).Y)
        RelTrackTime(i) = angles.time

        pgbConstruct.Value = StepNr
        lblStatus.Text = "Step " & StepNr & " of " & NrOfSteps
        lblStatus.Refresh()
        Sun.X = SunTrack(i).X - SunHalfWidth
        Sun.Y = SunTrack(i).Y - SunHalfHeight
        Planet.X = PlanetTrack(i).X - PlanetHalfWidth
        Planet.Y = PlanetTrack(i).Y - PlanetHalfHeight
        PictureBox2.Refresh()
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, _
        ByVal e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        'Set board initial values
        If programPaused = True Then
            'If the background worker was paused, keep the buttons as they are
        Else
            'The background worker finished its work, then button will be set to Visible=False. 
            btnPause.Visible = False
            btnStop.Visible = False
            btnCompute.Enabled = True
            btnLnColor.Visible = True
            BtnBgColor.Visible = True
            txtLineWidth.Visible = True
            lblLineWidth.Visible = True
        End If


        'RelPlanetPosition depends on the initial position of Sun and Planet, and NOT on its radius and angle as specified as input
        'RelPlanet parameters are therefore specified at Initialization from Kolangal_Load, and redefined by the computational process
        Planet.X = (PictureBox2.Width - Planet.Width) / 2 + radius2 * Math.Cos(Angle2)
        Planet.Y = (PictureBox2.Height - Planet.Height) / 2 + radius2 * Math.Sin(Angle2)
        Sun.X = (PictureBox2.Width - Sun.Width) / 2 + radius1 * Math.Cos(Angle1)
        Sun.Y = (PictureBox2.Height - Sun.Width) / 2 + radius1 * Math.Sin(Angle1)
        ' The relative marker is left at the last step reached, StepNr.
        relPlanet.X = relTrack(StepNr).X - (relPlanet.Width / 2)
        relPlanet.Y = relTrack(StepNr).Y - (relPlanet.Height / 2)
        pbxBkGrndDraw1.Refresh()
        ' The track is painted on the hidden pbxBkGrndDraw1 and copied into RelTrackImage.
        ' PictureBox1 shows this bitmap, and btnCopyImage puts it on the clipboard.
        pbxBkGrndDraw1.DrawToBitmap(RelTrackImage, New Rectangle(0, 0, RelTrackImage.Width, RelTrackImage.Height))
        PictureBox1.Image = RelTrackImage

        pbxBkGrndDraw2.Refresh()
        PictureBox1.Refresh()
        PictureBox2.Refresh()

        lblStatus.Visible = False
        lblStatus.Text = ""
        pgbConstruct.Visible = False

        ' The animation starts again from the first point, and the timer restarts only if Show
        ' revolving is checked.
        ShowStepNr = 0
        ckbShowRev_CheckedChanged(sender, e)
    End Sub

    Private Sub vsbProcSpeed_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles vsbProcSpeed.Validated

    End Sub

    Private Sub vsbProcSpeed_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles vsbProcSpeed.Scroll

    End Sub

    Private Sub hsbShowSpeed_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hsbShowSpeed.Scroll

    End Sub

    Private Sub pbxBkGrndDraw1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbxBkGrndDraw1.Paint
        ' Graphics.DrawLines needs at least two points, so an empty or one-point track draws
        ' nothing.
        If relTrack IsNot Nothing AndAlso relTrack.Length > 1 Then
            e.Graphics.DrawLines(RelTrackPen, relTrack)
        End If
    End Sub

    Private Sub pbxBkGrndDraw2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbxBkGrndDraw2.Paint
        e.Graphics.DrawEllipse(Pens.LightGray, SunOrbit)
        e.Graphics.DrawEllipse(Pens.LightGray, PlanetOrbit)
    End Sub

    Private Sub PictureBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        If ckbShowObjects.Checked = True Then
            e.Graphics.DrawEllipse(Pens.DarkBlue, relPlanet)
        End If
    End Sub

    Private Sub PictureBox2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox2.Paint
        e.Graphics.DrawEllipse(Pens.LightGray, SunOrbit)
        e.Graphics.DrawEllipse(Pens.LightGray, PlanetOrbit)
        e.Graphics.FillEllipse(Brushes.Pink, Sun)
        e.Graphics.FillEllipse(Brushes.Brown, Planet)
    End Sub

    Private Sub txtLineWidth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLineWidth.TextChanged
        If txtLineWidth.Text <> "" And IsNumeric(txtLineWidth.Text) Then
            ' The repaint is skipped when the entered width equals the current pen width.
            If txtLineWidth.Text <> RelTrackPen.Width Then
                RelTrackPen.Width = Val(txtLineWidth.Text)
                pbxBkGrndDraw1.Refresh()
                pbxBkGrndDraw1.DrawToBitmap(RelTrackImage, New Rectangle(0, 0, RelTrackImage.Width, RelTrackImage.Height))
                PictureBox1.Image = RelTrackImage
            End If
        End If
    End Sub


    Private Sub btnLnColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLnColor.Click
        ' If the dialog is cancelled the old colour is kept, but the image is still repainted
        ' below.
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            RelTrackPen.Color = ColorDialog1.Color
        End If
        pbxBkGrndDraw1.Refresh()
        pbxBkGrndDraw1.DrawToBitmap(RelTrackImage, New Rectangle(0, 0, RelTrackImage.Width, RelTrackImage.Height))
        PictureBox1.Image = RelTrackImage
    End Sub

    Private Sub BtnBgColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBgColor.Click
        ' If the dialog is cancelled the old background stays, and the bitmap is refreshed anyway.
        If ColorDialog2.ShowDialog = Windows.Forms.DialogResult.OK Then
            pbxBkGrndDraw1.BackColor = ColorDialog2.Color
        End If
        pbxBkGrndDraw1.Refresh()
        pbxBkGrndDraw1.DrawToBitmap(RelTrackImage, New Rectangle(0, 0, RelTrackImage.Width, RelTrackImage.Height))
        PictureBox1.Image = RelTrackImage
    End Sub

    Private Sub btnCopyImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyImage.Click
        ' RelTrackImage is updated after each run and after each change of line width, line colour
        ' or background colour.
        Clipboard.SetImage(RelTrackImage)
    End Sub
End Class
