' Stand-in for the wireless base station and its wireless gauges (a device), written from the
' program's own code: this file holds the base's state, cuts the byte stream the program writes into
' commands and byte blocks, answers the base commands and runs the operator's commands.
' Every reply layout cites the program code that reads it.
Imports System.Globalization

''' <summary>State of the one base station.</summary>
Public Class BaseState
    Public Kind As String             ' usb, micro, mclegacy, gageway
    Public Model As String, FwVer As String, FwDate As String, Serial As String, Description As String
    Public Id As String = "BS0417"    ' six characters: Convert_szbaseID / Convert_MC_USB_Base_ID send six
    ' 16 hex digits (Convert_UC_Des_addr_Base). An XBee-style 0013A200 address, like the gauges'; its
    ' 0x13 and 0x11 bytes are escaped in the legacy block (convert_To_Byte), so with a gauge's address
    ' (one 0x13) that block is 79 + 3 = 82 bytes, as btnAssociateGauge_Click and Associate_NEW_Gage
    ' write (frmSearch.BaseUnitAndAssociation), and the removal block (zero base address) 79 + 1 = 80,
    ' as btnRemoveAssociation_Click writes (frmSearch.RemoveAssociation); a channel of 17 or 19 adds
    ' one more.
    Public NetId As String = "00-13-A2-00-40-11-7C-2D"
    Public Pan As String = "1A2B"     ' four hex digits: UpdateBaseUnit* read two bytes from it
    Public HomeChannel As Integer = 15   ' the stored channel the settings reply shows ("<#B" sets it)
    Public ActiveChannel As Integer = 15 ' the channel the radio is on now ("<#C" sets it)
    Public Format As String = "F05"   ' global output format ("<@F05")
    Public ActivePan As String = "1A2B"  ' the PAN ID the radio uses now ("<#P" + two bytes sets it)
    Public Setup As Boolean           ' "<RS" setup mode, "<RN" normal mode
    Public Verbose As Boolean         ' "<V"
    Public PassThru As String = "OFF" ' "<PT" / "<33333" on, "<PTX>" off
    Public SavedCount As Integer      ' "<W" writes the settings
End Class

Partial Public Class Device
    ' "<#C14" 'Set it to wireless Detection Mode (frmSearch.BaseUnitAndAssociation)
    Public Const DetectionChannel As Integer = 14
    Public ReadOnly Base As New BaseState
    Public ReadOnly Gauges As New List(Of Gauge)
    Private ReadOnly ReplyDelay As Integer
    Private ReadOnly Buf As New List(Of Byte)
    Private ReadOnly BufLock As New Object
    Private LastRx As DateTime = DateTime.MinValue
    Private Const IdleMs As Integer = 80
    Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

    Public Sub New(kind As String, delay As Integer)
        ReplyDelay = delay
        Base.Kind = kind
        Base.FwVer = "3.21" : Base.FwDate = "2018-06-14"
        Select Case kind
            Case "usb"
                Base.Model = "MC-USB-2400" : Base.Serial = "MC-USB-00417" : Base.Description = "MobileCollect USB Base"
            Case "micro"
                Base.Model = "MC-MIB-2400" : Base.Serial = "MC-MIB-00211" : Base.Description = "MobileCollect USB MicroBase"
            Case "mclegacy"
                Base.Model = "MC-2400" : Base.Serial = "WB-00098" : Base.Description = "MobileCollect USB Base legacy radio"
            Case Else
                Base.Model = "GW-TX1" : Base.Serial = "TX1-00052" : Base.Description = "GageWay Wireless TX-1"
                Base.FwVer = "1.08" : Base.FwDate = "2011-09-30"
        End Select
        MakeGauges()
    End Sub

#Region "Replies about the base"
    ''' <summary>A settings line "Caption......value": the program keeps the text after the last ".."
    ''' and trims it (UpdateBaseUnit, UpdateBaseUnit_Mobile_Collect, UpdateWirelessUnit).</summary>
    Public Shared Function Fld(caption As String, value As String) As String
        Return caption.PadRight(22, "."c) & value
    End Function

    ''' <summary>The reply to "&lt;*" (after "&lt;RS"). Lines end in CR alone: every reader splits on
    ''' CR (frmSearch.MenusAndButtons UpdateBaseUnit, frmSearch.BaseUnitAndAssociation
    ''' UpdateBaseUnit_Mobile_Collect).</summary>
    Public Function SettingsReply() As String
        Dim L As New List(Of String)
        If Base.Kind = "gageway" Then
            ' UpdateBaseUnit (frmSearch.MenusAndButtons): text must contain "GageWay Wireless"
            ' (frmSearch.BaseUnitAndAssociation F2 scan, frmSearch.SerialPortCOMControl); fields 3 model,
            ' 4 version, 5 date, 6 serial, 8 mode, 10 description, 14 base ID, 15 network ID, 16 PAN ID,
            ' 17 RF channel; at least 18 lines.
            L.Add("GageWay Wireless Base Station")           '0
            L.Add("------------------------------")          '1
            L.Add("Settings Review")                         '2
            L.Add(Fld("Model Number", Base.Model))           '3
            L.Add(Fld("Firmware Version", Base.FwVer))       '4
            L.Add(Fld("Firmware Date", Base.FwDate))         '5
            L.Add(Fld("Serial Number", Base.Serial))         '6
            L.Add(Fld("Hardware Revision", "C"))             '7
            L.Add(Fld("Operation Mode", If(Base.Setup, "Setup", "Normal")))  '8
            L.Add(Fld("Output Format", Base.Format))         '9
            L.Add(Fld("Description", Base.Description))      '10
            L.Add(Fld("Active PAN ID", Base.ActivePan))      '11
            L.Add(Fld("Active RF Channel", Base.ActiveChannel.ToString(Inv)))  '12
            L.Add(Fld("Associated Gauges", AssociatedCount().ToString(Inv))) '13
            L.Add(Fld("Base ID", Base.Id))                   '14
            L.Add(Fld("Network ID", Base.NetId))             '15
            L.Add(Fld("PAN ID", Base.Pan))                   '16
            L.Add(Fld("RF Channel", Base.HomeChannel.ToString(Inv)))  '17
            L.Add(Fld("Settings Saved", Base.SavedCount.ToString(Inv))) '18
            L.Add("End of Settings")                         '19
        Else
            ' UpdateBaseUnit_Mobile_Collect (frmSearch.BaseUnitAndAssociation): text must contain
            ' "MobileCollect USB Base" or "MobileCollect USB MicroBase"; 26 lines: IDs at 20..23,
            ' 27 lines: one more line before them, IDs at 21..24; fields 3 model, 4 version, 5 date,
            ' 6 serial (MC-USB/MC-MIB picks the USB association path,
            ' frmSearch.BaseUnitAndAssociation/.RemoveAssociation), 8 mode, 10 description (StartsWith
            ' "MobileCollect USB Base" is tested in UpdateGrid). The same indices feed
            ' MC_USB_WirelessArray_Parse (Send_Paramaters_To_Mobile_Device), so the channel is decimal.
            L.Add("EVDARIA Wireless Base Station")           '0
            L.Add("------------------------------")          '1
            L.Add("Settings Review")                         '2
            L.Add(Fld("Model Number", Base.Model))           '3
            L.Add(Fld("Firmware Version", Base.FwVer))       '4
            L.Add(Fld("Firmware Date", Base.FwDate))         '5
            L.Add(Fld("Serial Number", Base.Serial))         '6
            L.Add(Fld("Hardware Revision", "C"))             '7
            L.Add(Fld("Operation Mode", If(Base.Setup, "Setup", "Normal")))  '8
            L.Add(Fld("Radio", "802.15.4 2.4GHz"))           '9
            L.Add(Fld("Description", Base.Description))      '10
            L.Add(Fld("Output Format", Base.Format))         '11
            L.Add(Fld("Active PAN ID", Base.ActivePan))      '12
            L.Add(Fld("Verbose", If(Base.Verbose, "ON", "OFF")))  '13
            L.Add(Fld("Pass Through", Base.PassThru))        '14
            L.Add(Fld("Baud Rate", "9600"))                  '15
            L.Add(Fld("Data Format", "8N1"))                 '16
            L.Add(Fld("Handshake", "None"))                  '17
            L.Add(Fld("Settings Saved", Base.SavedCount.ToString(Inv)))  '18
            L.Add(Fld("Active RF Channel", Base.ActiveChannel.ToString(Inv))) '19
            If Base.Kind = "micro" Then L.Add(Fld("Max Gauges", "16"))    '20 (27-line form only)
            L.Add(Fld("Base ID", Base.Id))                   '20 / 21
            L.Add(Fld("Network ID", Base.NetId))             '21 / 22
            L.Add(Fld("PAN ID", Base.Pan))                   '22 / 23
            L.Add(Fld("RF Channel", Base.HomeChannel.ToString(Inv)))  '23 / 24
            L.Add(Fld("Associated Gauges", AssociatedCount().ToString(Inv))) '24 / 25
            L.Add("End of Settings")                         '25 / 26
        End If
        Return String.Join(vbCr, L) & vbCr
    End Function

    Private Function AssociatedCount() As Integer
        Return Gauges.Where(Function(g) g.BaseId = Base.Id).Count()
    End Function

    ''' <summary>"&lt;#C n": the radio goes to channel n, silently. UpdateWirelessUnit
    ''' (frmSearch.BaseUnitAndAssociation) writes "&lt;#C" + the base channel, then INFO, and
    ''' UpdateGrid (frmSearch.UpdateGrid, its last Else) reads the reply 500 ms later and decodes it
    ''' at unshifted indices, so nothing may come before the INFO lines; the double-click read
    ''' (GridSpread_CellDoubleClick) is the same. The change shows in the settings reply ("Active RF
    ''' Channel") and in which gauges the base hears.</summary>
    Private Sub SetActiveChannel(ch As Integer)
        Log("SET", "active channel " & Base.ActiveChannel & " -> " & ch & " (no reply)")
        Base.ActiveChannel = ch
    End Sub
