Imports System.Math

Public Class PS
    Public radius1, radius2, TotTime, speed1, time, dt, SpeedRatio, NrOfPtsPerCircle, relX, relY, NrOfSteps, stepBlockSize, currentStepNr As Object
    Private currentBlockSize As Object
    Public SunOrbit, PlanetOrbit, Sun, Planet As Rectangle
    Public Class currentAngles
        Public currentAngle1, currentAngle2, angle1array(), angle2array(), time, StepNr, NrOfSteps, currentBlockSize As Object
    End Class

    Sub Revolve(ByVal worker As System.ComponentModel.BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim nextAngle1, nextAngle2
        Dim i As Object
        For i = 1 To NrOfSteps
            If worker.CancellationPending Then
                e.Cancel = True
                Exit Sub
            End If
            ' Angles come from the total time, so continuing a run resumes where it stopped.
            time += dt
            nextAngle1 = speed1 * time
            nextAngle2 = SpeedRatio * speed1 * time
            ' A new object for every step, because ReportProgress hands it to the UI thread later;
            ' a shared one could be overwritten first.
            Dim currentAngles As New currentAngles
            currentAngles.StepNr = i
            currentAngles.currentAngle1 = nextAngle1
            currentAngles.currentAngle2 = nextAngle2
            currentAngles.time = time
            currentAngles.NrOfSteps = NrOfSteps
            worker.ReportProgress(0, currentAngles)
            ' A short rest each step keeps the reports no faster than the form draws them, so that
            ' a click on Pause or Stop is taken while the run goes on.
            System.Threading.Thread.Sleep(1)
        Next
    End Sub

    ' the following function calculates the least common multiple
    Function LCM(ByVal m, ByVal n)
        Dim k As Integer
        k = 1
        ' Finds the smallest k for which k*n is a multiple of m. For example, m=4 and n=6 stop at
        ' k=2, giving 12.
        While Round(k * n / m) * m <> k * n
            k += 1
        End While
        LCM = k * n
    End Function
End Class
