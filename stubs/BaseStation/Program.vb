' Stand-in for the wireless base station and its wireless gauges (a device), written from the
' program's own code (src/frmSearch*.vb, EditGages*.vb, Send_Paramaters_To_Mobile_Device.vb,
' Programing_Choices.vb), which is the only spec of the protocol. It sits on the far end of a socat
' pty pair whose other end the program opens as COMn.
'
' Usage: mono BaseStation.exe --port PTY [--kind usb|micro|legacy|mclegacy] [--log FILE]
'                             [--control FILE] [--delay MS]
'   --port     the pty to talk on (socat's second link, e.g. RUN/base-tty)
'   --kind     which base: usb (default; "mc" too) = MobileCollect USB Base, 26-line settings reply,
'              serial MC-USB-...; micro = MobileCollect USB MicroBase, 27 lines, MC-MIB-...;
'              legacy (or gageway) = GageWay Wireless base read by UpdateBaseUnit (20 lines), which
'              takes the legacy association path; mclegacy = MobileCollect USB Base with a non-MC
'              serial (also the legacy association path)
'   --log      log file (default base.log): every command and byte block received, every reply
'   --control  operator command file: lines appended to it are run (as are lines on stdin)
'   --delay    milliseconds before each reply (default 20)
' Operator commands (stdin or lines appended to the control file; "help" lists them):
'   press ID      the gauge's button: its 20-line report if the base is in setup mode, else a reading
'   report ID     the 20-line report regardless;   reading ID   a reading in the output format
'   set channel N | set active N | set format F05 | set pan 1A2B | set id BS0417 | set netid ..
'   set mode setup|normal
'   set ID reading A[,B] | battery V | channel N | pan XXXX | baseid X | basenet .. | label X
'          | awake 0/1 | fault 0/1 | calibrated 0/1 | config N | timeout N
'          | door N FIELD [VALUE] (G-WHIZ door N's name code rank usl lsl mass cofm kill tc; no VALUE: empty)
'   show (state to the log) | send TEXT (raw bytes; \r \n \xHH) | quit
' Gauges: L01234 SG, L01235 DualSG, L01236 200 probe, L01237 TP, L01238 241, GW0001 G-WHIZ (all
' associated), L04321 SG on another base/channel/PAN, L09000 SG on 900 MHz (PAN 3249, base "BASE").
' Log: one line each, "HH:mm:ss.fff TAG  text": RX a command received (non-printable bytes as <XX>
' plus hex), RXB a byte block in hex, BLK what a block carried, TX a reply (CR as \r), SET a state
' change, RF a gauge the base does not hear, NOTE, OP an operator command, STAT state, ERR.
Imports System.Globalization