#End Region

#Region "Cutting the byte stream"
    Public Sub Feed(data() As Byte, n As Integer)
        SyncLock BufLock
            For k = 0 To n - 1 : Buf.Add(data(k)) : Next
            LastRx = DateTime.Now
            Monitor.PulseAll(BufLock)
        End SyncLock
    End Sub

    Private Enum TokKind
        Skip
        Command
        McBlock
        RadioBlock
        Unknown
    End Enum

    ''' <summary>Takes tokens off the buffer and handles them. A token that may still grow (digits of
    ''' "&lt;#C", a block whose end is unknown) waits until IdleMs pass without new bytes.</summary>
    Public Sub ParseLoop()
        Do
            Dim kind As TokKind, tok() As Byte = Nothing
            SyncLock BufLock
                Do
                    While Buf.Count = 0 : Monitor.Wait(BufLock) : End While
                    Dim final = (DateTime.Now - LastRx).TotalMilliseconds >= IdleMs
                    Dim n = Cut(final, kind)
                    If n > 0 Then
                        tok = Buf.GetRange(0, n).ToArray() : Buf.RemoveRange(0, n)
                        Exit Do
                    End If
                    Monitor.Wait(BufLock, IdleMs \ 2)
                Loop
            End SyncLock
            Try
                Handle(kind, tok)
            Catch ex As Exception
                Log("ERR", "while handling " & Show(tok) & ": " & ex.ToString())
            End Try
        Loop
    End Sub

    Private Function At(k As Integer) As Integer
        Return If(k < Buf.Count, CInt(Buf(k)), -1)
    End Function

    Private Function IsMcBlockAt(k As Integer) As Boolean
        ' Build_Configuration_Message_Structure_MC_USB: "a", header, description, PAN (2), network ID
        ' (8), four zeros, "m" at offset 17; 86 bytes written at once
        ' (frmSearch.BaseUnitAndAssociation / .RemoveAssociation).
        Return At(k) = &H61 AndAlso At(k + 17) = &H6D AndAlso k + 86 <= Buf.Count
    End Function

    Private Function IsRadioBlockAt(k As Integer) As Boolean
        ' Build_Configuration_Data_structure: 7E 00 4B 00 6D...; Build_900Mhz_Radio_struture: 7E 00 4E 10 6D...
        Return At(k) = &H7E AndAlso At(k + 1) = 0 AndAlso (At(k + 2) = &H4B OrElse At(k + 2) = &H4E)
    End Function

    ''' <summary>First index after start where another token plainly begins.</summary>
    Private Function NextBoundary(start As Integer, stopAtNewline As Boolean) As Integer
        For k = start To Buf.Count - 1
            If Buf(k) = AscW("<"c) OrElse IsRadioBlockAt(k) OrElse IsMcBlockAt(k) Then Return k
            If stopAtNewline AndAlso (Buf(k) = 13 OrElse Buf(k) = 10) Then Return k
        Next
        Return -1
    End Function

    Private Function IsDigit(k As Integer) As Boolean
        Return At(k) >= AscW("0"c) AndAlso At(k) <= AscW("9"c)
    End Function

    ''' <summary>How many bytes at the front make one token (0: wait for more).</summary>
    Private Function Cut(final As Boolean, ByRef kind As TokKind) As Integer
        Dim c = At(0)
        If c = 13 OrElse c = 10 OrElse c = 32 OrElse c = 0 Then kind = TokKind.Skip : Return 1
        If IsMcBlockAt(0) Then kind = TokKind.McBlock : Return 86
        If c = &H61 AndAlso Not final AndAlso Buf.Count < 86 Then Return 0
        If IsRadioBlockAt(0) Then
            ' Its length grows with escapes (convert_To_Byte), so it ends when the line goes quiet.
            kind = TokKind.RadioBlock
            If Not final Then Return 0
            Return Buf.Count
        End If
        If c = AscW("<"c) Then
            kind = TokKind.Command
            Dim c1 = At(1)
            If c1 < 0 Then Return If(final, 1, 0)
            Select Case ChrW(c1)
                Case "R"c
                    If At(2) < 0 AndAlso Not final Then Return 0
                    If At(2) = AscW("S"c) OrElse At(2) = AscW("N"c) Then Return 3
                Case "W"c, "*"c, "V"c
                    Return 2
                Case "P"c
                    ' "<PT" pass-through on, "<PTX>" off (Module1's Send_Pass_Thru / Remove_Pass_Thru)
                    If At(2) = AscW("T"c) Then
                        If At(3) < 0 AndAlso Not final Then Return 0
                        If At(3) = AscW("X"c) Then
                            If At(4) < 0 AndAlso Not final Then Return 0
                            Return If(At(4) = AscW(">"c), 5, 4)
                        End If
                        Return 3
                    End If
                    If At(2) < 0 AndAlso Not final Then Return 0
                Case "3"c
                    ' "<33333": MobileCollect USB pass-through (MC_USB_33333)
                    If Buf.Count < 6 AndAlso Not final Then Return 0
                    If Buf.Count >= 6 AndAlso Encoding.ASCII.GetString(Buf.GetRange(1, 5).ToArray()) = "33333" Then Return 6
                Case "#"c
                    If At(2) < 0 AndAlso Not final Then Return 0
                    If At(2) = AscW("P"c) Then
                        ' "<#P" + two PAN ID bytes (Send_PAN_ID_Change + Send_*_PAN_ID_*_HEX)
                        If Buf.Count < 5 AndAlso Not final Then Return 0
                        Return Math.Min(5, Buf.Count)
                    End If
                    If At(2) = AscW("C"c) OrElse At(2) = AscW("B"c) Then
                        Dim k = 3
                        While IsDigit(k) : k += 1 : End While
                        If k >= Buf.Count AndAlso Not final Then Return 0
                        Return k
                    End If
                Case "@"c
                    If At(2) < 0 AndAlso Not final Then Return 0
                    If At(2) = AscW("F"c) Then
                        Dim k = 3
                        While IsDigit(k) AndAlso k < 5 : k += 1 : End While
                        If k < 5 AndAlso k >= Buf.Count AndAlso Not final Then Return 0
                        Return k
                    End If
                    If At(2) = AscW(":"c) Then
                        ' "<@:L" + address + length digits + "<" + body + ">" (EditGages*,
                        ' frmSearch.MenusAndButtons), or "<@:" + module ID + ">" with no inner "<": the
                        ' indicator message of the association paths (StartID, module ID, FinishID).
                        Dim inner = -1, close = -1
                        For k = 3 To Buf.Count - 1
                            If inner < 0 AndAlso Buf(k) = AscW(">"c) Then close = k : Exit For
                            If inner < 0 AndAlso Buf(k) = AscW("<"c) Then inner = k : Continue For
                            If inner >= 0 AndAlso Buf(k) = AscW(">"c) Then close = k : Exit For
                        Next
                        If close > 0 Then Return close + 1
                        If Not final Then Return 0
                    End If
            End Select
            ' Some other "<..." text: up to the next "<", block, line end, or quiet line.
            kind = TokKind.Unknown
            Dim textEnd = NextBoundary(1, True)
            If textEnd > 0 Then Return textEnd
            Return If(final, Buf.Count, 0)
        End If
        kind = TokKind.Unknown
        Dim bytesEnd = NextBoundary(1, False)
        If bytesEnd > 0 Then Return bytesEnd
        Return If(final, Buf.Count, 0)
    End Function
