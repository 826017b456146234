Imports System.Xml

''' <summary>
''' Main window: opens the other windows, keeps the serial link to the device and the car in use.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Every frame starts with STX and a letter. The device sends 32-byte frames, status (D) and
    ''' firmware text (F); the program sends 4-byte commands: letter and a 16-bit value, high byte
    ''' first.
    ''' </summary>
    Private Const FRAME_STX As Byte = &H2
    Private Const FRAME_LEN As Integer = 32
    Private Const DEV_STATUS As Char = "D"c
    Private Const DEV_FIRMWARE As Char = "F"c
    Private Const CMD_SET As Char = "S"c
    Private Const CMD_RESET As Char = "R"c
    Private Const CMD_RESUME As Char = "E"c
    Private Const CMD_SETPOINT As Char = "P"c
    Private Const CMD_THROTTLE As Char = "T"c
    Private Const CMD_FWINFO As Char = "I"c

    Private received As New List(Of Byte)
    Private capturing As Boolean = False
    Private last_speed As Integer = 0
    Private car_factors As New List(Of String)

    ''' <summary>
    ''' Folder of db.xml, info\ and serial_log.txt.
    ''' </summary>
    Public Property RootUserFolder As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\EletronicFoot"
    ''' <summary>
    ''' Hz per km/h of the car in use, its Km/Fac.
    ''' </summary>
    Public hz_km_actual As Decimal = Val(My.Settings.Km_Hz)
    Public loadComboOnDataBaseChange As Boolean = False
    Public offSet As Integer = 1

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = progTitle & " - " & progVersion
        If Not My.Computer.FileSystem.DirectoryExists(RootUserFolder) Then
            My.Computer.FileSystem.CreateDirectory(RootUserFolder)
        End If
        cmb_port.Items.AddRange(System.IO.Ports.SerialPort.GetPortNames())
        load_car_combo()

        ' The 64-bit warning is a Windows one; its page needs the Windows browser engine.
        If Environment.OSVersion.Platform = PlatformID.Win32NT And Get_OSArch() = 64 And Not My.Settings.noshow Then
            foundwin64.ShowDialog(Me)
        End If
    End Sub

    Private Sub Form1_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Cars may have been added, renamed or removed in the data base window.
        If loadComboOnDataBaseChange Then load_car_combo()
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        tmr_read.Enabled = False
        If SerialPort1.IsOpen Then SerialPort1.Close()
    End Sub

    Public Function Get_OSArch() As Integer
        If Environment.Is64BitOperatingSystem Then Return 64
        Return 32
    End Function

    'Carrega os modelos de carro do banco de dados
    Private Sub load_car_combo()
        Dim xmlDoc As New XmlDocument
        cmb_car.Items.Clear()
        car_factors.Clear()
        If Not System.IO.File.Exists(RootUserFolder & "\db.xml") Then Exit Sub
        xmlDoc.Load(RootUserFolder & "\db.xml")
        For Each NODE As XmlNode In xmlDoc.SelectNodes("/CarModel/Car")
            cmb_car.Items.Add(NODE.SelectSingleNode("Type").InnerText)
            car_factors.Add(NODE.SelectSingleNode("KmFactor").InnerText)
        Next
    End Sub

    Private Sub cmb_car_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_car.SelectedIndexChanged
        If cmb_car.SelectedIndex < 0 Then Exit Sub
        My.Settings.Km_Hz = car_factors(cmb_car.SelectedIndex)
        My.Settings.Save()
        hz_km_actual = Val(My.Settings.Km_Hz)
    End Sub

    Private Sub btn_connect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_connect.Click
        If SerialPort1.IsOpen Then
            tmr_read.Enabled = False
            SerialPort1.Close()
            btn_connect.Text = "&Connect"
        Else
            Try
                SerialPort1.PortName = cmb_port.Text
                SerialPort1.Open()
                SerialPort1.DiscardInBuffer()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                Exit Sub
            End Try
            received.Clear()
            tmr_read.Enabled = True
            btn_connect.Text = "&Disconnect"
        End If
        cmb_port.Enabled = Not SerialPort1.IsOpen
    End Sub

    ''' <summary>
    ''' Reads what arrived on the port; DataReceived is not raised on every platform.
    ''' </summary>
    Private Sub tmr_read_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_read.Tick
        Dim count As Integer = SerialPort1.BytesToRead
        If count > 0 Then
            Dim data(count - 1) As Byte
            count = SerialPort1.Read(data, 0, count)
            received.AddRange(data.Take(count))
        End If
        ' Bytes before a frame start are dropped.
        While received.Count >= FRAME_LEN
            If received(0) = FRAME_STX And (received(1) = AscW(DEV_STATUS) Or received(1) = AscW(DEV_FIRMWARE)) Then
                Dim frame() As Byte = received.GetRange(0, FRAME_LEN).ToArray
                received.RemoveRange(0, FRAME_LEN)
                read_frame(frame)
            Else
                received.RemoveAt(0)
            End If
        End While
    End Sub

    Private Sub read_frame(ByVal frame() As Byte)
        If is_open("Form2") Then Form2.write_to_txt = frame
        If frame(1) = AscW(DEV_FIRMWARE) Then
            If is_open("Form2") Then Form2.write_chr_Txt = System.Text.Encoding.ASCII.GetString(frame, 2, FRAME_LEN - 2).TrimEnd(ChrW(0)) & vbCrLf
            Exit Sub
        End If
        last_speed = frame(2) * 256 + frame(3)
        If is_open("Form9") Then Form9.ShowVoltageValues(frame)
        If capturing And is_open("Form3") Then Form3.PlotGraphics(hz_km_actual) = frame
    End Sub

    Private Function is_open(ByVal name As String) As Boolean
        Return Application.OpenForms(name) IsNot Nothing
    End Function

    ''' <summary>
    ''' Sends one command frame; with no port open the user is told and nothing is sent.
    ''' </summary>
    Private Function send_command(ByVal letter As Char, ByVal value As Integer) As Boolean
        If Not SerialPort1.IsOpen Then
            MsgBox("The device is not connected. Choose its serial port and Connect first.", MsgBoxStyle.Exclamation, My.Application.Info.Title)
            Return False
        End If
        SerialPort1.Write(New Byte() {FRAME_STX, AscW(letter), (value >> 8) And &HFF, value And &HFF}, 0, 4)
        Return True
    End Function

    ''' <summary>
    ''' The set point that SET gives: the current speed in km/h, from the last status frame.
    ''' </summary>
    Public ReadOnly Property setPoint() As String
        Get
            If hz_km_actual = 0 Then Return "0"
            Return Str(last_speed / hz_km_actual / 10)
        End Get
    End Property

    'SET: o dispositivo toma a velocidade atual como set point
    Public WriteOnly Property dev() As Integer
        Set(ByVal value As Integer)
            send_command(CMD_SET, value)
        End Set
    End Property

    Public WriteOnly Property reset_dev() As Integer
        Set(ByVal value As Integer)
            send_command(CMD_RESET, value)
        End Set
    End Property

    Public WriteOnly Property resume_setpoint() As Integer
        Set(ByVal value As Integer)
            send_command(CMD_RESUME, value)
        End Set
    End Property

    ''' <summary>
    ''' New set point in device units, km/h * hz_km_actual * 10.
    ''' </summary>
    Public WriteOnly Property change_SP() As Integer
        Set(ByVal value As Integer)
            send_command(CMD_SETPOINT, value)
        End Set
    End Property

    Public WriteOnly Property WriteThrottleVoltage() As Byte()
        Set(ByVal value() As Byte)
            send_command(CMD_THROTTLE, value(0))
        End Set
    End Property

    ''' <summary>
    ''' Asks the device for its firmware text; True when the request was sent.
    ''' </summary>
    Public ReadOnly Property getSWInfo() As Boolean
        Get
            Return send_command(CMD_FWINFO, 0)
        End Get
    End Property

    ''' <summary>
    ''' Takes Form3's capture button caption: "&amp;Start Capture" starts plotting, any other stops it.
    ''' </summary>
    Public WriteOnly Property getDataGraphics() As String
        Set(ByVal value As String)
            capturing = (value = "&Start Capture")
        End Set
    End Property

    Private Sub CommLogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommLogToolStripMenuItem.Click
        Form2.Show()
    End Sub

    Private Sub GraphicsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GraphicsToolStripMenuItem.Click
        Form3.Show()
    End Sub

    Private Sub ImportCSVToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportCSVToolStripMenuItem.Click
        Form4.Show()
    End Sub

    Private Sub VoltageAdjustToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VoltageAdjustToolStripMenuItem.Click
        Form9.Show()
    End Sub

    Private Sub SwitchControlToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SwitchControlToolStripMenuItem.Click
        swcontrol.Show()
    End Sub

    Private Sub AddCarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddCarToolStripMenuItem.Click
        open_dataBase(True, False, False)
    End Sub

    Private Sub EditCarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditCarToolStripMenuItem.Click
        open_dataBase(False, True, False)
    End Sub

    Private Sub RemoveCarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveCarToolStripMenuItem.Click
        open_dataBase(False, False, True)
    End Sub

    ''' <summary>
    ''' Form5 reads its mode in its Load, so each mode gets a fresh window.
    ''' </summary>
    Private Sub open_dataBase(ByVal add As Boolean, ByVal edit As Boolean, ByVal remove As Boolean)
        Form5.Dispose()
        Form5.DBaddItem = add
        Form5.DBEditItem = edit
        Form5.DBRemoveItem = remove
        loadComboOnDataBaseChange = True
        Form5.Show()
    End Sub

    Private Sub SerialLogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SerialLogToolStripMenuItem.Click
        Form7.Show()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        frmAbout.ShowDialog(Me)
    End Sub
End Class
