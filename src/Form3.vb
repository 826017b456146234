' Plots samples pushed in as raw byte frames, and replays saved logs, on a chart with four series.
' A caller assigns each frame through the default PlotGraphics property while capture is on. The
' frame is decoded into four values, each added as a point at the running x counter currX. When
' logging is ticked, the values are also appended as a record to tmp.log. Capture toggles a
' stopwatch whose elapsed time labels the X axis, and loading a log clears the chart and replots
' its records at x = 0, 1, 2 and so on.
Imports System.Windows.Forms.DataVisualization.Charting

Public Class Form3

    Private generate_Log As Boolean = False
    ''' <summary>
    ''' File number of the open tmp.log, taken from FreeFile; 0 means no log is open, and the
    ''' checkbox handler, savelog, CreateLogFile and the Disposed handler all test or reset it.
    ''' </summary>
    Dim fileopeneed As Integer = 0
    ''' <summary>
    ''' Gate for PlotGraphics: frames assigned while this is False are ignored.
    ''' </summary>
    Dim plotGraphics_flag As Boolean = False
    Private TSpan As TimeSpan
    Dim TimeElapsed As Double = 0
    Dim cangetTime As Boolean = False
    ''' <summary>
    ''' Runs only while capturing; Start after Stop resumes rather than resets, so the shown time
    ''' accumulates across captures.
    ''' </summary>
    Dim nowTime As New System.Diagnostics.Stopwatch()

    Dim h, m, s, ms As Int32
    ''' <summary>
    ''' X value for the next live sample; it is only ever incremented, so points from a later
    ''' capture continue after earlier ones.
    ''' </summary>
    Dim currX As Integer
    Dim totalTime As Double = 0

    Private Sub Form3_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

        nowTime.Stop()
        Me.Close()
        ' With a log still open, the file is closed and the user is offered a save; tmp.log is
        ' then removed whether or not a name was chosen.
        If fileopeneed <> 0 Then
            FileClose(fileopeneed)
            savelog()

            If My.Computer.FileSystem.FileExists("tmp.log") Then
                My.Computer.FileSystem.DeleteFile("tmp.log")
            End If
        End If

    End Sub

    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = My.Application.Info.Title

        btn_loadFile.Text = "&Open Log"
        Me.btn_Close.Text = "&Close"
        btn_StartCapture.Text = "&Start Capture"

        Chart1.Titles.Add("Eletronic Foot Tool Graphics Analyzer    by Sample Author").TextStyle = TextStyle.Shadow

        ' Speed is given DarkMagenta here but Red further down; the later assignment is what
        ' shows.
        With Me.Chart1.Series("Speed")
            .Color = Color.DarkMagenta
            .SetDefault(True)
            .MarkerSize = 2
            .MarkerBorderWidth = 2
            .MarkerStep = 1
            .LabelAngle = 90
        End With

        With Me.Chart1.ChartAreas.Item(0)
            .AxisY.TitleFont = New Drawing.Font("Verdana", 12)
            .AxisY.TitleForeColor = Color.Blue
            .AxisY.Title = "Relative Power           Km/h    Set Point"
            .AxisX.Title = "Time 0 Sec"
        End With

        ' These series names must match the ones the point-adding properties below look up.
        Chart1.Series("Speed").Color = Color.Red
        Chart1.Series("control").Color = Color.Green
        Chart1.Series("Proccess").Color = Color.Magenta
        Chart1.Series("SetPoint").Color = Color.Blue
        Chart1.Series("Speed").IsVisibleInLegend = True
        Chart1.Series("Proccess").IsVisibleInLegend = True
        Chart1.Series("SetPoint").IsVisibleInLegend = True
        Chart1.Series("control").IsVisibleInLegend = True

    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        nowTime.Stop()
        ' The button text doubles as the capture state; while capturing, Form1 is sent the stop
        ' text so capture ends before the form goes.
        If btn_StartCapture.Text = "&Stop Capture" Then
            Form1.getDataGraphics = btn_StartCapture.Text
            plotGraphics_flag = False
        End If

        ' Dispose raises Form3_Disposed, which deals with an open log.
        Me.Dispose()
    End Sub

    Private Sub btn_StartCapture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_StartCapture.Click

        If btn_StartCapture.Text = "&Start Capture" Then

            ' Form1 receives the text before it changes, so "&Start Capture" signals a start and
            ' "&Stop Capture" signals a stop.
            Form1.getDataGraphics = btn_StartCapture.Text
            btn_StartCapture.Text = "&Stop Capture"

            ' Reading through Form4 is kept disabled while capture runs and is re-enabled when it
            ' stops.
            If Form4.Visible And Form4.btn_Read.Enabled Then
                Form4.btn_Read.Enabled = False
            End If
            plotGraphics_flag = True
            nowTime.Start()

        Else
            Form1.getDataGraphics = btn_StartCapture.Text
            btn_StartCapture.Text = "&Start Capture"
            plotGraphics_flag = False
            If Form4.Visible And Form4.btn_Read.Enabled = False Then
                Form4.btn_Read.Enabled = True
            End If
            nowTime.Stop()
            cangetTime = False
        End If

    End Sub

    Private Sub chk_genLog_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_genLog.CheckedChanged
        If chk_genLog.Checked = True Then
            generate_Log = True
            CreateLogFile()
        Else
            generate_Log = False
            If fileopeneed <> 0 Then
                ' Unchecking also stops further writes through generate_Log; choosing Yes goes to
                ' savelog, where cancelling leaves tmp.log open.
                If MsgBox("A log file has been started. Do you want to save it now?", MsgBoxStyle.YesNo, My.Application.Info.Title) = MsgBoxResult.No Then
                    FileClose(fileopeneed)
                    fileopeneed = 0
                    My.Computer.FileSystem.DeleteFile("tmp.log")
                Else
                    savelog()
                End If
            End If
        End If
    End Sub
    Private Sub savelog()

        Dim SaveFileDialog1 As New System.Windows.Forms.SaveFileDialog()

        SaveFileDialog1.Title = My.Application.Info.Title
        SaveFileDialog1.DefaultExt = ".log"
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.Filter = "ZENLERIX-Eletronic-foot log|*.log"
        SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.CurrentDirectory

        ' Form3_Disposed calls this too, when Me can no longer own the dialog.
        SaveFileDialog1.ShowDialog(If(IsDisposed, Nothing, Me))

        SaveFileDialog1.ValidateNames = True

        ' A cancelled dialog leaves FileName empty, so tmp.log stays open and untouched.
        If SaveFileDialog1.FileName <> "" Then
            FileClose(fileopeneed)
            fileopeneed = 0
            ' CopyFile without overwrite fails on an existing target, so any existing target is
            ' deleted first.
            If My.Computer.FileSystem.FileExists(SaveFileDialog1.FileName) Then
                My.Computer.FileSystem.DeleteFile(SaveFileDialog1.FileName)
            End If

            If My.Computer.FileSystem.FileExists("tmp.log") Then
                My.Computer.FileSystem.CopyFile("tmp.log", SaveFileDialog1.FileName)
            End If

            If My.Computer.FileSystem.FileExists("tmp.log") Then
                My.Computer.FileSystem.DeleteFile("tmp.log")
            End If
        End If
        SaveFileDialog1 = Nothing
    End Sub

    Private Sub CreateLogFile()
        ' A log whose saving was cancelled is still open; it is closed before tmp.log is opened again.
        If fileopeneed <> 0 Then FileClose(fileopeneed)

        fileopeneed = FreeFile()
        ' LockWrite lets other processes read the log while it is written but not write to it.
        FileOpen(fileopeneed, My.Computer.FileSystem.CurrentDirectory & "\tmp.log", OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite)
    End Sub

    ''' <summary>
    ''' Indexed by the divisor Hz_Km and assigned a frame whose bytes up to index 22 are read.
    ''' </summary>
    Default Public WriteOnly Property PlotGraphics(ByVal Hz_Km As Decimal) As Byte()
        Set(ByVal Value As Byte())
            ' A zero Hz_Km raises DivideByZeroException, reported in a message box by the filter;
            ' any other failure, such as an overflowing conversion or a short frame, is swallowed
            ' by the empty Catch, and a failure before the plotting lines adds no points for that
            ' frame.
            Try


                If plotGraphics_flag = False Then
                    Exit Property
                End If

                Dim pWm As UShort
                Dim pus As Short
                Dim pFrequencia As UShort

                Dim span As TimeSpan = nowTime.Elapsed
                h = span.Hours
                m = span.Minutes
                s = span.Seconds
                ms = span.Milliseconds

                Me.Refresh_watch(h, m, s, ms)


                Dim corrige As Short
                Dim conv1 As UShort
                Dim conv0 As UShort
                Dim conv_setpoint As UShort
                Dim ms_FULL_pwm As Double
                Dim getBytes(4) As Byte

                ' Big-endian byte pairs: bytes 19 and 20 = 3 and 232 give 1000; with Hz_Km = 2
                ' that is 500, then 50 after the division by ten below. Assigning the Decimal
                ' quotient to UShort rounds it, and a result over 65535 throws OverflowException.
                conv_setpoint = ((Value(19) * 256 + Value(20)) / Hz_Km)
                conv1 = Value(6) * 256 + Value(7)
                conv0 = ((Value(2) * 256 + Value(3)) / Hz_Km)
                corrige = Value(16)

                ' Bytes 21 and 22 form a signed value with 21 as the high byte, given
                ' BitConverter's little-endian order on such hardware: 255 and 246 give -10.
                getBytes(0) = Value(22)
                getBytes(1) = Value(21)
                corrige = BitConverter.ToInt16(getBytes, 0)
                ' Magnitudes over 50 are replaced by 0, so 60 or -51 plot as 0.
                If Math.Abs(corrige) > 50 Then corrige = 0
                pus = corrige
                pFrequencia = conv_setpoint
                pWm = conv0

                pFrequencia = pFrequencia / 10
                pWm = pWm / 10


                ' Bytes 6 and 7 are scaled by 0.048828125: 512 gives 25.0.
                ms_FULL_pwm = conv1 * 0.00488281250000000 * 10.0

                ' After both divisions, 2500 from bytes 2 and 3 with Hz_Km = 1 gives 250 and is
                ' kept, while 2510 gives 251 and 90 gives 9, both plotting as 0.
                If pWm < 10 Or pWm > 250 Then
                    pWm = 0
                End If
                ' All four series get a point at the same x before currX advances, keeping them
                ' aligned.
                Me.speed_Correct(currX) = pus
                Me.setpoint(currX) = pFrequencia
                Me.speed_InKm(currX) = pWm
                Me.control(currX) = ms_FULL_pwm
                currX += 1

                If Create_Log() Then
                    ' Records have eight colon-separated fields ending in '*', with no line break;
                    ' btn_loadFile_Click parses this layout, so a change here must be matched
                    ' there.
                    Print(fileopeneed, pFrequencia & ":" & pWm & ":" & pus & ":" & ms_FULL_pwm & ":" & h & ":" & m & ":" & s & ":" & ms & "*")
                End If

            Catch ex As DivideByZeroException When MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
            Catch ex As Exception
            End Try

        End Set
    End Property

    Private Sub Refresh_watch(ByVal h As Int32, ByVal m As Int32, ByVal s As Int32, ByVal ms As Int32)
        ' h=0, m=1, s=5, ms=7 gives "Time 00:01:05.007".
        Me.Chart1.ChartAreas.Item(0).AxisX.Title = "Time " + String.Format("{0:00}:{1:00}:{2:00}.{3:000}", h, m, s, ms)
    End Sub

    ''' <summary>
    ''' The index is the x value; each assignment appends a new point rather than replacing one at
    ''' that x.
    ''' </summary>
    Public WriteOnly Property speed_InKm(ByVal cx As Integer) As UShort
        Set(ByVal Value As UShort)
            Chart1.Series("Speed").Points.AddXY(cx, Value)

        End Set
    End Property
    Public WriteOnly Property speed_Correct(ByVal cx As Integer) As Short
        Set(ByVal Value As Short)
            Chart1.Series("Proccess").Points.AddXY(cx, Value)

        End Set
    End Property
    Public WriteOnly Property setpoint(ByVal cx As Integer) As UShort
        Set(ByVal Value As UShort)
            Chart1.Series("SetPoint").Points.AddXY(cx, Value)
        End Set
    End Property
    Public WriteOnly Property control(ByVal cx As Integer) As Double
        Set(ByVal Value As Double)
            Chart1.Series("control").Points.AddXY(cx, Value)
        End Set
    End Property

    ''' <summary>
    ''' Declared without a type, so it returns an Object holding generate_Log; PlotGraphics tests it
    ''' before each write.
    ''' </summary>
    Public ReadOnly Property Create_Log()
        Get
            Create_Log = generate_Log
        End Get
    End Property

    Private Sub btn_loadFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_loadFile.Click
        Dim aux As String = ""
        Dim aux_list() As String
        Dim aux_regs() As String

        With OpenFileDialog1
            .InitialDirectory = My.Computer.FileSystem.CurrentDirectory
            .Filter = "(*.log)|*.log|(*.*)|*.*"
            .Title = "Open log file"
            .FileName = ""
            .ShowDialog()

            If .FileName.Length > 0 Then
                ' Every series is cleared, so a loaded log replaces any live plot.
                For Each abc In Chart1.Series
                    abc.Points.Clear()
                Next

                ' A log being generated may already hold file number 1.
                Dim logFile As Integer = FreeFile()
                FileOpen(logFile, .FileName, OpenMode.Input, OpenAccess.Read)

                aux = ""
                aux_regs = New String() {0}
                aux_list = New String() {}
                Dim conv_setpoint As UInt16 = 0
                Dim conv0 As UInt16 = 0
                Dim corrige As Int16 = 0
                Dim ms_FULL_pwm As Double = 0
                ' The whole file is read into one string and closed before parsing.
                aux = InputString(logFile, FileLen(.FileName))
                FileClose(logFile)
                ' The trailing '*' of the last record leaves an empty final element, which the
                ' empty-field check below stops on.
                aux_list = Split(aux, "*")


                TimeElapsed = 0
                For Each values In aux_list
                    ' The limit of 8 keeps any further colons inside the last field.
                    aux_regs = Split(values, ":", 8, Microsoft.VisualBasic.CompareMethod.Binary)
                    If aux_regs(0) = "" Then
                        Exit For
                    End If
                    ' Fields are converted with the current culture, the same one used when the
                    ' log was written. A record that is not one of a log stops the reading.
                    Try
                        conv_setpoint = aux_regs(0)
                        conv0 = aux_regs(1)
                        corrige = aux_regs(2)
                        ms_FULL_pwm = aux_regs(3)

                        ' With chkNoCtrl ticked, the Proccess series is drawn flat at -20 instead
                        ' of the logged value.
                        If chkNoCtrl.Checked = False Then
                            Me.speed_Correct(TimeElapsed) = corrige
                        Else
                            Me.speed_Correct(TimeElapsed) = -20
                        End If

                        Me.speed_InKm(TimeElapsed) = conv0
                        Me.setpoint(TimeElapsed) = conv_setpoint
                        Me.control(TimeElapsed) = ms_FULL_pwm


                        ' The time strings convert implicitly to Int32, and each record overwrites
                        ' the title, so the axis ends up showing the last record's time.
                        Refresh_watch(aux_regs(4), aux_regs(5), aux_regs(6), aux_regs(7))
                    Catch ex As Exception
                        MessageBox.Show("Error. This file is not a valid log!", "Open Log File Error!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit For
                    End Try

                    ' Records plot at x = 0, 1, 2 in file order, independent of currX.
                    TimeElapsed += 1
                Next

            End If
        End With

    End Sub
End Class