#End Region

#Region "Handling what was received"
    Public Shared Function Hex(b() As Byte) As String
        Return String.Join(" ", b.Select(Function(x) x.ToString("X2", Inv)))
    End Function

    ''' <summary>Text as received, with control bytes shown as &lt;XX&gt;.</summary>
    Public Shared Function Show(b() As Byte) As String
        If b Is Nothing Then Return ""
        Dim sb As New StringBuilder
        For Each x In b
            If x >= 32 AndAlso x < 127 Then sb.Append(ChrW(x)) Else sb.Append("<" & x.ToString("X2", Inv) & ">")
        Next
        Return sb.ToString()
    End Function

    Public Shared Function Esc(s As String) As String
        Return s.Replace(vbCr, "\r").Replace(vbLf, "\n").Replace(ChrW(6), "<ACK>")
    End Function

    Private Sub Handle(kind As TokKind, tok() As Byte)
        Select Case kind
            Case TokKind.Skip
                Return
            Case TokKind.Command
                Dim s = Encoding.GetEncoding(28591).GetString(tok)
                Log("RX", If(tok.All(Function(x) x >= 32 AndAlso x < 127) AndAlso Not s.StartsWith("<#P", StringComparison.Ordinal), s, Show(tok) & "  (hex " & Hex(tok) & ")"))
                BaseCommand(s)
            Case TokKind.McBlock
                Log("RXB", tok.Length & " bytes: " & Hex(tok))
                ApplyMcBlock(tok)
            Case TokKind.RadioBlock
                Log("RXB", tok.Length & " bytes: " & Hex(tok))
                ApplyRadioBlock(tok)
            Case TokKind.Unknown
                Log("RXB", tok.Length & " bytes: " & Hex(tok) & "  [" & Show(tok) & "]")
                UnknownBytes(tok)
        End Select
    End Sub

    Private Sub BaseCommand(s As String)
        If s = "<RS" Then
            Base.Setup = True : Log("SET", "base in setup mode (no reply)")
        ElseIf s = "<RN" Then
            Base.Setup = False : Log("SET", "base in normal mode (no reply)")
        ElseIf s = "<V" Then
            Base.Verbose = True : Log("SET", "base verbose (no reply)")
        ElseIf s = "<PT" OrElse s = "<33333" Then
            Base.PassThru = If(s = "<PT", "ON", "MC-USB") : Log("SET", "pass-through " & Base.PassThru & " (no reply)")
        ElseIf s.StartsWith("<PTX", StringComparison.Ordinal) Then
            Base.PassThru = "OFF" : Log("SET", "pass-through off (no reply)")
        ElseIf s.StartsWith("<#P", StringComparison.Ordinal) Then
            If s.Length < 5 Then Log("SET", "PAN change without two bytes: ignored") : Return
            Dim pan = (AscW(s(3)) And &HFF).ToString("X2", Inv) & (AscW(s(4)) And &HFF).ToString("X2", Inv)
            Log("SET", "active PAN ID " & Base.ActivePan & " -> " & pan & " (no reply)")
            Base.ActivePan = pan
        ElseIf s = "<W" Then
            Base.SavedCount += 1 : Log("SET", "settings written (" & Base.SavedCount & "), no reply")
        ElseIf s = "<*" Then
            Reply(SettingsReply(), "settings (" & If(Base.Kind = "gageway", 20, If(Base.Kind = "micro", 27, 26)) & " lines)")
        ElseIf s.StartsWith("<#C", StringComparison.Ordinal) OrElse s.StartsWith("<#B", StringComparison.Ordinal) Then
            Dim digits = s.Substring(3)
            If digits = "" Then Log("SET", "channel command without a number: ignored") : Return
            Dim ch = Integer.Parse(digits, Inv)
            If s(2) = "B"c Then
                ' " <#B" & RF_Selected (frmSearch.BaseUnitAndAssociation F2 scan after a channel change):
                ' the stored channel. Silent: the scan then sends "<RS" "<*" and needs exactly the
                ' settings lines.
                Log("SET", "stored channel " & Base.HomeChannel & " -> " & ch & ", active " & Base.ActiveChannel & " -> " & ch & " (no reply)")
                Base.HomeChannel = ch : Base.ActiveChannel = ch
            Else
                SetActiveChannel(ch)
            End If
        ElseIf s.StartsWith("<@F", StringComparison.Ordinal) Then
            ' btnChangeOutputFormat_Click: "<@F00", "<@F05", "<@F06". One line back: UpdateGrid's
            ' 1-line branch ("<ACK>").
            Dim f = "F" & s.Substring(3)
            Log("SET", "output format " & Base.Format & " -> " & f)
            Base.Format = f
            Reply(AckCr, "ack")
        ElseIf s.StartsWith("<@:", StringComparison.Ordinal) Then
            GaugeCommand(s)
        End If
    End Sub

    ''' <summary>Writes a reply after the reply delay and logs it.</summary>
    Public Sub Reply(text As String, what As String)
        If ReplyDelay > 0 Then Thread.Sleep(ReplyDelay)
        PortWrite(Encoding.ASCII.GetBytes(text))
        Log("TX", what & ": " & Esc(text))
    End Sub
