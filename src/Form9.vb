''' <summary>
''' Shows throttle and track voltages decoded from a status byte array and lets the user set an
''' offset with a slider. Incoming arrays go to ShowVoltageValues, which updates the labels and,
''' unless the user is dragging, moves the slider to byte 28. Slider moves are held in values(0) and
''' flagged by ValueChanged until MouseUp hands the array to Form1.WriteThrottleVoltage.
''' </summary>
Public Class Form9
    Dim throttle_1 As String = "Throttle1 OffSet Value: "
    Dim throttle_2 As String = "Throttle2 OffSet Value: "
    Dim ValueChanged As Boolean = False
    ''' <summary>
    ''' Outgoing array; only index 0 is written here, from the slider.
    ''' </summary>
    Dim values(2) As Byte

    Private Sub Form9_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = "Votage Adjust"
        lblVolts.Text = "Throttle2 OffSet Voltage Adjust"
        lblTrhottle_one.Text = throttle_1
        lblThrottle_two.Text = throttle_2
        lblV1.Top = lblTrhottle_one.Top
        lblV2.Top = lblThrottle_two.Top
        lblV1.Left = lblTrhottle_one.Left + lblTrhottle_one.Width + 1
        lblV2.Left = lblThrottle_two.Left + lblThrottle_two.Width + 1
        lblV1.Text = "0.00 Volt(s)"
        lblV2.Text = "0.00 Volt(s)"
        lbltrack1.Text = "Track 1 Drift: "
        lbltrack2.Text = "Track 2 Drift: "
    End Sub

    Private Sub Form9_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

    Private Sub TrackBar1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrackBar1.MouseUp

        ' Sends once, when the drag ends, not on every slider tick; clearing the flag lets status
        ' updates move the slider again.
        Form1.WriteThrottleVoltage = values
        ValueChanged = False


    End Sub

    Private Sub TrackBar1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar1.ValueChanged
        values(0) = TrackBar1.Value

        ValueChanged = True
    End Sub

    Public Sub ShowVoltageValues(ByVal values() As Byte)
        ' The parameter values hides the field of the same name, so the reads below use the
        ' incoming status array.
        Dim throttle_1, throttle_2, track1, track2 As Double
        ' Each reading is a big-endian byte pair; bytes 2 and 0 give 512 × 0.0048828125 = 2.50 V.
        throttle_1 = 0.0048828125 * (values(6) * 256 + values(7))
        throttle_2 = 0.0048828125 * (values(29) * 256 + values(30))
        lblV2.Text = throttle_2.ToString("0.00") + " Volt(s)"
        lblV1.Text = throttle_1.ToString("0.00") + " Volt(s)"
        ' While the user moves the slider, ValueChanged holds it until MouseUp sends it. Setting
        ' it here copies byte 28 into values(0), which is not a change by the user.
        If TrackBar1.Value <> values(28) And Not ValueChanged Then TrackBar1.Value = values(28) : ValueChanged = False
        ' Drift is the track voltage minus its throttle voltage; 2.60 V against 2.50 V shows 0.10.
        track1 = 0.0048828125 * (values(8) * 256 + values(9)) - throttle_1
        track2 = 0.0048828125 * (values(10) * 256 + values(11)) - throttle_2
        lbltrack1.Text = "Track 1 Drift: " + track1.ToString("0.00")
        lbltrack2.Text = "Track 2 Drift: " + track2.ToString("0.00")


    End Sub

    Private Sub lblThrottle_two_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblThrottle_two.Click

    End Sub


End Class
