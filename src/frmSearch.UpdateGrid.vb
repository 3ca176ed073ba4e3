' Reads what the discovery serial port has received, splits it into lines and uses the line count
' to tell acknowledgements, channel confirmations, INFO parameter replies and other long replies
' apart. Parameter replies fill one row of the Spread grid. Other long replies store the gauge ID
' and description, then call UpdateWirelessUnit and ReadOutWirelessInformation. Form fields carry
' the state from one call to the next: INFOCommandSent picks the parameter path, intcurrentrow
' holds the target row, and ReAlignWirelessRF, set by ReAlignWirelessChannels, holds back
' association messages. PAN ID and RF channel checks then report association, offer channel
' matching or add a newly found gauge.
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing
Imports System.IO.Ports
Imports System.Math
Imports System.Threading
Imports System.Convert
Imports System.Drawing
Imports Microsoft.VisualBasic
Imports FarPoint.CalcEngine
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.FpSpread

Partial Public Class frmSearch
    Inherits System.Windows.Forms.Form

#Region "Wireless Interface Functions"
    ''' <summary>
    ''' Each call handles one snapshot of the port and can return at many points. intcurrentrow,
    ''' value, Rec_Correct_Lenght_Data, GageID_Discovery and Button_Push_Associte_W_Gage are fields,
    ''' not locals, so whatever one call leaves in them steers the next call.
    ''' </summary>
    Sub UpdateGrid()
        'Update The Grid with User selected Wireless Gauges
        strDataCOM1 = String.Empty
        Dim CurrentRow As Integer
        ' GridColumn starts at 0 on every call and each written cell advances it by one, so one
        ' call fills a single row from column 0 rightward.
        Dim GridColumn As Integer = 0
        ' ReadExisting returns only the bytes already buffered and does not wait for more. If a
        ' reply arrives over two reads, the two calls see different line counts and can take
        ' different branches below.
        strDataCOM1 = serialCOMDiscover.ReadExisting
        ' Nothing was received, so the call returns with every field unchanged except the already
        ' emptied strDataCOM1.
        If strDataCOM1 = String.Empty Then Exit Sub
        ' The separators are CR and LF taken one by one, and empty entries are dropped, so neither
        ' a CRLF pair nor a blank line adds an entry. For example, "a", CRLF, "b", CRLF, CRLF, "c"
        ' splits into 3 entries.
        tempArray = strDataCOM1.Split(vbNewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
        ' wirelessArray is a separate array from a second Split. Later changes to tempArray, such
        ' as the hex text in field 6 or the values divided by 100, therefore do not show up in
        ' wirelessArray.
        wirelessArray = strDataCOM1.Split(vbNewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
        ' Replies are told apart only by how many non-empty lines they hold. Counts of 2 and 3
        ' both end here.
        If tempArray.Length = 2 Or tempArray.Length = 3 Then
            'Display to user that the RF Channel was changed correctly
            Call Changed_Channel_Received()
            ' Array.Clear sets the entries to Nothing but keeps the array length. A later check of
            ' Length on these fields still sees the old count.
            Array.Clear(wirelessArray, 0, tempArray.Length)
            Array.Clear(tempArray, 0, tempArray.Length)
            Exit Sub
        ElseIf tempArray.Length = 15 Then
            'Clear out arrays to continue normal operations.
            Array.Clear(wirelessArray, 0, tempArray.Length)
            Array.Clear(tempArray, 0, tempArray.Length)
            Exit Sub
        ElseIf tempArray.Length = 18 And INFOCommandSent = True Then
            'INFO Command Sent.
            Array.Copy(tempArray, 2, wirelessArray, 0, tempArray.Length - 2)
            ' Array.Copy within one array handles the overlap as if the source had been copied
            ' first. Everything moves two places left, so the old entry 2 becomes entry 0. With 18
            ' lines, entries 16 and 17 keep their old values, and the length stays 18.
            Array.Copy(tempArray, 2, tempArray, 0, tempArray.Length - 2)
            ' After the shift, entries 0 and 1 are the lines that stood at positions 2 and 3 of
            ' the received text.
            lblEVDARIA_Firmware_Version.Text = wirelessArray(0)
            lblEVDARIA_Firmware_Version_Date.Text = wirelessArray(1)
        ElseIf (tempArray.Length = 23) Or (tempArray.Length = 22 And (INFOCommandSent = True)) Then
            'INFO Command Sent.
            Array.Copy(tempArray, 2, wirelessArray, 0, tempArray.Length - 2)
            ' A 23-line reply is shifted whether or not INFO was sent. A 22-line reply is shifted
            ' only when INFO was sent; otherwise it passes on unshifted, and the same holds for 18
            ' and 24 lines.
            Array.Copy(tempArray, 2, tempArray, 0, tempArray.Length - 2)
            lblEVDARIA_Firmware_Version.Text = wirelessArray(0)
            lblEVDARIA_Firmware_Version_Date.Text = wirelessArray(1)
        ElseIf (tempArray.Length = 19) Or (tempArray.Length = 24 And (INFOCommandSent = True)) Then
            'INFO Command Sent.
            Array.Copy(tempArray, 3, wirelessArray, 0, tempArray.Length - 3)
            ' This branch shifts by three places. With 19 lines, the old entry 3 becomes entry 0
            ' and entries 16 to 18 keep their old values.
            Array.Copy(tempArray, 3, tempArray, 0, tempArray.Length - 3)
            lblEVDARIA_Firmware_Version.Text = wirelessArray(0)
            lblEVDARIA_Firmware_Version_Date.Text = wirelessArray(1)
        ElseIf tempArray.Length = 20 Then
            ' A 20-line reply is used unshifted. Clearing this flag lets the discovery step
            ' further down call UpdateWirelessUnit and ReadOutWirelessInformation again.
            Button_Push_Associte_W_Gage = False
        ElseIf tempArray.Length = 4 Then
            'Display to user that the RF Channel was changed correctly
            Call Changed_Channel_Received()
            ' A 4-line reply is treated like the 2- and 3-line replies, except that the arrays are
            ' not cleared.
            Exit Sub
        ElseIf tempArray.Length = 1 Then
            '<ACK>
            Exit Sub
        ElseIf tempArray.Length = 3 Then
            '<EXIT>
            Exit Sub
            'Normal Operating Reading sent for Gauge Update
        End If

        'Operations Used to Update either New Gage or Updated Gauge 
        If _GaugeUpdated = False Then
            ' For a new gauge the method stops if column 2 of any row already holds field 4, so
            ' the same gauge is never listed twice. A read of line breaks alone has no field 4 and
            ' goes on to the length checks below.
            For CurrentRow = 0 To GridSpread.ActiveSheet.Rows.Count - 1
                'Operations if Wireless Gauge is new 
                If wirelessArray.Length > 4 AndAlso GridSpread.ActiveSheet.GetText(CurrentRow, 2) = wirelessArray(4) Then
                    Array.Clear(tempArray, 0, tempArray.Length)
                    Exit Sub
                End If
            Next
        ElseIf _GaugeUpdated = True Then
            'Operations if Wireless Gauge is an existing Gauge
            intcurrentrow = 0
            For CurrentRow = 0 To GridSpread.ActiveSheet.Rows.Count - 1
                ' Both tests end the loop at the first hit, so a match on field 4 in an earlier
                ' row wins over a free row further down.
                If wirelessArray.Length > 4 AndAlso GridSpread.ActiveSheet.GetText(CurrentRow, 2) = wirelessArray(4) Then
                    'Change the Row Updated 
                    intcurrentrow = CurrentRow + 1
                    Exit For
                End If
                ' An empty column 2 marks the first free row. A gauge that is not found above it
                ' is given that row.
                If GridSpread.ActiveSheet.GetText(CurrentRow, 2) = "" Then
                    intcurrentrow = CurrentRow + 1
                    Exit For
                End If
            Next

        End If

        'Operations to check check for correct length of returned Wireless Gauge Parameters 
        If tempArray.Length < 20 And Not Rec_Correct_Lenght_Data Then
            ' Reset Serial String 
            strDataCOM1 = String.Empty
            ' Until some reply sets Rec_Correct_Lenght_Data, every reply shorter than 20 lines is
            ' reported here as a bad request. Once the flag is set, shorter replies go on to the
            ' checks below.
            Me.WirelessSignal.Text = ""
            Rec_Correct_Lenght_Data = False
            Me.WirelessSignal.Text = "Requested Serial String was incorrectly sent to the Wireless Gauge"
            ConnectionStatus.BackColor = Color.Red
            Exit Sub
        ElseIf tempArray.Length = 0 Then
            ' Zero entries reach this branch only when Rec_Correct_Lenght_Data is already True,
            ' because otherwise the branch above catches them first. An example is a read made
            ' only of line breaks.
            Me.WirelessSignal.Text = ""
            Me.WirelessSignal.Text = "Requested Serial String was incorrectly sent to the Wireless Gauge"
            ConnectionStatus.BackColor = Color.Red
            MessageBox.Show("Please place the Wireless Gauge in Setup Mode", "Wireless Gauge Setup Notice")
            Exit Sub
        End If
        'Update Grid Function for Wireless Gauge Parameters and Gage Configuration
        If tempArray.Length < 10 Or (tempArray.Length < 15 And INFOCommandSent = False) Then
            ' Fewer than 10 lines cannot carry a parameter set, and a reply that is not to INFO
            ' needs the label and model at fields 13 and 14, so nothing is written.
            SerialPortStatus.Text = String.Empty
            Exit Sub
        Else
            ' INFOCommandSent is set elsewhere when a parameter request goes out. It is cleared on
            ' every exit from this branch that writes a row.
            If INFOCommandSent = True Then
                Dim i As Integer
                Dim arrayindex As Integer
                ' Contains matches anywhere in field 3, so an ID such as "X2001" also passes the
                ' "200" test.
                If tempArray(3).Contains("200") Or tempArray(3).Contains("241") Or tempArray(3).Contains("TP") Or tempArray(3).Contains("SG") Then
                    ' basic value comes first of all
                    tempArray(6) = "&H" & Hex(Asc(tempArray(6)))
                    arrayindex = 0
                    Button_Push_Associte_W_Gage = False
                    ' basic value comes first of all
                    Dim Value_Byte As Byte = CByte(tempArray(6))
                    Dim Mask_Byte As Byte = 1
                    Dim Value_returned As String
                    ' The loop ends only on a runtime error. Doubling Mask_Byte from 128 overflows
                    ' Byte, the failing addition is skipped, arrayindex still reaches 8 and
                    ' Err.Number is then non-zero. From here to the end of the method, every later
                    ' runtime error is also skipped silently.
                    On Error Resume Next
                    Value_returned = ""
                    While (Err.Number = 0)
                        ' Value_returned is emptied on every pass, so it only ever holds "1" or
                        ' "0", and bit k of Value_Byte is stored at ConfigurationByteArray(k) for
                        ' k from 0 to 7. For 65 (binary 01000001), entries 0 and 6 are 1 and the
                        ' rest are 0.
                        Value_returned = String.Empty
                        If (Value_Byte And Mask_Byte) <> 0 Then
                            Value_returned = "1" & Value_returned
                            i = CInt(Value_returned)
                            ConfigurationByteArray(arrayindex) = i
                        Else
                            Value_returned = "0" & Value_returned
                            i = CInt(Value_returned)
                            ConfigurationByteArray(arrayindex) = i
                        End If
                        Mask_Byte += Mask_Byte
                        arrayindex += 1
                    End While
                    If (Value_Byte And 32768) <> 0 Then
                        Value_returned = "1" & Value_returned
                    Else
                        Value_returned = "0" & Value_returned
                    End If
                    If _GaugeUpdated = True Then
                        'Grid Rows 
                        intcurrentrow = intcurrentrow - 1
                    End If
                    ' This text is what goes into the association cell further down.
                    GridGageAssociation = "YES"
                    ' Grid ID
                    GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, tempArray(3))
                    GridColumn = GridColumn + 1
                    ' The bar is given value before the increment, so it shows the count before
                    ' this column. Nothing in this INFO path resets value, so it carries on from
                    ' what earlier code left.
                    progressbar.Value = value
                    value = value + 10
                    ' Grid Gauge Label
                    GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, tempArray(5))
                    GridColumn = GridColumn + 1
                    progressbar.Value = value
                    value = value + 10
                    ' Measurment unit
                    If tempArray(4).Contains("L") = False Then
                    Else
                        ' Field 4 is written only when it contains "L". Otherwise no cell is
                        ' written and GridColumn does not advance, so every later value lands one
                        ' column further left.
                        GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, tempArray(4))
                        GridColumn = GridColumn + 1
                        progressbar.Value = value
                        value = value + 10
                    End If
                    ' Association
                    GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, GridGageAssociation)
                    ' Only the association cell is coloured.
                    GridSpread.ActiveSheet.Cells(intcurrentrow, GridColumn).ForeColor = Color.Green
                    GridColumn = GridColumn + 1
                    progressbar.Value = value
                    value = value + 10
                    If tempArray(3).Contains("TP") Or tempArray(3).Contains("241") Then
                        ' For "TP" and "241" gauges, two fields share one cell as "a / b". Fields
                        ' 9 and 14 are divided by 100 and written back into tempArray as text. For
                        ' example, "150" and "-150" become "1.5 / -1.5" in a culture that uses a
                        ' period as the decimal mark.
                        tempArray(9) = CDbl(tempArray(9)) / 100
                        tempArray(14) = CDbl(tempArray(14)) / 100
                        GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, tempArray(9) & " / " & tempArray(14))
                        GridColumn = GridColumn + 1
                        progressbar.Value = value
                        value = value + 10
                    Else
                        ' MinOffset
                        tempArray(9) = CDbl(tempArray(9)) / 100
                        ' Other gauges get field 9 alone, also divided by 100, so "250" becomes
                        ' 2.5.
                        GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, tempArray(9))
                        GridColumn = GridColumn + 1
                        progressbar.Value = value
                        value = value + 10
                    End If
                    ' MaxOffset
                    If tempArray(3).Contains("TP") Or tempArray(3).Contains("241") Then
                        ' Fields 8 and 13 are scaled in the same way. The non-pair branch scales
                        ' field 8 alone.
                        tempArray(8) = CDbl(tempArray(8)) / 100
                        tempArray(13) = CDbl(tempArray(13)) / 100
                        GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, tempArray(8) & " / " & tempArray(13))
                        GridColumn = GridColumn + 1
                        progressbar.Value = value
                        value = value + 10
                    Else
                        tempArray(8) = CDbl(tempArray(8)) / 100
                        GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, tempArray(8))
                        GridColumn = GridColumn + 1
                        progressbar.Value = value
                        value = value + 10
                    End If

                    If tempArray(3).Contains("TP") Or tempArray(3).Contains("241") Then
                        ' Fields 10 to 12, and 15 to 17 for pairs, are written as received, with
                        ' no scaling.
                        GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, tempArray(10) & " / " & tempArray(15))
                        GridColumn = GridColumn + 1
                        progressbar.Value = value
                        value = value + 10
                    Else
                        ' Zero1
                        GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, tempArray(10))
                        GridColumn = GridColumn + 1
                        progressbar.Value = value
                        value = value + 10
                    End If

                    If tempArray(3).Contains("TP") Or tempArray(3).Contains("241") Then
                        GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, tempArray(11) & " / " & tempArray(16))
                        GridColumn = GridColumn + 1
                        progressbar.Value = value
                        value = value + 10
                    Else
                        ' Calibration1
                        GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, tempArray(11))
                        GridColumn = GridColumn + 1
                        progressbar.Value = value
                        value = value + 10
                    End If

                    If tempArray(3).Contains("TP") Or tempArray(3).Contains("241") Then
                        GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, tempArray(12) & " / " & tempArray(17))
                        GridColumn = GridColumn + 1
                        progressbar.Value = value
                        value = value + 10
                    Else
                        ' Raw Zero1
                        GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, tempArray(12))
                        GridColumn = GridColumn + 1
                        progressbar.Value = value
                        value = value + 10
                    End If
                    ' Measurement Unit
                    If ConfigurationByteArray(0) = 1 Then
                        ' Bit 0 of the configuration byte picks "MM" when set and "Inches" when
                        ' clear. For 65, bit 0 is set, so the cell shows "MM".
                        GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, "MM")
                    Else
                        GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, "Inches")
                    End If
                    GridColumn = GridColumn + 1
                    progressbar.Value = value
                    value = value + 10
                    ' Display Sign
                    If ConfigurationByteArray(2) = 1 Then
                        ' Bit 2 picks the sign text. For 65, bit 2 is clear, so the cell shows
                        ' "(-) Sign".
                        GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, "(+) Sign")
                    Else
                        GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, "(-) Sign")
                    End If
                    GridColumn = GridColumn + 1
                    ' A completed parameter row ends any channel realignment. Clearing
                    ' ReAlignWirelessRF lets the association messages below show again, and the
                    ' retry count goes back to zero.
                    _GaugeAssociated = True
                    ReAlignWirelessRF = False
                    Changed_Channel = False
                    Default_Channel_Mode = False
                    WirelessInfoRetries = 0
                    INFOCommandSent = False
                    ' wirelessArray is cleared up to tempArray's length. Both came from the same
                    ' string, so the lengths match.
                    Array.Clear(wirelessArray, 0, tempArray.Length)
                    Array.Clear(tempArray, 0, tempArray.Length)
                    ' Any bytes already received or still waiting to be sent are dropped before
                    ' the EXIT command below.
                    serialCOMDiscover.DiscardInBuffer()
                    serialCOMDiscover.DiscardOutBuffer()
                    ' Thread.Sleep holds this thread, which also handles the form's controls, for
                    ' 300 ms.
                    Thread.Sleep(300)
                    If _Updated_Gauge = True Then
                        ' GageID comes from an earlier non-INFO reply. WriteLine appends the
                        ' port's NewLine, and clearing _Updated_Gauge means the command goes out
                        ' once per update.
                        serialCOMDiscover.WriteLine("<@:L" & GageID & "06<EXIT>")
                        _Updated_Gauge = False
                    End If
                Else
                    ' A gauge ID outside the four listed adds one retry and sends a new request.
                    ' The call then returns before the row advance and before the checks below.
                    WirelessInfoRetries = WirelessInfoRetries + 1
                    ReadOutWirelessInformation()
                    Exit Sub
                End If
                INFOCommandSent = False
                ' Moving intcurrentrow on means the next gauge written without a row search goes
                ' into the following row.
                intcurrentrow = intcurrentrow + 1
                Button_Push_Associte_W_Gage = False
                'Operations used to Update gage configuration settings if no new Wireless gage is detected.
                progressbar.Value = 0
            ElseIf INFOCommandSent = False Then
                Dim strRawReply As String

                ' strRawReply keeps the full text with its line breaks, so the gauge ID can be
                ' found even when it runs across lines.
                strRawReply = strDataCOM1

                If ReAlignWirelessRF = False Then
                    ' Field 13 is cut to the text after its last "..", then trimmed, so "ab..cd "
                    ' gives "cd". With no ".." at all, LastIndexOf gives -1 and the start index
                    ' becomes 1, so "xyz" gives "yz".
                    EVDARIA_Wireless_Label = wirelessArray(13)
                    EVDARIA_Wireless_Label = EVDARIA_Wireless_Label.Substring(EVDARIA_Wireless_Label.LastIndexOf("..") + 2).Trim
                    If EVDARIA_Wireless_Label.StartsWith("L0") = True Then
                        ' The ID runs from the first "L0" anywhere in the raw reply, which need
                        ' not lie in field 13, up to the next space. So "...L0123 x" gives
                        ' "L0123".
                        GageID = strRawReply.Substring(strRawReply.IndexOf("L0"), strRawReply.Substring(strRawReply.IndexOf("L0")).IndexOf(" "))
                        ' A CRLF inside the ID becomes a tab, and Chr(26) and form feeds are
                        ' removed.
                        GageID = GageID.Replace(vbNewLine, vbTab).Replace(ChrW(26), "").Replace(vbFormFeed, "").Replace(vbCrLf, "")
                        GageID_Discovery = True
                        WGageDesciption_Text = wirelessArray(9)
                        WGageDesciption_Text = WGageDesciption_Text.Substring(WGageDesciption_Text.LastIndexOf("..") + 2).Trim
                        ' Setting Rec_Correct_Lenght_Data lets later replies under 20 lines get
                        ' past the length check at the top.
                        Rec_Correct_Lenght_Data = True
                        btnDiscover.Enabled = True
                        GridSpread.Enabled = True
                        INFOCommandSent = False
                    Else
                        ' For labels that do not start with "L0", GageID keeps its earlier value,
                        ' and field 9 fills both GWHIZDevice and the description.
                        GWHIZDevice = wirelessArray(9)
                        GWHIZDevice = GWHIZDevice.Substring(GWHIZDevice.LastIndexOf("..") + 2).Trim
                        WGageDesciption_Text = wirelessArray(9)
                        WGageDesciption_Text = WGageDesciption_Text.Substring(WGageDesciption_Text.LastIndexOf("..") + 2).Trim
                        GageID_Discovery = True
                        Rec_Correct_Lenght_Data = True
                        btnDiscover.Enabled = True
                        GridSpread.Enabled = True
                        INFOCommandSent = False
                    End If

                End If
            End If
            ' GageID_Discovery is a field, so a value left from an earlier call also leads here.
            If GageID_Discovery = True Then
                If ReAlignWirelessRF = False Then
                    Changed_Channel = True
                    ' When Hot_Key_Pushed is set, the call returns before any request, status text
                    ' or association check.
                    If Hot_Key_Pushed = True Then
                        Exit Sub
                    Else
                        ' The request pair runs only while Button_Push_Associte_W_Gage is False.
                        ' Setting it True afterwards makes later calls return at the Else below,
                        ' until a 20-line reply or an INFO decode clears the flag.
                        If Button_Push_Associte_W_Gage = False Then
                            UpdateWirelessUnit()
                            'Use a Sleep Timer to Wait for a response from the Wireless Gauge-
                            Thread.Sleep(200)
                            ReadOutWirelessInformation()

                            Button_Push_Associte_W_Gage = True
                            GageID_Discovery = False
                        Else
                            Exit Sub
                        End If
                    End If
                Else
                    ' During realignment, only the parameter request is sent, with no
                    ' UpdateWirelessUnit.
                    ReadOutWirelessInformation()
                End If
            End If
            ' This status is set on every call that gets this far, before the association checks
            ' below, some of which then mark the gauge as not associated.
            Me.WirelessSignal.Text = " The Wireless Gauge is in Setup Mode"
            ConnectionStatus.BackColor = Color.LightGreen

            'Error Checks incase Wireless signal does not get 
            '  1. TX and Wireless Gauge not on same Channel.
            '  2. Wireless Gauge on wrong network.
            '  3. Internal Issue with WGauge.

            If MobilePanID = "3249" Then
                '10-30 MM Diameter Check 
                '''''if the Custom base is being used'''''
				If MM_Base_BaseID = "BASE" Then
					' In this branch, when the base ID is "BASE", the message and flag changes are
					' skipped while channels are being realigned, and no association is removed.
					If ReAlignWirelessRF = False Then
						MessageBox.Show("The Wireless Gauge is not associated with the current base station. Please follow the steps below to associate the EVDARIA Wireless Gauge:" & vbNewLine & vbNewLine & _
						"1. Make sure The Wireless Gauge is turned on." & vbNewLine & _
                        "2. Select the Association Gauge Button below the Grid." & vbNewLine & _
                        "3. Wait for a confirmation response from the Gauge." & vbNewLine & _
                        "4. Press the Wireless Button on the Gauge to send the updated reading to the Grid.", "Association Steps", MessageBoxButtons.OK, MessageBoxIcon.Information)
						INFOCommandSent = False
						_GaugeAssociated = False
						GridGageAssociation = "NO"
                        lblAssociationStatus.ForeColor = Color.Red
                        lblAssociationStatus.Text = "The Current Wireless Gauge is not Associated with the Selected Base Unit"
					End If
				ElseIf BaseStationID <> MM_Base_BaseID Then
					' When the base IDs differ, the radio association is removed and the message
					' shown, with no ReAlignWirelessRF check.
					Remove_900Mhz_Radio_Association()
					MessageBox.Show("The Wireless Gauge is not associated with the current base station. Please follow the steps below to associate the EVDARIA Wireless Gauge:" & vbNewLine & vbNewLine & _
						"1. Make sure The Wireless Gauge is turned on." & vbNewLine & _
						"2. Select the Association Gauge Button below the Grid." & vbNewLine & _
						"3. Wait for a confirmation response from the Gauge." & vbNewLine & _
						"4. Press the Wireless Button on the Gauge to send the updated reading to the Grid.", "Association Steps", MessageBoxButtons.OK, MessageBoxIcon.Information)
					INFOCommandSent = False
					INFOCommandSent = False
					_GaugeAssociated = False
					GridGageAssociation = "NO"
                    lblAssociationStatus.ForeColor = Color.Red
                    lblAssociationStatus.Text = "The Current Wireless Gauge is not Associated with the Selected Base Unit"

                Else
                    ' Reached when the base station ID equals MM_Base_BaseID.
                    lblAssociationStatus.ForeColor = Color.Green
                    lblAssociationStatus.Text = " The Current Wireless Gauge is Associated with the Selected Base Unit"
                End If
                'Check for Wireless Gauges Connected to TX-1 unit that reads the correct 
                'Channel  
            ElseIf BaseRFChannel <> MobileRFChannel And MobileRFChannel <> String.Empty And lblBaseDescription.Text.StartsWith("MobileCollect USB Base") = False Then
                ' This channel test comes before the PAN ID test. On a base whose description does
                ' not start with "MobileCollect USB Base", a channel mismatch is therefore handled
                ' here even when the PAN IDs also differ.
                strMessage = "The Wireless Gauge RF Channel does not Match the Base Channel Do you wish to match the RF Channels?"
                result = MsgBox(strMessage, MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Channel Mismatch")
                If result = MsgBoxResult.Yes Then
                    _GaugeAssociated = False
                    lblAssociationStatus.ForeColor = Color.Red
                    lblAssociationStatus.Text = "The Wireless Gauge RF Channel does not Match the Base RF Channel"
                    ' Order matters: UpdateWirelessUnit runs first, then wirelessArray is cleared,
                    ' then ReAlignWirelessChannels sets ReAlignWirelessRF, sends the channel
                    ' command and asks for parameters. Channel_Switching is set last.
                    UpdateWirelessUnit()
                    Array.Clear(wirelessArray, 0, wirelessArray.Length)
                    ReAlignWirelessChannels()
                    Channel_Switching = True
                ElseIf result = MsgBoxResult.No Then
                    ' Answering No closes the form instead of matching channels.
                    Me.Close()
                End If
            ElseIf MobileRFChannel = String.Empty Then
                Me.WirelessSignal.Text = "Received Wireless signal did not match requested wireless signal. Please retry sending Wireless Gauge Parameters."
                ConnectionStatus.BackColor = Color.Red
                MessageBox.Show("Received Wireless signal did not match requested wireless signal. Please retry sending Wireless Gauge Parameters.", "Wireless Signal Notice ")
                ' With the row reset to 0, the next write that does no row search goes into row 0.
                intcurrentrow = 0
            ElseIf MobilePanID <> BasePanID Then
                ' Unlike the branches above, a PAN ID mismatch also clears GageID_Discovery, so
                ' later calls skip the discovery request step.
                If ReAlignWirelessRF = False Then
                    MessageBox.Show("The Wireless Gauge is not associated with the current base station. Please follow the steps below to associate the EVDARIA Wireless Gauge:" & vbNewLine & vbNewLine & _
                        "1. Make sure The Wireless Gauge is turned on." & vbNewLine & _
                        "2. Select the Association Gauge Button below the Grid." & vbNewLine & _
                        "3. Wait for a confirmation response from the Gauge." & vbNewLine & _
                        "4. Press the Wireless Button on the Gauge to send the updated reading to the Grid.", "Association Steps", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    INFOCommandSent = False
                    GageID_Discovery = False
                    _GaugeAssociated = False
                    GridGageAssociation = "NO"
                    lblAssociationStatus.ForeColor = Color.Red
                    lblAssociationStatus.Text = "The Current Wireless Gauge is not Associated with the Selected Base Unit"
                End If
            ElseIf BaseRFChannel <> MobileRFChannel And MobileRFChannel <> String.Empty And lblBaseDescription.Text.StartsWith("MobileCollect USB Base") = True Then
                ' Because the PAN ID test comes first, this branch is reached only when the PAN
                ' IDs match. On that base, a channel mismatch gives the association message rather
                ' than an offer to match channels.
                If ReAlignWirelessRF = False Then
                    MessageBox.Show("The Wireless Gauge is not associated with the current base station. Please follow the steps below to associate the EVDARIA Wireless Gauge:" & vbNewLine & vbNewLine & _
                        "1. Make sure The Wireless Gauge is turned on." & vbNewLine & _
                        "2. Select the Association Gauge Button below the Grid." & vbNewLine & _
                        "3. Wait for a confirmation response from the Gauge." & vbNewLine & _
                        "4. Press the Wireless Button on the Gauge to send the updated reading to the Grid.", "Association Steps", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    INFOCommandSent = False
                    _GaugeAssociated = False
                    Wireless_Gage_Associated = False
                    GridGageAssociation = "NO"
                    lblAssociationStatus.ForeColor = Color.Red
                    lblAssociationStatus.Text = "The Current Wireless Gauge is not Associated with the Selected Base Unit"
                End If
            ElseIf EVDARIA_Wireless_Label.StartsWith("L0") = False And EVDARIA_Wireless_Label.Length = 6 Then 'Operations if a new wireless gauge is found and is configured with the correct RF channels and Pan ID's 
                ' A new gauge is one whose label does not start with "L0" and is exactly 6
                ' characters long. During realignment the label is not re-read above, so it keeps
                ' the value from an earlier call.
                Dim strGageID As String
                'Grid Loop to Check for Existing Gages.
                For CurrentRow = 0 To GridSpread.ActiveSheet.Rows.Count - 1
                    ' A label already present in column 1, where it is written below, ends
                    ' processing, so no duplicate row is added.
                    strGageID = wirelessArray(13)
                    strGageID = strGageID.Substring(strGageID.LastIndexOf("..") + 2).Trim
                    If GridSpread.ActiveSheet.GetText(CurrentRow, 1) = strGageID Then
                        Array.Clear(tempArray, 0, tempArray.Length)
                        Exit Sub
                    End If
                Next
                CurrentRow = 0
                For CurrentRow = 0 To GridSpread.ActiveSheet.Rows.Count - 1
                    ' The result is one more than the last filled row whose column 0 differs from
                    ' the raw field 13. If rows 0 and 1 are filled and row 2 is empty,
                    ' intcurrentrow becomes 2. If no row qualifies, it keeps its old value.
                    If GridSpread.ActiveSheet.GetText(CurrentRow, 2) = "" Then
                    ElseIf GridSpread.ActiveSheet.GetText(CurrentRow, 0) <> wirelessArray(13) Then
                        intcurrentrow = CurrentRow + 1
                        ' Clearing _GaugeUpdated means a later INFO write uses intcurrentrow as a
                        ' row index, without subtracting 1.
                        _GaugeUpdated = False
                    End If
                Next
                lblAssociationStatus.ForeColor = Color.Green
                'Set up for G-WHIZ Gauge
                EVDARIA_Wireless_Indicator_Model = wirelessArray(14)
                EVDARIA_Wireless_Indicator_Model = EVDARIA_Wireless_Indicator_Model.Substring(EVDARIA_Wireless_Indicator_Model.LastIndexOf("..") + 2).Trim
                If wirelessArray(9).Contains("G-WHIZ") Then
                    EVDARIA_Wireless_Indicator_Model = "GWHIZ"
                    GWHIZDevice = wirelessArray(9)
                    GWHIZDevice = GWHIZDevice.Substring(GWHIZDevice.LastIndexOf("..") + 2).Trim
                    GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, EVDARIA_Wireless_Indicator_Model)
                    GridColumn = GridColumn + 1
                    ' value restarts here. The bar is set after each increment, unlike the INFO
                    ' path, so it reads 10 after the first column.
                    value = 0
                    value = value + 10
                    progressbar.Value = value
                Else
                    GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, EVDARIA_Wireless_Indicator_Model)
                    GridColumn = GridColumn + 1
                    value = 0
                    value = value + 10
                    progressbar.Value = value
                End If
                ' Grid Gauge ID signal location variable for updated grid 
                EVDARIA_Wireless_Label = wirelessArray(13)
                EVDARIA_Wireless_Label = EVDARIA_Wireless_Label.Substring(EVDARIA_Wireless_Label.LastIndexOf("..") + 2).Trim
                ' Column 1 gets the cut label.
                GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, EVDARIA_Wireless_Label)
                GridColumn = GridColumn + 1
                value = value + 10
                progressbar.Value = value
                ' Serial Number signal location variable for updated grid
                EVDARIA_Wireless_Indicator_Serial_Number = wirelessArray(6)
                EVDARIA_Wireless_Indicator_Serial_Number = EVDARIA_Wireless_Indicator_Serial_Number.Substring(EVDARIA_Wireless_Indicator_Serial_Number.LastIndexOf("..") + 2).Trim
                ' Column 2 gets the cut serial number from field 6. The checks at the top of later
                ' calls compare column 2 with field 4 of those replies.
                GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, EVDARIA_Wireless_Indicator_Serial_Number)
                GridColumn = GridColumn + 1
                value = value + 10
                progressbar.Value = value
                ' Column 3 gets "YES" as the association.
                GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, "YES")
                GridColumn = GridColumn + 1
                value = value + 10
                progressbar.Value = value
                ' Seven "N/A" cells fill columns 4 to 10, so the row has the same 11 columns that
                ' the INFO path writes when field 4 holds "L".
                GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, "N/A")
                GridColumn = GridColumn + 1
                value = value + 10
                progressbar.Value = value

                GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, "N/A")
                GridColumn = GridColumn + 1
                value = value + 10
                progressbar.Value = value

                GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, "N/A")
                GridColumn = GridColumn + 1
                value = value + 10
                progressbar.Value = value

                GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, "N/A")
                GridColumn = GridColumn + 1
                value = value + 10
                progressbar.Value = value

                GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, "N/A")
                GridColumn = GridColumn + 1
                value = value + 10
                progressbar.Value = value

                GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, "N/A")
                GridColumn = GridColumn + 1
                value = value + 10
                progressbar.Value = value
                GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, "N/A")
                GridColumn = GridColumn + 1

                progressbar.Value = 0
                _GWHIZMessageSent = False
                ' The next new gauge goes into the following row.
                intcurrentrow = intcurrentrow + 1
                lblAssociationStatus.Text = " The Current Wireless Gauge is Associated with the Selected Base Unit"
                MessageBox.Show("The Current Wireless Gauge is Associated with the Current Wireless Base........" & vbNewLine & vbNewLine & _
                            "(Optional): If using a G-WHIZ Gauge please continue by double clicking on the selected G-WHIZ to continue loading gauge parameters." & _
                            vbNewLine & vbNewLine & "(Optional): If using an ASI Datamyte Data Collector Please make sure to re- associate the Wireless Gage to the Collector before using.", _
                            "Association Steps Confirmed", MessageBoxButtons.OK, MessageBoxIcon.Information)

                GridGageAssociation = "YES"
                _GaugeAssociated = True
                ' GageID_Discovery is set again, so a later call that reaches the discovery step
                ' can send the follow-up requests while Button_Push_Associte_W_Gage is False.
                GageID_Discovery = True
                Thread.Sleep(500)
                ' The update command goes out with Write, with no line ending added, and only when
                ' the base model contains "MC".
                If Wireless_BaseModel.Contains("MC") Then
                    serialCOMDiscover.Write(Send_UpdateDetection_channel)
                End If
            Else
                ' Reached when PAN ID and channel agree and the label is not a new 6-character
                ' one.
                lblAssociationStatus.ForeColor = Color.Green
                lblAssociationStatus.Text = " The Current Wireless Gauge is Associated with the Selected Base Unit."

                Thread.Sleep(500)
                ' After a half-second wait, the port is read again and both arrays are replaced,
                ' so the first reply's content is dropped.
                strDataCOM1 = serialCOMDiscover.ReadExisting()
                ' This second read is not shifted like the first, so its fields are used at the
                ' positions where they arrive.
                tempArray = strDataCOM1.Split(vbNewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                wirelessArray = strDataCOM1.Split(vbNewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)

                ' Zero entries here bring up the setup-mode message whatever
                ' Rec_Correct_Lenght_Data holds.
                If tempArray.Length = 0 Then
                    Me.WirelessSignal.Text = ""
                    Me.WirelessSignal.Text = "Requested Serial String was incorrectly sent to the Wireless Gauge"
                    ConnectionStatus.BackColor = Color.Red
                    MessageBox.Show("Please place the Wireless Gauge in Setup Mode", "Wireless Gauge Setup Notice")
                    Exit Sub
                ElseIf tempArray.Length < 10 Then
                    ' Fewer than 10 lines end the call quietly, with INFOCommandSent unchanged.
                    SerialPortStatus.Text = String.Empty
                    Exit Sub
                Else
                    ' This repeats the INFO decode on the new read. Unlike the first copy, it does
                    ' nothing for gauge IDs outside the four listed.
                    If INFOCommandSent = True Then
                        Dim i As Integer
                        Dim arrayindex As Integer
                        If tempArray(3).Contains("200") Or tempArray(3).Contains("241") Or tempArray(3).Contains("TP") Or tempArray(3).Contains("SG") Then
                            ' As for a new gauge at the top of this method, a gauge that the grid already
                            ' lists is not listed twice.
                            For CurrentRow = 0 To GridSpread.ActiveSheet.Rows.Count - 1
                                If GridSpread.ActiveSheet.GetText(CurrentRow, 2) = tempArray(4) Then
                                    INFOCommandSent = False
                                    Exit Sub
                                End If
                            Next
                            ' basic value comes first of all
                            tempArray(6) = "&H" & Hex(Asc(tempArray(6)))
                            arrayindex = 0
                            Button_Push_Associte_W_Gage = False
                            ' basic value comes first of all
                            Dim Value_Byte As Byte = CByte(tempArray(6))
                            Dim Mask_Byte As Byte = 1
                            Dim Value_returned As String
                            ' As in the first copy, the loop ends when Mask_Byte overflows, and
                            ' from here on later errors are skipped.
                            On Error Resume Next
                            Value_returned = ""
                            While (Err.Number = 0)
                                Value_returned = String.Empty
                                If (Value_Byte And Mask_Byte) <> 0 Then
                                    Value_returned = "1" & Value_returned
                                    i = CInt(Value_returned)
                                    ConfigurationByteArray(arrayindex) = i
                                Else
                                    Value_returned = "0" & Value_returned
                                    i = CInt(Value_returned)
                                    ConfigurationByteArray(arrayindex) = i
                                End If
                                Mask_Byte += Mask_Byte
                                arrayindex += 1
                            End While
                            If (Value_Byte And 32768) <> 0 Then
                                Value_returned = "1" & Value_returned
                            Else
                                Value_returned = "0" & Value_returned
                            End If
                            ' The same row adjustment as in the first copy, undoing the
                            ' one-more-than-index value from the row search.
                            If _GaugeUpdated = True Then
                                'Grid Rows 
                                intcurrentrow = intcurrentrow - 1
                            End If
                            GridGageAssociation = "YES"
                            ' Grid ID
                            GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, tempArray(3))
                            GridColumn = GridColumn + 1
                            progressbar.Value = value
                            value = value + 10
                            ' Grid Gauge Label
                            GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, tempArray(5))
                            GridColumn = GridColumn + 1
                            progressbar.Value = value
                            value = value + 10
                            ' Measurment unit
                            If tempArray(4).Contains("L") = False Then
                            Else
                                GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, tempArray(4))
                                GridColumn = GridColumn + 1
                                progressbar.Value = value
                                value = value + 10
                            End If
                            ' Association
                            GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, GridGageAssociation)
                            GridSpread.ActiveSheet.Cells(intcurrentrow, GridColumn).ForeColor = Color.Green
                            GridColumn = GridColumn + 1
                            progressbar.Value = value
                            value = value + 10
                            If tempArray(3).Contains("TP") Or tempArray(3).Contains("241") Then
                                tempArray(9) = CDbl(tempArray(9)) / 100
                                tempArray(14) = CDbl(tempArray(14)) / 100
                                GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, tempArray(9) & " / " & tempArray(14))
                                GridColumn = GridColumn + 1
                                progressbar.Value = value
                                value = value + 10
                            Else
                                ' MinOffset
                                tempArray(9) = CDbl(tempArray(9)) / 100
                                GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, tempArray(9))
                                GridColumn = GridColumn + 1
                                progressbar.Value = value
                                value = value + 10
                            End If
                            ' MaxOffset
                            If tempArray(3).Contains("TP") Or tempArray(3).Contains("241") Then
                                tempArray(8) = CDbl(tempArray(8)) / 100
                                tempArray(13) = CDbl(tempArray(13)) / 100
                                GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, tempArray(8) & " / " & tempArray(13))
                                GridColumn = GridColumn + 1
                                progressbar.Value = value
                                value = value + 10
                            Else
                                tempArray(8) = CDbl(tempArray(8)) / 100
                                GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, tempArray(8))
                                GridColumn = GridColumn + 1
                                progressbar.Value = value
                                value = value + 10
                            End If

                            If tempArray(3).Contains("TP") Or tempArray(3).Contains("241") Then
                                GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, tempArray(10) & " / " & tempArray(15))
                                GridColumn = GridColumn + 1
                                progressbar.Value = value
                                value = value + 10
                            Else
                                ' Zero1
                                GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, tempArray(10))
                                GridColumn = GridColumn + 1
                                progressbar.Value = value
                                value = value + 10
                            End If

                            If tempArray(3).Contains("TP") Or tempArray(3).Contains("241") Then
                                GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, tempArray(11) & " / " & tempArray(16))
                                GridColumn = GridColumn + 1
                                progressbar.Value = value
                                value = value + 10
                            Else
                                ' Calibration1
                                GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, tempArray(11))
                                GridColumn = GridColumn + 1
                                progressbar.Value = value
                                value = value + 10
                            End If

                            If tempArray(3).Contains("TP") Or tempArray(3).Contains("241") Then
                                GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, tempArray(12) & " / " & tempArray(17))
                                GridColumn = GridColumn + 1
                                progressbar.Value = value
                                value = value + 10
                            Else
                                ' Raw Zero1
                                GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, tempArray(12))
                                GridColumn = GridColumn + 1
                                progressbar.Value = value
                                value = value + 10
                            End If
                            ' Measurement Unit
                            If ConfigurationByteArray(0) = 1 Then
                                GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, "MM")
                            Else
                                GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, "Inches")
                            End If
                            GridColumn = GridColumn + 1
                            progressbar.Value = value
                            value = value + 10
                            ' Display Sign
                            If ConfigurationByteArray(2) = 1 Then
                                GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, "(+) Sign")
                            Else
                                GridSpread.ActiveSheet.SetValue(intcurrentrow, GridColumn, "(-) Sign")
                            End If
                            GridColumn = GridColumn + 1
                            _GaugeAssociated = True
                            ReAlignWirelessRF = False
                            Changed_Channel = False
                            Default_Channel_Mode = False
                            WirelessInfoRetries = 0
                            INFOCommandSent = False
                            Array.Clear(wirelessArray, 0, tempArray.Length)
                            Array.Clear(tempArray, 0, tempArray.Length)
                            serialCOMDiscover.DiscardInBuffer()
                            serialCOMDiscover.DiscardOutBuffer()
                            Thread.Sleep(300)
                            If _Updated_Gauge = True Then
                                serialCOMDiscover.WriteLine("<@:L" & GageID & "06<EXIT>")
                                _Updated_Gauge = False
                            End If
                            ' Unlike the first copy, the row advance happens only inside the gauge
                            ' ID test.
                            intcurrentrow = intcurrentrow + 1
                        End If
                    End If
                End If
            End If
            ' The bar is reset to 0 on every call that reaches the end of the long-reply path.
            progressbar.Value = 0
        End If
    End Sub
    ''' <summary>
    ''' A short reply after a channel command: the base took the channel.
    ''' </summary>
    Private Sub Changed_Channel_Received()
        ' Called from UpdateGrid for replies of 2, 3 or 4 lines. It changes only the status text
        ' and colour, no flags.
        WirelessSignal.Text = "The Wireless Base RF Channel was changed correctly."
        ConnectionStatus.BackColor = Color.LightGreen
    End Sub

    ''' <summary>
    ''' Matches the channels: the base moves to the gauge's channel and the gauge is asked for its
    ''' parameters there; ReAlignWirelessRF holds the association messages back meanwhile.
    ''' </summary>
    Private Sub ReAlignWirelessChannels()
        ' The flag is set before the write, so any UpdateGrid call that handles the replies
        ' already sees it. It is cleared again when an INFO decode writes a row.
        ReAlignWirelessRF = True
        ' Write sends "<#C" and the channel with no line ending added, unlike the WriteLine used
        ' for the EXIT command.
        serialCOMDiscover.Write("<#C" & MobileRFChannel)
        ' The 400 ms wait holds this thread before the parameter request goes out.
        Thread.Sleep(400)
        ReadOutWirelessInformation()
    End Sub
#End Region
End Class