#End Region

#Region "Operator"
    Public Sub Operate(line As String)
        line = line.Trim()
        If line = "" OrElse line.StartsWith("#", StringComparison.Ordinal) Then Return
        Log("OP", line)
        Dim w = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        Try
            Select Case w(0).ToLowerInvariant()
                Case "help"
                    Log("INFO", "press ID | report ID | reading ID | set channel N | set active N | set format F05 | " &
                        "set pan XXXX | set id XXXXXX | set netid XX-..-XX | set mode setup|normal | " &
                        "set ID FIELD VALUE (reading A[,B] battery channel pan baseid basenet label awake fault calibrated config timeout; door N FIELD [VALUE]) | " &
                        "gauges | show | send TEXT (\r \n \xHH) | quit")
                Case "press", "report", "reading"
                    Dim g = FindGauge(w(1))
                    If g Is Nothing Then Log("ERR", "no gauge " & w(1)) : Return
                    Press(g, w(0).ToLowerInvariant())
                Case "set"
                    SetCommand(w)
                Case "gauges", "show"
                    ShowState()
                Case "send"
                    Dim t = line.Substring(4).Trim().Replace("\r", vbCr).Replace("\n", vbLf)
                    t = System.Text.RegularExpressions.Regex.Replace(t, "\\x([0-9A-Fa-f]{2})", Function(m) ChrW(Convert.ToInt32(m.Groups(1).Value, 16)).ToString())
                    Reply(t, "operator send")
                Case "quit", "exit"
                    Running = False
                Case Else
                    Log("ERR", "unknown operator command (try help)")
            End Select
        Catch ex As Exception
            Log("ERR", "operator command failed: " & ex.Message)
        End Try
    End Sub

    Private Sub SetCommand(w() As String)
        Dim what = w(1).ToLowerInvariant()
        Dim v = If(w.Length > 2, String.Join(" ", w.Skip(2)), "")
        Select Case what
            Case "channel" : Base.HomeChannel = Integer.Parse(v, Inv) : Base.ActiveChannel = Base.HomeChannel
            Case "active" : Base.ActiveChannel = Integer.Parse(v, Inv)
            Case "format" : Base.Format = v.ToUpperInvariant()
            Case "pan" : Base.Pan = v.ToUpperInvariant()
            Case "id" : Base.Id = v
            Case "netid" : Base.NetId = v.ToUpperInvariant()
            Case "mode" : Base.Setup = v.ToLowerInvariant().StartsWith("s", StringComparison.Ordinal)
            Case Else
                Dim g = FindGauge(w(1))
                If g Is Nothing Then Log("ERR", "no base field or gauge " & w(1)) : Return
                SetGauge(g, w(2).ToLowerInvariant(), String.Join(" ", w.Skip(3)))
                Return
        End Select
        Log("SET", "base " & what & " = " & v)
    End Sub

    Public Sub ShowState()
        Log("STAT", "base kind=" & Base.Kind & " model=" & Base.Model & " serial=" & Base.Serial & " id=" & Base.Id & " net=" & Base.NetId &
            " pan=" & Base.Pan & " channel=" & Base.HomeChannel & " active=" & Base.ActiveChannel & " format=" & Base.Format &
            " mode=" & If(Base.Setup, "setup", "normal"))
        For Each g In Gauges
            Log("STAT", g.Describe())
        Next
    End Sub
#End Region
End Class
