''' <summary>
''' Speed control panel that edits a set point in km/h in TextBox1 and sends it to Form1.change_SP
''' after scaling it by Form1.hz_km_actual times 10. SET loads Form1's current set point, and RESET
''' saves the shown value so that RES can restore it. Apply sends a typed value. Holding UP or DOWN
''' steps the scaled speed by one every 25 ms and sends each step, until MouseUp clears the shared
''' button_key_pressed flag.
''' </summary>
Public Class swcontrol

    ''' <summary>
    ''' Holds the last non-empty TextBox1 text saved by RESET. Until the first such RESET it is
    ''' Nothing, so RES leaves TextBox1 blank.
    ''' </summary>
    Private resume_speed As String
    Private speed As Integer = 0
    ''' <summary>
    ''' MouseDown sets this and MouseUp clears it. The hold loops run only while it is True.
    ''' </summary>
    Private button_key_pressed As Boolean = False

    ''' <summary>
    ''' These bounds are in scaled units, not km/h, and only the hold loops enforce them.
    ''' </summary>
    Private min_setPoint As Integer = 450
    Private max_setPoint As Integer = 8100

    Private Sub swcontrol_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Switch Control Box - " & progTitle & " - " & progVersion
        btn_set.Text = "&SET" : btn_reset.Text = "&RESET" : btn_down.Text = "&DOWN" : btn_up.Text = "&UP" : btn_resume.Text = "&RES"
        ' Places the box just left of Form1, with the bottom edges of both forms aligned.
        Me.Left = Form1.Left - Me.Width
        Me.Top = (Form1.Top + Form1.Height) - Me.Height
    End Sub

    Private Sub btn_set_Click(sender As System.Object, e As System.EventArgs) Handles btn_set.Click
        TextBox1.Text = String.Format("{0:00.0}", Val(Form1.setPoint))
        Form1.dev = 0
    End Sub

    Private Sub btn_reset_Click(sender As System.Object, e As System.EventArgs) Handles btn_reset.Click
        TextBox2.Text = TextBox1.Text
        If TextBox1.Text <> "" Then
            resume_speed = TextBox1.Text 'save resume speed
        End If
        TextBox1.Text = ""
        Form1.reset_dev = 0
    End Sub

    Private Sub btn_apply_Click(sender As System.Object, e As System.EventArgs) Handles btn_apply.Click
        Dim entered_setPoint As Double = Math.Round(Val(TextBox1.Text))
        ' Out-of-range input is only corrected on screen and is not sent, so Apply must be pressed
        ' again. For example, 200 becomes 180.
        If entered_setPoint < 10 Then : TextBox1.Text = "10" : Exit Sub : End If
        If entered_setPoint > 180 Then : TextBox1.Text = "180" : Exit Sub : End If
        ' The allowed range of 10 to 180 fits in a Byte.
        Dim cur_setPoint As Byte = CByte(entered_setPoint)
        ' For example, if hz_km_actual were 2, entering 90 would give 90 * 20 = 1800.
        speed = cur_setPoint * (Form1.hz_km_actual * 10)
        Form1.change_SP = speed
    End Sub

    Private Sub btn_up_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btn_up.MouseDown
        If Not IsNumeric(TextBox1.Text) Then MessageBox.Show(Me, "First Enter a Value for Actual Set Point" & vbNewLine & " or Choose 'SET' to get the Current.", _
                                         Application.ProductName & " Bad In.", MessageBoxButtons.OK, MessageBoxIcon.Information) : Exit Sub
        ' TextBox1 holds a number here. The km/h value is scaled to the same units as
        ' change_SP.
        speed = CDec(TextBox1.Text) * (Form1.hz_km_actual * 10)
        button_key_pressed = True
        ' This handler does not return while the button is held, because the loop runs until
        ' MouseUp.
        loop_button_up()
    End Sub

    Private Sub loop_button_up()
        While button_key_pressed
            speed += 1
            If speed > max_setPoint Then
                speed = max_setPoint
            End If
            ' Shows the speed back in km/h, so each step of 1 moves the display by
            ' 1/(hz_km_actual*10).
            TextBox1.Text = String.Format("{0:00.0}", speed / (Form1.hz_km_actual * 10))
            delay_ms(25)
            Form1.change_SP = speed
        End While
    End Sub

    Private Sub loop_button_dwn()
        While button_key_pressed
            speed -= 1
            ' This only clamps the value. The loop keeps resending min_setPoint until the button
            ' is released.
            If speed < min_setPoint Then
                speed = min_setPoint
            End If
            TextBox1.Text = String.Format("{0:00.0}", speed / (Form1.hz_km_actual * 10))
            delay_ms(25)
            Form1.change_SP = speed
        End While
    End Sub

    Private Sub delay_ms(ByVal ms As Integer)
        Dim sw As New Stopwatch()
        sw.Start()
        Do
            ' Pumping messages here lets the MouseUp handler run and clear button_key_pressed.
            ' Without it the hold loops would never end.
            Application.DoEvents()
        Loop Until sw.ElapsedMilliseconds >= ms
        sw.Stop()
    End Sub

    Sub Delay(ByVal Milliseconds As Integer)
        Dim sw As New Stopwatch
        sw.Start()

        Do
            ' Uses the same message-pumping wait as delay_ms.
            Application.DoEvents()
        Loop Until sw.ElapsedMilliseconds >= Milliseconds

        sw.Stop()
    End Sub

    Private Sub btn_up_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btn_up.MouseUp
        button_key_pressed = False
    End Sub

    Private Sub btn_down_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btn_down.MouseDown
        If Not IsNumeric(TextBox1.Text) Then MessageBox.Show(Me, "First Enter a Value for Actual Set Point" & vbNewLine & " or Choose 'SET' to get the Current.", _
                                         Application.ProductName & " Bad In.", MessageBoxButtons.OK, MessageBoxIcon.Information) : Exit Sub
        speed = CDec(TextBox1.Text) * (Form1.hz_km_actual * 10)
        button_key_pressed = True
        loop_button_dwn()
    End Sub

    Private Sub btn_down_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btn_down.MouseUp
        button_key_pressed = False
    End Sub

    Private Sub btn_resume_Click(sender As System.Object, e As System.EventArgs) Handles btn_resume.Click
        ' The restored value is shown in TextBox1 but is not sent to Form1.change_SP here.
        Form1.resume_setpoint = 0
        TextBox1.Text = resume_speed
    End Sub
End Class
