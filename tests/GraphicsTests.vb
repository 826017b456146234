Imports System.IO

''' <summary>
''' The graphics window's files: a log opened in Form3 and CSV columns read from Form4.
''' </summary>
Public Class GraphicsTests

    ''' <summary>
    ''' Joins one series' Y values in point order with spaces, such as "60 61 62".
    ''' </summary>
    Private Shared Function Values(ByVal series As String) As String
        Return String.Join(" ", Forms.Form3.Chart1.Series(series).Points.Select(Function(p) p.YValues(0)))
    End Function

    <Fact>
    Public Sub OpenLog_PlotsTheRecords_NoControlKeepsCorrectionAtMinus20()
        UI.Run(Sub()
                   Dim folder = UI.Start()
                   Dim log = Path.Combine(folder, "drive.log")
                   ' Three records ended by "*"; fields 0 to 3 feed SetPoint, Speed, Proccess and
                   ' control, as the asserts below show.
                   File.WriteAllText(log, "50:60:-5:12.5:0:0:1:250*51:61:3:13:0:0:1:500*52:62:7:14:0:0:2:0*")
                   Forms.Form1.GraphicsToolStripMenuItem.PerformClick()
                   UI.AnswerFile(log)
                   Forms.Form3.btn_loadFile.PerformClick()
                   Assert.Equal("60 61 62", Values("Speed"))
                   Assert.Equal("50 51 52", Values("SetPoint"))
                   Assert.Equal("-5 3 7", Values("Proccess"))
                   Assert.Equal("12.5 13 14", Values("control"))
                   ' The title follows the last record, whose last two fields are 2 and 0.
                   Assert.Equal("Time 00:00:02.000", Forms.Form3.Chart1.ChartAreas(0).AxisX.Title)

                   ' Loading the same file with chkNoCtrl ticked gives -20 for every Proccess
                   ' point while the other series keep their values.
                   Forms.Form3.chkNoCtrl.Checked = True
                   UI.AnswerFile(log)
                   Forms.Form3.btn_loadFile.PerformClick()
                   Assert.Equal("-20 -20 -20", Values("Proccess"))
                   Assert.Equal("60 61 62", Values("Speed"))

                   ' A semicolon file with no "*" records is refused with a message, and Speed is
                   ' left with no points.
                   File.WriteAllText(log, "speed;setpoint" & vbLf & "60;50" & vbLf)
                   Dim said = UI.AnswerMessage("OK")
                   UI.AnswerFile(log)
                   Forms.Form3.btn_loadFile.PerformClick()
                   Assert.Contains("not a valid log", said())
                   Assert.Equal("", Values("Speed"))
               End Sub)
    End Sub

    <Fact>
    Public Sub CSVImport_PlotsEachChosenColumn_InvertedFlipsSigns_ReadOffWhileCapturing()
        UI.Run(Sub()
                   Dim folder = UI.Start()
                   Dim csv = Path.Combine(folder, "drive.csv")
                   ' Four rows of four ";"-separated fields, the first a counter from 1 to 4.
                   File.WriteAllLines(csv, {"1;60;-5;50", "2;61;3;51", "3;62;7;52", "4;63;-2;53"})
                   Forms.Form1.ImportCSVToolStripMenuItem.PerformClick()
                   With Forms.Form4
                       .txt_delimiter.Text = ";"
                       ' Column numbers count from 0: speed is column 1, process 2, set point 3,
                       ' and control takes column 0, the counter.
                       .nud_speed.Value = 1
                       .nud_process.Value = 2
                       .nud_setpoint.Value = 3
                       .nud_control.Value = 0
                       UI.AnswerFile(csv)
                       .btn_Read.PerformClick()
                       Assert.True(Forms.Form3.Visible)
                       Assert.Equal("60 61 62 63", Values("Speed"))
                       Assert.Equal("-5 3 7 -2", Values("Proccess"))
                       Assert.Equal("50 51 52 53", Values("SetPoint"))
                       Assert.Equal("1 2 3 4", Values("control"))

                       ' Inverted negates Speed and Proccess.
                       .rb_inverted.Checked = True
                       UI.AnswerFile(csv)
                       .btn_Read.PerformClick()
                       Assert.Equal("-60 -61 -62 -63", Values("Speed"))
                       Assert.Equal("5 -3 -7 2", Values("Proccess"))

                       ' While Form3 captures, Read is disabled; stopping the capture enables it
                       ' again.
                       Forms.Form3.btn_StartCapture.PerformClick()
                       Assert.False(.btn_Read.Enabled)
                       Forms.Form3.btn_StartCapture.PerformClick()
                       Assert.True(.btn_Read.Enabled)
                   End With
               End Sub)
    End Sub

    <Fact>
    Public Sub Polarity_FieldAndSignRules()
        ' Polarity returns field n, counted from 0, of the line split by the delimiter, negated
        ' when the last argument is True; " 3" still gives "-3", and a field past the end or an
        ' empty field gives "".
        Assert.Equal("-2.5", CSV_MODULE.Polarity("1;-2.5;3", 1, ";", False))
        Assert.Equal("2.5", CSV_MODULE.Polarity("1;-2.5;3", 1, ";", True))
        Assert.Equal("-3", CSV_MODULE.Polarity("1;-2.5; 3", 2, ";", True))
        Assert.Equal("", CSV_MODULE.Polarity("1;-2.5;3", 3, ";", True))
        Assert.Equal("", CSV_MODULE.Polarity("1;;3", 1, ";", True))
    End Sub
End Class
