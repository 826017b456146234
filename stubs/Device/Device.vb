' Stand-in for the Eletronic Foot device, NOT the real firmware.
' Usage: Device.exe PORT [START_SPEED]. It opens PORT with SerialPort, sends a
' 32-byte "D" status frame every 200 ms and obeys 4-byte commands
' (&H02, letter, 16-bit value, high byte first). Its state is computed, not canned.
Imports System.IO.Ports
Imports System.Threading

Module Device
    Const STX As Byte = &H2
    Const FrameLen As Integer = 32
    Const CmdLen As Integer = 4
    Const TickMs As Integer = 200
    Const StepPerTick As Integer = 20
    Const Firmware As String = "EFOOT STAND-IN FW 1.0"
    Const LStatus As Char = "D"c, LFirmware As Char = "F"c
    Const LSet As Char = "S"c, LReset As Char = "R"c, LResume As Char = "E"c
    Const LSetPoint As Char = "P"c, LOffset As Char = "T"c, LInfo As Char = "I"c
    Const Letters As String = "SREPTI"

    Dim speed As Integer = 2700, setPoint As Integer = 0, cruise As Boolean = False, offset As Integer = 0
    Dim port As SerialPort

    Sub Main(args As String())
        If args.Length < 1 Then Console.Error.WriteLine("usage: Device PORT [START_SPEED]") : Environment.Exit(2)
        If args.Length > 1 Then speed = CInt(args(1))
        port = New SerialPort(args(0), 9600, Parity.None, 8, StopBits.One)
        port.Open()
        Console.Error.WriteLine("device stand-in on " & args(0))
        Dim buf As New List(Of Byte)
        Dim nextTick = DateTime.UtcNow
        Do
            If port.BytesToRead > 0 Then
                Dim chunk(port.BytesToRead - 1) As Byte
                Dim n = port.Read(chunk, 0, chunk.Length)
                For i = 0 To n - 1 : buf.Add(chunk(i)) : Next
            End If
            While buf.Count >= CmdLen
                If buf(0) = STX AndAlso Letters.IndexOf(ChrW(buf(1))) >= 0 Then
                    Apply(ChrW(buf(1)), buf(2) * 256 + buf(3))
                    buf.RemoveRange(0, CmdLen)
                Else
                    buf.RemoveAt(0)
                End If
            End While
            If DateTime.UtcNow >= nextTick Then
                nextTick = nextTick.AddMilliseconds(TickMs)
                Tick()
            End If
            Thread.Sleep(10)
        Loop
    End Sub

    Sub Apply(letter As Char, value As Integer)
        Select Case letter
            Case LSet : setPoint = speed : cruise = True
            Case LReset : cruise = False
            Case LResume : cruise = True
            Case LSetPoint : setPoint = value
            Case LOffset : offset = Clamp(value, 0, 255)
            Case LInfo
                Dim f = NewFrame(LFirmware)
                Dim text = System.Text.Encoding.ASCII.GetBytes(Firmware)
                Array.Copy(text, 0, f, 2, Math.Min(text.Length, FrameLen - 2))
                port.Write(f, 0, FrameLen)
        End Select
    End Sub

    Sub Tick()
        If cruise Then speed += Clamp(setPoint - speed, -StepPerTick, StepPerTick)
        Dim diff = setPoint - speed
        Dim throttle1 = Clamp(speed \ 8 + If(cruise, diff \ 2, 0), 0, 1023)
        Dim correction = If(cruise, Clamp(diff \ 10, -50, 50), 0)
        Dim throttle2 = Clamp(throttle1 \ 2 + offset, 0, 1023)
        Dim f = NewFrame(LStatus)
        Put16(f, 2, speed)
        Put16(f, 6, throttle1)
        Put16(f, 8, Clamp(throttle1 + 3, 0, 1023))   ' track 1: sensor drift +3
        Put16(f, 10, Clamp(throttle2 + 2, 0, 1023))  ' track 2: sensor drift +2
        f(12) = If(cruise, CByte(1), CByte(0))
        Put16(f, 19, setPoint)
        Put16(f, 21, correction And &HFFFF)           ' signed, two's complement
        f(28) = CByte(offset)
        Put16(f, 29, throttle2)
        port.Write(f, 0, FrameLen)
    End Sub

    Function NewFrame(letter As Char) As Byte()
        Dim f(FrameLen - 1) As Byte
        f(0) = STX : f(1) = CByte(AscW(letter))
        Return f
    End Function

    Sub Put16(f As Byte(), at As Integer, value As Integer)
        f(at) = CByte((value >> 8) And &HFF) : f(at + 1) = CByte(value And &HFF)
    End Sub

    Function Clamp(v As Integer, lo As Integer, hi As Integer) As Integer
        Return Math.Max(lo, Math.Min(hi, v))
    End Function
End Module
