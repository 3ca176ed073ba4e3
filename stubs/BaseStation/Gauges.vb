' Stand-in for the wireless base station and its wireless gauges (a device), written from the
' program's own code: this file holds the gauges' state, their button report, the replies to the
' "<@:L<id>NN<...>" gauge commands, and the association / removal byte blocks.
' Every reply layout cites the program code that reads it.
Imports System.Globalization

''' <summary>One door of a G-WHIZ model: a row of the STRUCT reply, set by DOOR (EditGages.GWHIZUpload/.GWHIZModelTable).</summary>
Public Class Door
    Public Name As String = "DF  ", Code As String = "0", Rank As String = "1"
    Public Usl As String = "0000", Lsl As String = "0144", Mass As String = "1", CofM As String = "50", Kill As String = "10", Tc As String = "33"
End Class

Public Class Gauge
    Public Id As String              ' module ID = address: report line 13, INFO line 4, "<@:L<id>.."
    Public Kind As String            ' SG, DualSG, 200, TP, 241, GWHIZ
    Public Model As String           ' INFO line 3 and report line 14 (six or more characters)
    Public Label As String           ' INFO line 5, set by <GL,xxxxxxx>
    Public Serial As String
    Public Description As String = "EVDARIA Mobile Module"   ' report line 9
    Public NetSN As String           ' report line 15, 16 hex digits
    Public BaseId As String, BaseNet As String, Pan As String, Channel As Integer  ' report lines 16..19
    Public Radio900 As Boolean
    Public Awake As Boolean = True, Fault As Boolean
    Public Battery As Double = 4.05
    Public ReadA As Double = 1.25, ReadB As Double = 0.75     ' what the gauge measures now (mm)
    Public Config As Integer = 5     ' bit 0 mm, 1 audio, 2 (+) sign, 3 B sign / invert B, 5 TP calculation
    Public PushNormal As Boolean = True
    Public SpanA As Integer = 1000, OffsetA As Integer, ZeroA As Integer, CalA As Integer, RawZeroA As Integer
    Public SpanB As Integer = 1000, OffsetB As Integer, ZeroB As Integer, CalB As Integer, RawZeroB As Integer
    Public Timeout As Integer = 5
    Public Calibrated As Boolean = True
    Public CalAxis As String = ""    ' "", "A" (after <CAL>), "X", "Y" (TP)
    Public CalLowA As Double = Double.NaN, CalLowB As Double = Double.NaN
    ' G-WHIZ
    Public ForceUnit As String = "m", VelUnit As String = "m", Param As String = "v", Desc As String = "1"
    Public DisplayFlags As String = "10100", SendFlags As String = "10010"
    Public ModelNames(9) As String
    Public Doors(49) As Door

    Public ReadOnly Property IsGwhiz As Boolean
        Get
            Return Kind = "GWHIZ"
        End Get
    End Property

    Public Function Describe() As String
        Dim s = "gauge " & Id & " " & Kind & " model=" & Model & " label=" & Label & " net=" & NetSN & " base=" & BaseId &
                " basenet=" & BaseNet & " pan=" & Pan & " ch=" & Channel & If(Radio900, " 900MHz", "") &
                " awake=" & Awake & " read=" & ReadA.ToString(CultureInfo.InvariantCulture) & "," & ReadB.ToString(CultureInfo.InvariantCulture) &
                " batt=" & Battery.ToString(CultureInfo.InvariantCulture)
        If IsGwhiz Then
            Return s & " units F=" & ForceUnit & " V=" & VelUnit & " param=" & Param & " desc=" & Desc & " timeout=" & Timeout &
                   " display=" & DisplayFlags & " send=" & SendFlags & " model0=" & ModelNames(0) & " door0=" & Doors(0).Name & "/" & Doors(0).Code & "/" & Doors(0).Usl
        End If
        Return s & " config=" & Config & " push=" & If(PushNormal, "N", "I") & " span=" & SpanA & "/" & SpanB & " offset=" & OffsetA & "/" & OffsetB &
               " zero=" & ZeroA & "/" & ZeroB & " cal=" & CalA & "/" & CalB & " timeout=" & Timeout & " calibrated=" & Calibrated
    End Function

    Public Sub SetDefaults()
        If IsGwhiz Then
            ForceUnit = "m" : VelUnit = "m" : Param = "v" : Desc = "1" : Timeout = 5
            DisplayFlags = "10100" : SendFlags = "10010"
            ' The defaults EditGages.GWHIZModelTable (UploadDefault_GWHIZParameters, Load_Default_Models) writes.
            Dim names = {"MD1 400 ", "MD2 400 ", "MD3 400 ", "MD4 400 ", "MD5 400 ", "MD6 400 ", "MD7 400 ", "MD8 200 ", "MD9 SLDR", "MD10 100"}
            Dim doorNames = {"DF  ", "DR  ", "PF  ", "PR  ", "LG  "}
            For p = 0 To 9
                ModelNames(p) = names(p)
                For d = 0 To 4
                    Dim x As New Door With {.Name = doorNames(d), .Code = "0", .Rank = CStr(d + 1)}
                    If d = 0 Then x.Code = If(p = 7, "I", If(p = 8, "c", If(p = 9, "a", "A")))
                    If d = 0 AndAlso p = 8 Then x.Name = "SLDR"
                    If d = 4 Then x.Lsl = "0150"
                    Doors(p * 5 + d) = x
                Next
            Next
        Else
            SpanA = 1000 : SpanB = 1000 : OffsetA = 0 : OffsetB = 0 : Config = 5 : PushNormal = True : Timeout = 5
            Calibrated = False : CalAxis = ""
        End If
    End Sub
End Class

Partial Public Class Device
    Private Sub MakeGauges()
        ' Associated gauges carry this base's ID, network ID, PAN ID and stored channel.
        Dim add = Function(id As String, kind As String, model As String, label As String, net As String) As Gauge
                      Dim g As New Gauge With {.Id = id, .Kind = kind, .Model = model, .Label = label, .NetSN = net,
                          .Serial = "SN" & id.Substring(2), .BaseId = Base.Id, .BaseNet = Base.NetId, .Pan = Base.Pan, .Channel = Base.HomeChannel}
                      g.SetDefaults() : g.Calibrated = True
                      Gauges.Add(g)
                      Return g
                  End Function
        add("L01234", "SG", "SG-700", "SG00001", "00-13-A2-00-40-A1-B2-C1")
        add("L01235", "DualSG", "DualSG-700", "DSG0001", "00-13-A2-00-40-A1-B2-C2")
        add("L01236", "200", "200-PRB", "PRB0001", "00-13-A2-00-40-A1-B2-C3")
        add("L01237", "TP", "TP-080", "TPP0001", "00-13-A2-00-40-A1-B2-C4")
        add("L01238", "241", "241-FG", "FGG0001", "00-13-A2-00-40-A1-B2-C5")
        Dim gw = add("GW0001", "GWHIZ", "G-WHIZ 3000", "GWHIZ01", "00-13-A2-00-40-A1-B2-C6")
        gw.Description = "EVDARIA Corp G-WHIZ" : gw.ReadA = 1.42 : gw.Serial = "GZ10077"
        ' Not associated with this base: another base ID, PAN ID and channel.
        Dim un = add("L04321", "SG", "SG-700", "SG00002", "00-13-A2-00-40-A1-B2-C7")
        un.BaseId = "BASE" : un.BaseNet = "00-00-00-00-00-00-00-00" : un.Pan = "2C3D" : un.Channel = 12
        ' A 900 MHz gauge: PAN ID 3249 (frmSearch.BaseUnitAndAssociation/.RemoveAssociation/.UpdateGrid), custom base "BASE".
        Dim m9 = add("L09000", "SG", "SG-900", "SG00900", "00-13-A2-00-40-A1-B2-C8")
        m9.BaseId = "BASE" : m9.BaseNet = "00-00-00-00-00-00-00-00" : m9.Pan = "3249" : m9.Radio900 = True
    End Sub

    Public Function FindGauge(id As String) As Gauge
        Return Gauges.FirstOrDefault(Function(g) String.Equals(g.Id, id, StringComparison.OrdinalIgnoreCase))
    End Function

    ''' <summary>The base hears a gauge when both use one channel and PAN ID, or when it listens on
    ''' the detection channel 14; 900 MHz gauges are on their own radio.</summary>
    Private Function Heard(g As Gauge) As Boolean
        Return g.Awake AndAlso (g.Radio900 OrElse Base.ActiveChannel = DetectionChannel OrElse
                                (g.Channel = Base.ActiveChannel AndAlso g.Pan = Base.ActivePan))
    End Function

    Private Function WhyNotHeard(g As Gauge) As String
        If Not g.Awake Then Return "gauge " & g.Id & " is not awake"
        Return "gauge " & g.Id & " is on channel " & g.Channel & " PAN " & g.Pan & ", base radio on channel " & Base.ActiveChannel &
               " PAN " & Base.ActivePan & " (on the detection channel " & DetectionChannel & " it hears every gauge)"
    End Function

#Region "Button report and readings"
    ''' <summary>The gauge's button report (setup mode), 20 lines ending in CR. UpdateGrid
    ''' needs 20 lines (its 20-line branch, "Length &lt; 20" rejected) and reads 9 description ("G-WHIZ" picks that path), 13 label (StartsWith "L0" or six characters), 14
    ''' indicator model, 6 serial; for an "L0" label it cuts GageID from the first "L0" to the next
    ''' space, so line 13 ends in a space and no earlier text holds "L0". UpdateWirelessUnit
    ''' (frmSearch.BaseUnitAndAssociation) reads 3, 4, 5, 6, 9, 10, 11, 13, 15 network SN, 16 base ID,
    ''' 17 base network,
    ''' 18 PAN ID (3249 = 900 MHz), 19 RF channel; MC_USB_WirelessArray_Parse reads 13, 14, 15, 18.</summary>
    Public Function Report(g As Gauge) As String
        Dim L As New List(Of String) From {
            "EVDARIA Wireless Mobile Module",                  '0
            "------------------------------",                  '1
            "Setup Mode Report",                               '2
            Fld("Model Number", If(g.Radio900, "MM-900", "MM-2400")),  '3
            Fld("Firmware Revision", "2.07"),                  '4
            Fld("Firmware Date", "2017-11-02"),                '5
            Fld("Serial Number", g.Serial),                    '6
            Fld("Hardware Revision", "B"),                     '7
            Fld("Battery", g.Battery.ToString("0.00", Inv)),   '8
            Fld("Module Label", g.Description),                '9
            Fld("Mode", "Setup"),                              '10
            Fld("Gauge Type", g.Kind),                         '11
            Fld("Signal Strength", "-45"),                     '12
            Fld("Module ID", g.Id & " "),                      '13
            Fld("Indicator Model", g.Model),                   '14
            Fld("Network SN", g.NetSN),                        '15
            Fld("Base ID", g.BaseId),                          '16
            Fld("Base Network SN", g.BaseNet),                 '17
            Fld("PAN ID", g.Pan),                              '18
            Fld("RF Channel", g.Channel.ToString(Inv))}        '19
        Return String.Join(vbCr, L) & vbCr
    End Function

    ''' <summary>A value as the gauge shows it: "9999.99" until calibrated (EditGages.Readings tests it),
    ''' otherwise reading - zero + offset, in mm (config bit 0) or inches.</summary>
    Private Function Shown(g As Gauge, raw As Double, zero As Integer, offset As Integer) As String
        If Not g.Calibrated Then Return "9999.99"
        Dim v = raw - zero / 100.0 + offset / 100.0
        If (g.Config And 1) = 0 Then v /= 25.4
        Return v.ToString("0.000", Inv)
    End Function

    ''' <summary>Reply to READ (trmReadings_Tick, EditGages.Readings): text with a comma, under 30
    ''' characters; CR, "M", "E" and spaces are stripped there. 200 and SG: value,battery (SG takes
    ''' the battery from field 1); DualSG and 241: A,B; TP: A,B, or one calculated value when config
    ''' bit 5 (TP calculation) is set. "BAD READING" makes the program ask again.</summary>
    Private Function ReadReply(g As Gauge) As String
        If g.Fault Then Return "BAD READING"
        Dim a = Shown(g, g.ReadA, g.ZeroA, g.OffsetA), bv = Shown(g, g.ReadB, g.ZeroB, g.OffsetB)
        Select Case g.Kind
            Case "200", "SG" : Return a & "," & g.Battery.ToString("0.00", Inv) & vbCr
            Case "TP"
                If (g.Config And 32) <> 0 Then
                    Return If(g.Calibrated, (g.ReadA - g.ReadB).ToString("0.000", Inv), "9999.99") & vbCr
                End If
                Return a & "," & bv & vbCr
            Case Else : Return a & "," & bv & vbCr
        End Select
    End Function

    ''' <summary>A reading in the base's global output format (btnChangeOutputFormat_Click texts):
    ''' F00 reading; F05 reading, gauge ID, units, signal strength; F06 reading, gauge ID.</summary>
    Private Function OutputLine(g As Gauge) As String
        Dim a = Shown(g, g.ReadA, g.ZeroA, g.OffsetA)
        Select Case Base.Format
            Case "F00" : Return a & vbCr
            Case "F06" : Return a & "," & g.Id & vbCr
            Case Else : Return a & "," & g.Id & "," & If((g.Config And 1) <> 0, "MM", "IN") & ",-45" & vbCr
        End Select
    End Function

    Private Sub Press(g As Gauge, how As String)
        If how = "press" Then
            If Not Heard(g) Then Log("RF", "button press not heard: " & WhyNotHeard(g)) : Return
            how = If(Base.Setup, "report", "reading")
        End If
        If how = "report" Then Reply(Report(g), "report of " & g.Id & " (20 lines)") Else Reply(OutputLine(g), "reading of " & g.Id & " in " & Base.Format)
    End Sub
#End Region

#Region "INFO, STRUCT, curves"
    Private Shared Function N4(v As Integer) As String
        Return v.ToString("0000", Inv)
    End Function

    ''' <summary>INFO of a standard gauge: 20 lines ending in CR, raw values. UpdateGrid's 20-line
    ''' branch (no shift; after two lines of something else it is the 22-line branch, shifted by 2)
    ''' and EditGages LoadGaugeInformation / trmReadings / btnUpdate (EditGages.LoadGaugeInformation,
    ''' .SGProbeUpdate, .TPFlushGapUpdateAndCalibration, .Readings; the double-click read split on CR) read: 0 firmware version, 1 date, 3 model ("SG", "DualSG",
    ''' "200", "TP", "241"), 4 ID (contains "L": grid column 2 = GageID), 5 label, 6 one character
    ''' whose bits are the options, 7 "FALSE" = push button reversed, 8 span A, 9 offset A, 10 zero,
    ''' 11 cal, 12 raw zero, 13 timeout (SG, 200) or span B, 14 offset B, 15..17 zero/cal/raw B,
    ''' 18 timeout (DualSG, TP, 241). Spans and offsets are hundredths.</summary>
    Public Function Info(g As Gauge) As String
        Dim L As New List(Of String) From {
            "V2.14", "2019-03-11", g.Serial, g.Model, g.Id, g.Label,
            ChrW(&H40 Or (g.Config And &H3F)).ToString(),
            If(g.PushNormal, "TRUE", "FALSE"),
            N4(g.SpanA), N4(g.OffsetA), N4(g.ZeroA), N4(g.CalA), N4(g.RawZeroA),
            If(g.Kind = "SG" OrElse g.Kind = "200", g.Timeout.ToString(Inv), N4(g.SpanB)),
            N4(g.OffsetB), N4(g.ZeroB), N4(g.CalB), N4(g.RawZeroB),
            g.Timeout.ToString(Inv), g.Battery.ToString("0.00", Inv)}
        Return String.Join(vbCr, L) & vbCr
    End Function

    ''' <summary>INFO of a G-WHIZ: exactly 26 non-empty lines split on CR (GridSpread_CellDoubleClick,
    ''' frmSearch.MenusAndButtons). LoadGWHIZGaugeInformation (EditGages.vb) reads 0 and 1 firmware, 3 model
    ''' (contains "G-WHIZ"), 4 ID (address of every later command), 5 label, 6 force unit m/e, 7
    ''' velocity unit m/e, 8 parameter w/v/f, 9 description 0/1, 21 timeout, 24 display flags, 25
    ''' send flags (five characters: time, power, velocity, force, work).</summary>
    Public Function InfoGwhiz(g As Gauge) As String
        Dim L As New List(Of String) From {
            "GWZ 4.12", "2020-02-20", g.Serial, g.Model, g.Id, g.Label,
            g.ForceUnit, g.VelUnit, g.Param, g.Desc,
            "0", "10", "5", g.Battery.ToString("0.00", Inv),
            g.ReadA.ToString("0.000", Inv), (g.ReadA * 7.5).ToString("0.00", Inv), (g.ReadA * g.ReadA * 1.6).ToString("0.00", Inv),
            g.ModelNames(0).Trim(), g.Channel.ToString(Inv), g.Pan, g.BaseId,
            g.Timeout.ToString(Inv), "0", "0", g.DisplayFlags, g.SendFlags}
        Return String.Join(vbCr, L) & vbCr
    End Function

    ''' <summary>STRUCT,n: 46 lines split on CR (DetermineGWHIZStructure, EditGages.GWHIZStructure): 0 the model
    ''' name (grid column 1, sent back by MOD_NAME), then five doors of nine: door name ("/" shows
    ''' as "LG"), filter code (0 x q u A C Q S I K Y [ a c i k), one unread entry, USL and LSL in
    ''' hundredths, mass, centre of mass, kill points, time constant in hundredths.</summary>
    Private Function Struct(g As Gauge, n As Integer) As String
        Dim L As New List(Of String) From {g.ModelNames(n)}
        For d = 0 To 4
            Dim x = g.Doors(n * 5 + d)
            L.AddRange({x.Name, x.Code, x.Rank, x.Usl, x.Lsl, x.Mass, x.CofM, x.Kill, x.Tc})
        Next
        Return String.Join(vbCr, L) & vbCr
    End Function

    ''' <summary>DL_CURVES: at least 257 non-empty lines split on CR LF (Programing_Choices
    ''' btnDownloadCharts_Click reads line 256). Line 0 header, 1..256 one value each (the gauge's
    ''' velocity over one stroke; dlgChartData plots the lines that are numbers), 257 "END".</summary>
    Private Function Curves(g As Gauge, what As String) As String
        Dim L As New List(Of String) From {"DL_CURVES," & what & "," & g.Id & ",256"}
        For p = 1 To 256
            Dim v = g.ReadA * Math.Sin(Math.PI * (p - 1) / 255.0)
            L.Add(v.ToString("0.0000", Inv))
        Next
        L.Add("END")
        Return String.Join(vbCrLf, L) & vbCrLf
    End Function
#End Region

#Region "Gauge commands"
    Private Shared ReadOnly AckCr As String = ChrW(6) & vbCr

    ''' <summary>"&lt;@:L" + address + length digits + "&lt;" + body + "&gt;". The address is GageID
    ''' ("L01234", frmSearch.UpdateGrid), WirelessArrayGWHIZ(4) or EVDARIA_Wireless_Label; it is matched
    ''' against the gauges' IDs with or without the leading "L" of "&lt;@:L".</summary>
    Private Sub GaugeCommand(s As String)
        Dim inner = s.IndexOf("<"c, 1)
        If inner < 0 Then IndicatorMessage(s.Substring(3, s.Length - 4)) : Return
        If Not s.StartsWith("<@:L", StringComparison.Ordinal) Then Log("ERR", "not a gauge command") : Return
        Dim head = s.Substring(4, inner - 4)
        Dim body = s.Substring(inner + 1, s.Length - inner - 2)
        Dim g As Gauge = Nothing, rest = ""
        For Each cand In Gauges.OrderByDescending(Function(x) x.Id.Length)
            If head.StartsWith(cand.Id, StringComparison.Ordinal) Then g = cand : rest = head.Substring(cand.Id.Length) : Exit For
            If ("L" & head).StartsWith(cand.Id, StringComparison.Ordinal) Then g = cand : rest = head.Substring(cand.Id.Length - 1) : Exit For
        Next
        If g Is Nothing Then Log("RF", "no gauge answers to address '" & head & "'") : Return
        Dim declared As Integer
        If Integer.TryParse(rest, declared) AndAlso declared <> body.Length + 2 Then
            Log("NOTE", "length digits " & rest & " but the command <" & body & "> is " & (body.Length + 2) & " characters")
        End If
        If Not Heard(g) Then Log("RF", "not heard: " & WhyNotHeard(g)) : Return
        Dim p = body.Split(","c)
        Dim cmd = p(0).ToUpperInvariant()
        Dim arg = If(p.Length > 1, p(1), "")
        If g.IsGwhiz Then GwhizCommand(g, cmd, p, body) Else StandardCommand(g, cmd, arg, p)
    End Sub

    ''' <summary>"&lt;@:" + module ID + "&gt;" + CR LF / CR NUL (Module1's
    ''' MC_EVDARIA_Wireless_Indicator_StartID and FinishID1/FinishID2): "simulate Gauge Button press"
    ''' in the association and removal paths (frmSearch.BaseUnitAndAssociation,
    ''' frmSearch.RemoveAssociation). In normal mode the base outputs the gauge's reading line in the output format;
    ''' in setup mode (where both paths send it) nothing, since the legacy path discards its input
    ''' right after and the USB path reads INFO next (Update_Grid_After_Association).</summary>
    Private Sub IndicatorMessage(id As String)
        Dim g = FindGauge(id)
        If g Is Nothing AndAlso id.Length > 1 Then g = FindGauge(id.Substring(1))
        If g Is Nothing Then Log("RF", "indicator message for '" & id & "': no such gauge") : Return
        If Not Heard(g) Then Log("RF", "simulated button press not heard: " & WhyNotHeard(g)) : Return
        If Base.Setup Then Log("RF", "simulated button press of " & g.Id & " heard; the base is in setup mode, so it outputs no reading") : Return
        Reply(OutputLine(g), "simulated button press: reading of " & g.Id & " in " & Base.Format)
    End Sub

    Private Sub Changed(g As Gauge, what As String)
        Log("SET", g.Id & " " & what)
    End Sub

    Private Sub StandardCommand(g As Gauge, cmd As String, arg As String, p() As String)
        Select Case cmd
            Case "INFO"
                Reply(Info(g), "INFO of " & g.Id & " (20 lines)")
            Case "READ"
                Reply(ReadReply(g), "READ " & g.Id)
            Case "BATT"
                ' BATT: the voltage alone; the DualSG keeps it whole for CSng (EditGages.LoadGaugeInformation/.Readings).
                Reply(g.Battery.ToString("0.00", Inv), "BATT " & g.Id)
            Case "EXIT"
                g.CalAxis = "" : Changed(g, "leaves setup mode (no reply)")
            Case "BREAK"
                ' btnBreakCommand_Click sets INFOCommandSent after BREAK: the gauge resets and sends
                ' its INFO, which UpdateGrid reads as such.
                g.CalAxis = "" : Changed(g, "reset")
                Reply(Info(g), "INFO of " & g.Id & " after BREAK (20 lines)")
            Case "DEFAULT"
                g.SetDefaults() : Changed(g, "factory defaults, not calibrated (no reply)")
            Case "GL"
                g.Label = arg : Changed(g, "label = " & arg)
            Case "OFFSET", "SPAN"
                Dim v = Integer.Parse(If(p.Length > 2, p(2), "0"), Inv)
                Dim axisB = (arg = "G" OrElse arg = "Y")
                If cmd = "OFFSET" Then
                    If axisB Then g.OffsetB = v Else g.OffsetA = v
                Else
                    If axisB Then g.SpanB = v Else g.SpanA = v
                End If
                Changed(g, cmd.ToLowerInvariant() & " " & If(axisB, "B", "A") & " = " & v)
            Case "GAGE"
                ' One switch per command, toggled (EditGages.SGProbeUpdate/.TPFlushGapUpdateAndCalibration send it when the user flips it):
                ' 1 units, 2 buzzer, 4 sign (A), 8 sign B / invert B, P TP calculation.
                Dim bit = If(arg = "P", 32, Integer.Parse(arg, Inv))
                g.Config = g.Config Xor bit
                Changed(g, "option " & arg & " toggled, config = " & g.Config)
            Case "PB"
                g.PushNormal = (arg <> "I") : Changed(g, "push button " & If(g.PushNormal, "normal", "reversed"))
            Case "TIMEOUT"
                g.Timeout = Integer.Parse(arg, Inv) : Changed(g, "timeout = " & g.Timeout)
            Case "CAL"
                g.CalAxis = If(arg = "", "A", arg) : g.CalLowA = Double.NaN : g.CalLowB = Double.NaN
                Changed(g, "calibration mode " & g.CalAxis & " (no reply)")
            Case "LOW"
                g.CalLowA = g.ReadA : g.CalLowB = g.ReadB
                Changed(g, "low master " & g.ReadA.ToString(Inv) & "/" & g.ReadB.ToString(Inv) & " (no reply)")
            Case "HIGH"
                HighCommand(g)
            Case "ZERO"
                ' btnSample_Click / btn200Sample / btnTPSample: an empty reply is a good zero, and
                ' "master out of range" a bad one.
                If Math.Abs(g.ReadA) > 25 OrElse (g.Kind <> "SG" AndAlso g.Kind <> "200" AndAlso Math.Abs(g.ReadB) > 25) Then
                    Reply("master out of range", "ZERO refused")
                    Return
                End If
                g.ZeroA = CInt(Math.Round(g.ReadA * 100)) : g.RawZeroA = CInt(Math.Round(g.ReadA * 1000))
                g.ZeroB = CInt(Math.Round(g.ReadB * 100)) : g.RawZeroB = CInt(Math.Round(g.ReadB * 1000))
                g.Calibrated = True : g.CalAxis = ""
                Changed(g, "zeroed at " & g.ReadA.ToString(Inv) & "/" & g.ReadB.ToString(Inv) & ", calibrated (no reply)")
            Case Else
                Log("NOTE", "gauge " & g.Id & " does not know <" & String.Join(",", p) & ">; no reply")
        End Select
    End Sub

    ''' <summary>HIGH: "BAD CAL - recal required" (SG, DualSG, 200, 241) or "BAD X/Y CAL - recal
    ''' required" (TP) when the high master is not above the low one; the TP answers "X calibration
    ''' complete" / "Y calibration complete" when good, the others nothing (EditGages.TPFlushGapUpdateAndCalibration/.SamplesAndSwitches).</summary>
    Private Sub HighCommand(g As Gauge)
        Dim tp = (g.Kind = "TP")
        Dim useB = tp AndAlso g.CalAxis = "Y"
        Dim low = If(useB, g.CalLowB, g.CalLowA), high = If(useB, g.ReadB, g.ReadA)
        Dim ax = If(tp, If(g.CalAxis = "Y", "Y", "X") & " ", "")
        If g.CalAxis = "" OrElse Double.IsNaN(low) OrElse high - low < 0.01 Then
            Reply("BAD " & ax & "CAL - recal required", "HIGH refused")
            Return
        End If
        Dim c = CInt(Math.Round((high - low) * 100))
        If useB Then g.CalB = c Else g.CalA = c
        If Not tp AndAlso g.Kind <> "SG" AndAlso g.Kind <> "200" Then g.CalB = CInt(Math.Round((g.ReadB - g.CalLowB) * 100))
        Changed(g, "high master, cal = " & c)
        If tp Then Reply(ax & "calibration complete", "HIGH ok")
    End Sub

    Private Sub GwhizCommand(g As Gauge, cmd As String, p() As String, body As String)
        Dim arg = If(p.Length > 1, p(1), "")
        Select Case cmd
            Case "INFO"
                Reply(InfoGwhiz(g), "INFO of " & g.Id & " (26 lines)")
            Case "STRUCT"
                Reply(Struct(g, Integer.Parse(arg, Inv)), "STRUCT," & arg & " of " & g.Id & " (46 lines)")
            Case "TIMEOUT", "F_UNITS", "V_UNITS", "PARAMETER", "DESC", "SEND", "DISPLAY", "MOD_NAME"
                ' btnUpdateGWHIZParameters_2_Click (EditGages.GWHIZParameters) waits for exactly ACK + CR after each.
                Select Case cmd
                    Case "TIMEOUT" : g.Timeout = Integer.Parse(arg, Inv)
                    Case "F_UNITS" : g.ForceUnit = arg
                    Case "V_UNITS" : g.VelUnit = arg
                    Case "PARAMETER" : g.Param = arg
                    Case "DESC" : g.Desc = arg
                    Case "SEND" : g.SendFlags = String.Concat(p.Skip(1))
                    Case "DISPLAY" : g.DisplayFlags = String.Concat(p.Skip(1))
                    Case "MOD_NAME" : g.ModelNames(Integer.Parse(arg, Inv)) = body.Substring(body.IndexOf(","c, 9) + 1)
                End Select
                Changed(g, body)
                Reply(AckCr, "ack")
            Case "DOOR"
                ' DOOR,model,name,filter,door(1-5),USL,LSL,mass,centre of mass,kill points,time
                ' constant. UploadMessage (EditGages.GWHIZUpload) wants the name somewhere in the reply,
                ' UploadDefault_GWHIZParameters (EditGages.GWHIZModelTable) wants the reply to be the name exactly.
                If p.Length < 11 Then Log("NOTE", "DOOR with " & p.Length & " fields; no reply") : Return
                Dim idx = Integer.Parse(p(1), Inv) * 5 + Integer.Parse(p(4), Inv) - 1
                g.Doors(idx) = New Door With {.Name = p(2), .Code = p(3), .Rank = p(4), .Usl = p(5), .Lsl = p(6),
                                              .Mass = p(7), .CofM = p(8), .Kill = p(9), .Tc = p(10)}
                Changed(g, "door " & idx & " = " & body)
                Reply(p(2), "DOOR echo")
            Case "DEFAULT"
                g.SetDefaults() : Changed(g, "defaults (no reply)")
            Case "DL_CURVES"
                Reply(Curves(g, arg), "DL_CURVES of " & g.Id & " (258 lines, CR LF)")
            Case "BREAK", "EXIT"
                Changed(g, cmd.ToLowerInvariant() & " (no reply)")
            Case "BATT"
                Reply(g.Battery.ToString("0.00", Inv), "BATT " & g.Id)
            Case Else
                Log("NOTE", "G-WHIZ " & g.Id & " does not know <" & body & ">; no reply")
        End Select
    End Sub
#End Region

#Region "Byte blocks"
    Private Shared Function HexId(b() As Byte, start As Integer, count As Integer, reverse As Boolean) As String
        Dim parts = Enumerable.Range(start, count).Select(Function(k) b(k).ToString("X2", Inv)).ToList()
        If reverse Then parts.Reverse()
        Return String.Join("-", parts)
    End Function

    Private Shared Function Ascii(b() As Byte, start As Integer, count As Integer) As String
        Return Encoding.ASCII.GetString(b, start, count).TrimEnd(ChrW(0))
    End Function

    ''' <summary>Gives a gauge the base it is told to belong to, if the gauge hears the block.</summary>
    Private Sub Assign(g As Gauge, what As String, baseId As String, baseNet As String, pan As String, ch As Integer)
        If g Is Nothing Then Log("RF", what & ": no gauge with that ID") : Return
        If Not Heard(g) Then Log("RF", what & " not heard: " & WhyNotHeard(g)) : Return
        g.BaseId = baseId : g.BaseNet = baseNet : g.Pan = pan
        If ch >= 0 Then g.Channel = ch
        Changed(g, what & ": base " & baseId & ", base network " & baseNet & ", PAN " & pan & If(ch >= 0, ", channel " & ch, ""))
    End Sub

    ''' <summary>The 86-byte MobileCollect USB block (Build_Configuration_Message_Structure_MC_USB,
    ''' MC_USB_WirelessArray_Parse): 0 "a", 1 header, 2 description, 3-4 gauge PAN (low byte first),
    ''' 5-12 gauge network ID (reversed), 13-16 zeros, 17 "m", 18-23 gauge ID, 24 label bytes, 25-32
    ''' label, 33-38 base ID, 39-46 base network ID, 47-48 base PAN, 49 channel, 50-77 zeros, 78-85
    ''' futures. A removal sends base "BASE"/"0000", zero network ID and the default PAN.</summary>
    Private Sub ApplyMcBlock(b() As Byte)
        Dim id = Ascii(b, 18, 6)
        Dim g = FindGauge(id)
        Log("BLK", "MC-USB block: header " & b(1).ToString("X2", Inv) & " desc " & b(2).ToString("X2", Inv) & ", gauge PAN " & HexId(b, 3, 2, True).Replace("-", "") &
            ", gauge network " & HexId(b, 5, 8, True) & ", gauge " & id & ", label '" & Ascii(b, 25, 8) & "', base " & Ascii(b, 33, 6) &
            ", base network " & HexId(b, 39, 8, False) & ", base PAN " & HexId(b, 47, 2, False).Replace("-", "") & ", channel " & b(49))
        If g IsNot Nothing AndAlso g.NetSN <> HexId(b, 5, 8, True) Then Log("NOTE", "gauge network ID in the block differs from " & g.Id & "'s " & g.NetSN)
        Assign(g, "MC-USB association block", Ascii(b, 33, 6), HexId(b, 39, 8, False), HexId(b, 47, 2, False).Replace("-", ""), b(49))
    End Sub

    ''' <summary>The radio blocks: legacy (Build_Configuration_Data_structure + convert_To_Byte): 7E 00
    ''' 4B 00 6D, 5-12 gauge address, 13 options, 14 6D, 15-20 gauge ID, 21 label bytes, 22-29
    ''' label, 30-35 base ID, 36-43 base network, 44-45 PAN, 46 channel, ..., checksum last. 900 MHz
    ''' (Build_900Mhz_Radio_struture + convert_To_Byte_900mhz): 7E 00 4E 10 6D, 5-12 gauge address,
    ''' FF FE, radius, options, then 6D and the same body from the gauge ID on (18-23 ID, 33-38 base
    ''' ID, 39-46 base network, 47-48 PAN, 49 channel 204).</summary>
    Private Sub ApplyRadioBlock(raw() As Byte)
        ' convert_To_Byte writes each 0x11 or 0x13 entry as MM_UC_Escape_Byte, then the value Xor
        ' MM_UC_Extra_Byte (Module1: 7D, 20): 7D 31 is 0x11, 7D 33 is 0x13.
        Dim u As New List(Of Byte)
        Dim escapes = 0
        For k = 0 To raw.Length - 1
            If raw(k) = &H7D AndAlso k + 1 < raw.Length Then u.Add(CByte(raw(k + 1) Xor &H20)) : k += 1 : escapes += 1 Else u.Add(raw(k))
        Next
        If escapes > 0 Then Log("NOTE", escapes & " escaped byte(s) (7D xx = xx Xor 20) taken as one byte each")
        Dim b = u.ToArray()
        If b(2) = &H4B Then
            If b.Length < 47 Then Log("BLK", "legacy block too short (" & b.Length & " bytes)") : Return
            Dim sum = 0
            For k = 3 To b.Length - 2 : sum += b(k) : Next
            Dim ok = If(((&HFF - sum) And &HFF) = b(b.Length - 1), "ok", "differs")
            Log("BLK", "legacy radio block (" & raw.Length & " bytes as sent, " & b.Length & " entries; the builder makes 79): gauge address " & HexId(b, 5, 8, False) & ", gauge " & Ascii(b, 15, 6) &
                ", label '" & Ascii(b, 22, 8) & "', base " & Ascii(b, 30, 6) & ", base network " & HexId(b, 36, 8, False) &
                ", PAN " & HexId(b, 44, 2, False).Replace("-", "") & ", channel " & b(46) & ", checksum " & ok)
            Assign(FindGauge(Ascii(b, 15, 6)), "legacy association block", Ascii(b, 30, 6), HexId(b, 36, 8, False), HexId(b, 44, 2, False).Replace("-", ""), b(46))
        Else
            If b.Length < 50 Then Log("BLK", "900 MHz block too short (" & b.Length & " bytes)") : Return
            Log("BLK", "900 MHz radio block (" & raw.Length & " bytes as sent, " & b.Length & " entries): gauge address " & HexId(b, 5, 8, False) & ", gauge " & Ascii(b, 18, 6) &
                ", base " & Ascii(b, 33, 6) & ", base network " & HexId(b, 39, 8, False) & ", PAN " & HexId(b, 47, 2, False).Replace("-", "") & ", channel " & b(49))
            Assign(FindGauge(Ascii(b, 18, 6)), "900 MHz association block", Ascii(b, 33, 6), HexId(b, 39, 8, False), HexId(b, 47, 2, False).Replace("-", ""), -1)
        End If
    End Sub

    ''' <summary>Bytes the base does not know, logged in hex. If they carry a gauge's ID they are taken
    ''' as an indicator message (see IndicatorMessage).</summary>
    Private Sub UnknownBytes(d() As Byte)
        Dim s = Encoding.ASCII.GetString(d)
        If d.Length >= 2 Then
            Dim last = d(d.Length - 2).ToString("X2", Inv) & d(d.Length - 1).ToString("X2", Inv)
            If last = Base.Pan OrElse Gauges.Any(Function(x) x.Pan = last) Then Log("NOTE", "ends with the bytes of PAN ID " & last)
        End If
        For Each g In Gauges
            If s.Contains(g.Id) Then IndicatorMessage(g.Id)
        Next
    End Sub
#End Region

#Region "Operator changes to gauges"
    Private Sub SetGauge(g As Gauge, field As String, v As String)
        Select Case field
            Case "reading"
                Dim parts = v.Split(","c)
                g.ReadA = Double.Parse(parts(0), Inv)
                If parts.Length > 1 Then g.ReadB = Double.Parse(parts(1), Inv)
            Case "battery" : g.Battery = Double.Parse(v, Inv)
            Case "channel" : g.Channel = Integer.Parse(v, Inv)
            Case "pan" : g.Pan = v.ToUpperInvariant()
            Case "baseid" : g.BaseId = v
            Case "basenet" : g.BaseNet = v.ToUpperInvariant()
            Case "label" : g.Label = v
            Case "awake" : g.Awake = (v = "1" OrElse v.ToLowerInvariant() = "true")
            Case "fault" : g.Fault = (v = "1" OrElse v.ToLowerInvariant() = "true")
            Case "calibrated" : g.Calibrated = (v = "1" OrElse v.ToLowerInvariant() = "true")
            Case "config" : g.Config = Integer.Parse(v, Inv)
            Case "timeout" : g.Timeout = Integer.Parse(v, Inv)
            Case "door"   ' door N FIELD [VALUE]: one field of a G-WHIZ door as STRUCT sends it (no VALUE: empty)
                Dim d = v.Split(New Char() {" "c}, 3)
                GetType(Door).GetField(d(1), Reflection.BindingFlags.IgnoreCase Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).SetValue(g.Doors(Integer.Parse(d(0), Inv)), If(d.Length > 2, d(2), ""))
            Case Else : Log("ERR", "unknown gauge field " & field) : Return
        End Select
        Changed(g, field & " = " & v & " (operator)")
    End Sub
#End Region
End Class
