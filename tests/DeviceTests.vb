Imports System.Text.RegularExpressions

''' <summary>
''' The windows that talk to the device, against the stand-in that stubs/link.sh starts.
''' </summary>
Public Class DeviceTests

    ''' <summary>
    ''' Typed into the main window's port box before Connect clicks btn_connect.
    ''' </summary>
    Private Const PORT As String = "/tmp/eletronicfoot-port"

    ''' <summary>
    ''' Starts with a car of Km/Fac 4.5 chosen, connects to the device, opens the comm log and
    ''' turns cruise off, so that the speed holds still.
    ''' </summary>
    Private Shared Sub Connect()
        UI.Start("Golf,4.5,1998")
        Forms.Form1.cmb_car.SelectedIndex = 0
        Forms.Form1.cmb_port.Text = PORT
        Forms.Form1.btn_connect.PerformClick()
        Forms.Form1.CommLogToolStripMenuItem.PerformClick()
        Forms.Form1.reset_dev = 0
        ' Status gives all zeros until a frame is logged, so this pumps for up to 5 s until a
        ' frame has a non-zero word at 2 and byte 12 at 0; And calls Status on both sides.
        Assert.True(UI.WaitFor(Function() Word(2) > 0 And Status()(12) = 0))
    End Sub

    ''' <summary>
    ''' The last status frame that the comm log shows, read back from its ":D,hh,...:" line.
    ''' </summary>
    Private Shared Function Status() As Byte()
        ' A complete line is ":D" plus 30 ",hh" fields plus the closing colon, 2 + 90 + 1 = 93
        ' characters, so partly written lines are skipped; with no such line every byte stays 0.
        Dim frame(31) As Byte
        Dim line = Forms.Form2.txt_comm.Lines.LastOrDefault(Function(l) l.StartsWith(":D,") And l.EndsWith(":") And l.Length = 93)
        If line IsNot Nothing Then
            ' After trimming the colons, fields(0) is "D" and fields(1) to fields(30) are hex
            ' bytes landing in frame(2) to frame(31); frame(0) and frame(1) stay 0 and indexes
            ' keep the frame's own positions.
            Dim fields = line.Trim(":"c).Split(","c)
            For i = 2 To 31
                frame(i) = Convert.ToByte(fields(i - 1), 16)
            Next
        End If
        Return frame
    End Function

    ''' <summary>
    ''' Reads a big-endian 16-bit value: bytes 12 and 78 at 19 and 20 give 12 * 256 + 78 = 3150,
    ''' which is 70 * 45; each call parses the log again.
    ''' </summary>
    Private Shared Function Word(ByVal at As Integer) As Integer
        Dim frame = Status()
        Return frame(at) * 256 + frame(at + 1)
    End Function

    <Fact>
    Public Sub Connect_FramesArrive_DisconnectStopsThem()
        UI.Run(Sub()
                   Connect()
                   ' Each byte of the first status frame must be two upper-case hex digits.
                   Assert.Matches("^:D(,[0-9A-F]{2}){30}:$", Forms.Form2.txt_comm.Lines.First(Function(l) l.StartsWith(":D,")))
                   ' The second click disconnects and the button text goes back to "&Connect".
                   Forms.Form1.btn_connect.PerformClick()
                   Assert.Equal("&Connect", Forms.Form1.btn_connect.Text)
                   ' The first 300 ms lets lines already under way reach the log; after that the
                   ' line count must not grow for 600 ms.
                   UI.Pump(300)
                   Dim lines = Forms.Form2.txt_comm.Lines.Length
                   UI.Pump(600)
                   Assert.Equal(lines, Forms.Form2.txt_comm.Lines.Length)
               End Sub)
    End Sub

    <Fact>
    Public Sub CommLog_FWInfoBringsTheFirmwareText()
        UI.Run(Sub()
                   Connect()
                   Forms.Form2.btn_fwinfo.PerformClick()
                   ' The reply text is expected in the log, and its raw F frame in the same comma
                   ' and hex form as status frames.
                   Assert.True(UI.WaitFor(Function() Forms.Form2.txt_comm.Text.Contains("EFOOT STAND-IN FW")))
                   Assert.Contains(":F,45,46,4F,4F,54,", Forms.Form2.txt_comm.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub CommandWithNoPortOpen_TellsTheUserAndSendsNothing()
        UI.Run(Sub()
                   UI.Start()
                   ' Queued before getSWInfo because the box is modal and opens inside that call,
                   ' which must return False with no port open.
                   Dim said = UI.AnswerMessage("OK")
                   Assert.False(Forms.Form1.getSWInfo)
                   Assert.Contains("not connected", said())
               End Sub)
    End Sub

    <Fact>
    Public Sub Graphics_CapturePlotsTheFramesWithTheTime()
        UI.Run(Sub()
                   Connect()
                   ' Connect turned cruise off so the speed holds still, letting the last plotted
                   ' point equal this speed rounded.
                   Dim speed = Word(2) / 45
                   Forms.Form1.GraphicsToolStripMenuItem.PerformClick()
                   Dim points = Forms.Form3.Chart1.Series("Speed").Points
                   Forms.Form3.btn_StartCapture.PerformClick()
                   Assert.True(UI.WaitFor(Function() points.Count > 5))
                   ' The second click stops the capture and restores the button text.
                   Forms.Form3.btn_StartCapture.PerformClick()
                   Assert.Equal("&Start Capture", Forms.Form3.btn_StartCapture.Text)
                   Assert.Equal(Math.Round(speed), points(points.Count - 1).YValues(0))
                   Assert.Equal(points.Count, Forms.Form3.Chart1.Series("control").Points.Count)
                   ' The title gives elapsed time as hours, minutes, seconds and milliseconds.
                   Assert.Matches("^Time \d\d:\d\d:\d\d\.\d{3}$", Forms.Form3.Chart1.ChartAreas(0).AxisX.Title)
                   ' After stopping, 500 ms more must add no points.
                   Dim count = points.Count
                   UI.Pump(500)
                   Assert.Equal(count, points.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub CaptureLog_SavedLogHoldsARecordForEachPlottedFrame()
        UI.Run(Sub()
                   Connect()
                   ' Relative to the current directory, which UI.Start set to the test's user
                   ' folder.
                   Dim saved = IO.Path.GetFullPath("capture.log")
                   Forms.Form1.GraphicsToolStripMenuItem.PerformClick()
                   With Forms.Form3
                       ' A log whose saving was cancelled gives way to a new one.
                       .chk_genLog.Checked = True
                       ' Both answers serve the uncheck two lines down, which opens a Yes question
                       ' and then a save dialog; the dialog is cancelled.
                       UI.AnswerMessage("Yes")
                       UI.Answer("DialogForm", Sub(f) UI.Click(f, "Cancel"))
                       .chk_genLog.Checked = False
                       .chk_genLog.Checked = True
                       .btn_StartCapture.PerformClick()
                       Assert.True(UI.WaitFor(Function() .Chart1.Series("Speed").Points.Count > 5))
                       .btn_StartCapture.PerformClick()
                       ' Stopping the capture leaves the log open; unchecking it now saves it to
                       ' saved after a Yes.
                       UI.AnswerMessage("Yes")
                       UI.AnswerFile(saved)
                       .chk_genLog.Checked = False
                       ' Records end in "*", trailing one included, so empty entries are dropped.
                       Dim records = IO.File.ReadAllText(saved).Split({"*"c}, StringSplitOptions.RemoveEmptyEntries)
                       ' The designer's first point of each series is not a frame.
                       Assert.Equal(.Chart1.Series("Speed").Points.Count - 1, records.Length)
                       For i = 0 To records.Length - 1
                           Dim fields = records(i).Split(":"c)
                           ' Each record has eight colon-separated fields, the third possibly
                           ' negative and the fourth possibly decimal.
                           Assert.Matches("^\d+:\d+:-?\d+:[\d.]+:\d+:\d+:\d+:\d+$", records(i))
                           ' Field 0 must equal the set point and field 1 the speed of plotted
                           ' point i + 1, the one after the designer's.
                           Assert.Equal(.Chart1.Series("SetPoint").Points(i + 1).YValues(0), CDbl(fields(0)))
                           Assert.Equal(.Chart1.Series("Speed").Points(i + 1).YValues(0), CDbl(fields(1)))
                       Next
                   End With
               End Sub)
    End Sub

    <Fact>
    Public Sub CaptureLog_OpenLogGoesOnLogging_CloseAsksWhereToSave()
        UI.Run(Sub()
                   Connect()
                   Dim earlier = IO.Path.GetFullPath("earlier.log")
                   Dim saved = IO.Path.GetFullPath("closed.log")
                   ' One record; its second field, 60, is what Speed must show after loading.
                   IO.File.WriteAllText(earlier, "50:60:-5:12.5:0:0:1:250*")
                   Forms.Form1.GraphicsToolStripMenuItem.PerformClick()
                   With Forms.Form3
                       .chk_genLog.Checked = True
                       ' With the log on, opening a file plots its record alone: Single fails if
                       ' the designer's point or any other remains.
                       UI.AnswerFile(earlier)
                       .btn_loadFile.PerformClick()
                       Assert.Equal(60.0, .Chart1.Series("Speed").Points.Single().YValues(0))
                       .btn_StartCapture.PerformClick()
                       Assert.True(UI.WaitFor(Function() .Chart1.Series("Speed").Points.Count > 3))
                       .btn_StartCapture.PerformClick()
                       ' One point is the loaded record, so count - 1 is the points the capture
                       ' added, and the closed log must hold that many records.
                       Dim plotted = .Chart1.Series("Speed").Points.Count - 1
                       UI.AnswerFile(saved)
                       ' Closing with the log still on asks for a file name directly, with no Yes
                       ' question.
                       .btn_Close.PerformClick()
                       Assert.Equal(plotted, IO.File.ReadAllText(saved).Split({"*"c}, StringSplitOptions.RemoveEmptyEntries).Length)
                       ' Checked relative to the current directory, the user folder.
                       Assert.False(IO.File.Exists("tmp.log"))
                   End With
               End Sub)
    End Sub

    ''' <summary>
    ''' Val reads the label's leading number and ignores what follows, e.g. "2.35 V" gives 2.35;
    ''' text not starting with a number gives 0.
    ''' </summary>
    Private Shared Function Volts(ByVal label As Label) As Double
        Return Val(label.Text)
    End Function

    <Fact>
    Public Sub VoltageAdjust_ShowsVoltages_SliderOffsetComesBack()
        UI.Run(Sub()
                   Connect()
                   Forms.Form1.VoltageAdjustToolStripMenuItem.PerformClick()
                   With Forms.Form9
                       ' Waits until a first throttle 1 voltage above zero is shown.
                       Assert.True(UI.WaitFor(Function() Volts(.lblV1) > 0))
                       Assert.Matches("^Track 1 Drift: \d\.\d\d$", .lbltrack1.Text)
                       ' A drag held while status frames arrive, then let go.
                       .TrackBar1.Value = 40
                       UI.Pump(700)
                       ' Status frames keep arriving during the 700 ms, but while the slider is
                       ' held they must not move it.
                       Assert.Equal(40, .TrackBar1.Value)
                       ' Letting go sends the offset, which byte 28 of later status frames is
                       ' expected to report.
                       UI.Raise(.TrackBar1, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                       Assert.True(UI.WaitFor(Function() Status()(28) = 40))
                       ' Throttle 2 is half of throttle 1 plus the offset, 40 * 5 V / 1024.
                       Assert.InRange(Volts(.lblV2) - Volts(.lblV1) / 2, 0.17, 0.22)
                       ' Not held, the slider follows the offset that the device reports.
                       Forms.Form1.WriteThrottleVoltage = New Byte() {0, 0, 0}
                       ' Writing three zero bytes is expected to bring byte 28 to 0, and the free
                       ' slider follows it to 0.
                       Assert.True(UI.WaitFor(Function() .TrackBar1.Value = 0 And Status()(28) = 0))
                   End With
               End Sub)
    End Sub

    ''' <summary>
    ''' Holds a ramp button down for a while, as the ramp loop runs until the mouse is let go.
    ''' </summary>
    Private Shared Sub Hold(ByVal button As Button, ByVal ms As Integer)
        ' The timer starts before MouseDown because the ramp loop runs inside the MouseDown
        ' handler, and its Tick, from the message loop that runs meanwhile, raises MouseUp;
        ' stopping on the first Tick raises it once.
        Dim t As New Timer With {.Interval = ms}
        AddHandler t.Tick, Sub()
                               t.Stop()
                               UI.Raise(button, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                           End Sub
        t.Start()
        UI.Raise(button, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
    End Sub

    <Fact>
    Public Sub SwitchBox_EachButtonChangesWhatTheDeviceReports()
        UI.Run(Sub()
                   Connect()
                   Forms.Form1.SwitchControlToolStripMenuItem.PerformClick()
                   With Forms.swcontrol
                       ' Set takes the current speed as set point: the box shows it to one
                       ' decimal, byte 12 turns 1 and the word at 19 equals the speed word at 2.
                       .btn_set.PerformClick()
                       Dim speed = Word(2) / 45
                       Assert.Equal(Math.Round(speed, 1), Val(.TextBox1.Text))
                       Assert.True(UI.WaitFor(Function() Status()(12) = 1 And Word(19) = Word(2)))
                       ' Holding Up for 300 ms must raise the value, and the set point word must
                       ' follow within 5 of value * 45.
                       Hold(.btn_up, 300)
                       Dim raised = Val(.TextBox1.Text)
                       Assert.True(raised > speed)
                       Assert.True(UI.WaitFor(Function() Math.Abs(Word(19) - raised * 45) < 5))

                       .TextBox1.Text = "70"
                       .btn_apply.PerformClick()
                       ' Applying 70 must be reported as 70 * 45 = 3150.
                       Assert.True(UI.WaitFor(Function() Word(19) = 70 * 45))
                       ' An empty box becomes 10 and 200 becomes 180, yet the word at 19 stays
                       ' 3150 after both applies.
                       .TextBox1.Text = ""
                       .btn_apply.PerformClick()
                       Assert.Equal("10", .TextBox1.Text)
                       .TextBox1.Text = "200"
                       .btn_apply.PerformClick()
                       Assert.Equal("180", .TextBox1.Text)
                       UI.Pump(400)
                       Assert.Equal(70 * 45, Word(19))

                       ' 70 is the starting value that Down lowers.
                       .TextBox1.Text = "70"
                       Hold(.btn_down, 600)
                       Dim lowered = Val(.TextBox1.Text)
                       Assert.True(lowered < 70)
                       Assert.True(UI.WaitFor(Function() Math.Abs(Word(19) - lowered * 45) < 5))

                       UI.Pump(400)
                       ' Reset turns byte 12 to 0 and clears the box but keeps this word; resume
                       ' turns byte 12 back to 1 and shows the lowered value again.
                       Dim kept = Word(19)
                       .btn_reset.PerformClick()
                       Assert.True(UI.WaitFor(Function() Status()(12) = 0))
                       Assert.Equal(kept, Word(19))
                       Assert.Equal("", .TextBox1.Text)
                       .btn_resume.PerformClick()
                       Assert.True(UI.WaitFor(Function() Status()(12) = 1))
                       Assert.Equal(kept, Word(19))
                       Assert.Equal(lowered, Val(.TextBox1.Text))

                       ' Text that is not a number is refused with a message as soon as Up is
                       ' pressed; MouseDown is raised without Hold, so no MouseUp follows.
                       .TextBox1.Text = "fast"
                       Dim said = UI.AnswerMessage("OK")
                       UI.Raise(.btn_up, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                       Assert.Contains("First Enter a Value", said())
                   End With
               End Sub)
    End Sub
End Class