Module Program
    Private LogWriter As StreamWriter
    Private ReadOnly LogLock As New Object
    Private Port As FileStream
    Private ReadOnly PortLock As New Object
    Public Dev As Device
    Public Running As Boolean = True

    ''' <summary>One log line: time, a tag (RX, TX, OP, SET, ...) and the text.</summary>
    Public Sub Log(tag As String, text As String)
        Dim line = DateTime.Now.ToString("HH:mm:ss.fff", CultureInfo.InvariantCulture) & " " & tag.PadRight(5) & text
        SyncLock LogLock
            If LogWriter IsNot Nothing Then LogWriter.WriteLine(line) : LogWriter.Flush()
            Console.WriteLine(line)
        End SyncLock
    End Sub

    ''' <summary>Writes bytes to the program's end of the cable.</summary>
    Public Sub PortWrite(data() As Byte)
        SyncLock PortLock
            Port.Write(data, 0, data.Length)
            Port.Flush()
        End SyncLock
    End Sub

    Function Main(args() As String) As Integer
        Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
        Dim portPath = "", kind = "usb", logPath = "base.log", control = "", delay = 20
        Dim i = 0
        While i < args.Length
            Dim a = args(i).ToLowerInvariant()
            Dim v = If(i + 1 < args.Length, args(i + 1), "")
            Select Case a
                Case "--port" : portPath = v : i += 1
                Case "--kind" : kind = v.ToLowerInvariant() : i += 1
                Case "--log" : logPath = v : i += 1
                Case "--control" : control = v : i += 1
                Case "--delay" : delay = Integer.Parse(v) : i += 1
                Case Else
                    Console.Error.WriteLine("unknown argument " & args(i)) : Return 2
            End Select
            i += 1
        End While
        If portPath = "" Then Console.Error.WriteLine("usage: BaseStation.exe --port PTY [--kind usb|micro|legacy|mclegacy] [--log FILE] [--control FILE] [--delay MS]") : Return 2
        If kind = "mc" Then kind = "usb"
        If kind = "legacy" Then kind = "gageway"
        If Not {"usb", "micro", "mclegacy", "gageway"}.Contains(kind) Then Console.Error.WriteLine("unknown kind " & kind) : Return 2

        LogWriter = New StreamWriter(logPath, True, New UTF8Encoding(False))
        Dev = New Device(kind, delay)
        Port = New FileStream(portPath, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
        Dim reader As New Thread(AddressOf ReadPort) With {.IsBackground = True}
        reader.Start()
        Dim parser As New Thread(AddressOf Dev.ParseLoop) With {.IsBackground = True}
        parser.Start()
        If control <> "" Then
            Dim ctl As New Thread(Sub() TailControl(control)) With {.IsBackground = True}
            ctl.Start()
        End If
        Dim stdinReader As New Thread(AddressOf ReadStdin) With {.IsBackground = True}
        stdinReader.Start()
        Log("INFO", "base station stand-in started: kind=" & kind & " port=" & portPath & " log=" & logPath &
            If(control <> "", " control=" & control, ""))
        Dev.ShowState()
        While Running
            Thread.Sleep(100)
        End While
        Log("INFO", "stand-in stopped")
        Return 0
    End Function

    Private Sub ReadPort()
        Dim buf(4095) As Byte
        Try
            Do
                Dim n = Port.Read(buf, 0, buf.Length)
                If n <= 0 Then Thread.Sleep(20) : Continue Do
                Dev.Feed(buf, n)
            Loop
        Catch ex As Exception
            Log("ERR", "port read stopped: " & ex.Message)
            Running = False
        End Try
    End Sub

    Private Sub ReadStdin()
        Try
            Do
                Dim line = Console.In.ReadLine()
                If line Is Nothing Then Exit Do
                Dev.Operate(line)
            Loop
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Runs every line of the control file, from its start, and every line appended to it
    ''' later (the file is created empty if missing).</summary>
    Private Sub TailControl(path As String)
        If Not File.Exists(path) Then File.WriteAllText(path, "")
        Dim pos As Long = 0
        Dim pending = ""
        Do
            Thread.Sleep(100)
            Try
                Dim len = New FileInfo(path).Length
                If len < pos Then pos = 0
                If len = pos Then Continue Do
                Using fs As New FileStream(path, FileMode.Open, FileAccess.Read, FileShare.ReadWrite Or FileShare.Delete)
                    fs.Seek(pos, SeekOrigin.Begin)
                    Dim data(CInt(len - pos) - 1) As Byte
                    Dim got = fs.Read(data, 0, data.Length)
                    pos += got
                    pending &= Encoding.UTF8.GetString(data, 0, got)
                End Using
                While pending.Contains(vbLf)
                    Dim k = pending.IndexOf(vbLf, StringComparison.Ordinal)
                    Dim line = pending.Substring(0, k).TrimEnd(ChrW(13))
                    pending = pending.Substring(k + 1)
                    Dev.Operate(line)
                End While
            Catch ex As Exception
                Log("ERR", "control file: " & ex.Message)
            End Try
        Loop
    End Sub
End Module
