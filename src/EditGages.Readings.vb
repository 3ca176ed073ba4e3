' Polls the selected wireless gauge over the serial port on each timer tick and shows its
' readings, calibration warning and battery level on the form. The branch is picked by matching
' text in wirelessArray(3) in the order "200", "DualSG", "SG", "TP", "241", so DualSG must stay
' ahead of SG, whose text it contains. Each branch sends a READ request with GageID, retries empty
' or "BAD READING" replies, strips framing characters, splits the reply on commas and fills that
' gauge's labels; the TP and 241 branches also send a BATT request. Any exception inside the tick
' stops the timer and asks the user to retry the link or quit. A separate button handler sends a
' DEFAULT command addressed with WirelessArrayGWHIZ(4).
Imports System.Threading
Imports System.Globalization

Partial Public Class EditGages
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Battery voltage text for the dual seal gap gauge. The DualSG branch takes its battery level
    ''' from here rather than from the READ reply, and parses it with en-US rules when the current
    ''' culture uses a comma decimal separator.
    ''' </summary>
    Dim WirelessBATT_DualSG As String

    ''' <summary>
    ''' Runs on the UI thread, so every Thread.Sleep freezes the form. One exchange in the 200
    ''' branch costs 300 + 150 = 450 ms; a gauge that never answers costs the first exchange plus
    ''' eleven retries, 12 × 450 = 5400 ms, before the failure message is shown.
    ''' </summary>
    Private Sub trmReadings_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles trmReadings.Tick
        Dim st200, sg_tp, BatteryLevelConverted As String
        Dim BatteryLevel As Single
        Dim DecimalSeparator As String
        ' With the loops running For Count = 0 To Retrylimit, a value of 10 gives eleven passes,
        ' each able to send one more request.
        Dim Retrylimit As Integer
        Dim Count As Integer

        st200 = String.Empty
        sg_tp = String.Empty
        BatteryLevelConverted = String.Empty

        ' Read once per tick and used to pick a parse branch; only "." and "," are handled, so
        ' under any other separator no reading is parsed or shown.
        DecimalSeparator = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator

        Retrylimit = 10
        Count = 0

        Try

            ' Both buffers are emptied first so ReadExisting returns only bytes that arrive after
            ' this tick's request, not leftovers from an earlier tick or command.
            serialCOMDiscover.DiscardInBuffer()
            serialCOMDiscover.DiscardOutBuffer()

            ' Probe gauge with one displayed value; its text is tested before the others.
            If wirelessArray(3).Contains("200") Then
                ' ReadExisting does not wait for a full reply; it takes whatever has arrived after
                ' the 300 ms sleep.
                serialCOMDiscover.Write("<@:L" & GageID & "06<READ>")
                Thread.Sleep(300)
                st200 = serialCOMDiscover.ReadExisting
                Thread.Sleep(150)

                ' Cleared on every tick so the calibration notice only shows when the current
                ' reply contains 9999.99.
                lblCALNotice.Text = ""

                ' Example: if the first reply is empty and the retry on pass 0 gets a good one,
                ' passes 1 to 10 all take the Else branch and only reset the status.
                For Count = 0 To Retrylimit

                    If (st200 = "BAD READING") Or (st200 = String.Empty) Then
                        serialCOMDiscover.Write("<@:L" & GageID & "06<READ>")
                        Thread.Sleep(300)
                        st200 = serialCOMDiscover.ReadExisting
                        Thread.Sleep(150)
                        ' Passes 0 to 9 just try again. On the pass with Count = 10 the failure
                        ' display follows right after that read, turning the status red and
                        ' leaving the sub.
                        If Count <= 9 Then
                            Continue For
                        End If
                        ConnectionStatus.BackColor = Color.Red
                        WirelessGageSetupMode.Text = "The Wireless Gage is not in Setup Mode." & _
                                                     "Please place the Wireless Gauge in Setup Mode"
                        lblLiveProbeReadings.Text = "N/A"
                        Exit Sub
                    Else
                        ' A good reply clears the setup-mode text and restores the normal status
                        ' colour.
                        WirelessGageSetupMode.Text = ""
                        ConnectionStatus.BackColor = Color.Beige
                    End If
                Next

                ' Reached only when the loop ended on a good reply; an empty string cannot get
                ' here.
                If st200.Length > 0 Then

                    ' Unlike the seal gap branches, the uncalibrated value is still parsed and
                    ' shown below.
                    If st200.Contains("9999.99") Then
                        lblCALNotice.Text = "Gauge must be calibrated before initial use!!!!"
                    End If

                    ' The two branches do the same work; the separator test only decides whether
                    ' anything is parsed at all.
                    If DecimalSeparator = "." Then
                        ' vbCrLf is turned into a tab before vbCr is stripped. If vbCr went
                        ' first, the CR LF pair would no longer match and a bare line feed would
                        ' stay in the text. The letters M and E and spaces are removed so only the
                        ' comma-separated fields remain.
                        st200 = st200.Replace(vbCrLf, vbTab).Replace(Chr(26), "").Replace(vbFormFeed, "").Replace(vbCr, "").Replace("M", "").Replace(" ", "").Replace("E", "")
                        ' tempArray is a form-level array overwritten on every tick; with no comma
                        ' in the reply the whole cleaned text becomes its only field.
                        tempArray = st200.Split(",")
                        lblLiveProbeReadings.Text = tempArray(0)
                    ElseIf DecimalSeparator = "," Then
                        st200 = st200.Replace(vbCrLf, vbTab).Replace(Chr(26), "").Replace(vbFormFeed, "").Replace(vbCr, "").Replace("M", "").Replace(" ", "").Replace("E", "")
                        tempArray = st200.Split(",")
                        lblLiveProbeReadings.Text = tempArray(0)

                    End If
                End If
            ElseIf wirelessArray(3).Contains("DualSG") Then
                '-----------------------------------------
                '------------------------------Dual Seal Gap -------------------
                '------------------------------
                '------------------------------
                serialCOMDiscover.Write("<@:L" & GageID & "06<READ>")
                ' The first exchange here waits 200 ms each way; the retries use the same 300/150
                ' ms timing as the other gauges.
                Thread.Sleep(200)
                sg_tp = serialCOMDiscover.ReadExisting
                Thread.Sleep(200)

                For Count = 0 To Retrylimit

                    If (sg_tp = "BAD READING") Or (sg_tp = String.Empty) Then
                        serialCOMDiscover.Write("<@:L" & GageID & "06<READ>")
                        Thread.Sleep(300)
                        sg_tp = serialCOMDiscover.ReadExisting
                        Thread.Sleep(150)
                        If Count <= 9 Then
                            Continue For
                        End If
                        ConnectionStatus.BackColor = Color.Red
                        WirelessGageSetupMode.Text = "The Wireless Gage is not in Setup Mode." & _
                                                     "Please place the Wireless Gauge in Setup Mode"
                        lblLiveProbeReadings.Text = "N/A"

                        Exit Sub
                    Else
                        WirelessGageSetupMode.Text = ""
                        ConnectionStatus.BackColor = Color.Beige
                    End If
                Next

                ' The reply must be 1 to 29 characters and hold a comma, which guarantees that
                ' tempArray(1) exists below; anything else leaves the labels unchanged.
                If sg_tp.Length > 0 And sg_tp.Length < 30 And sg_tp.Contains(",") Then

                    If sg_tp.Contains("9999.99") Then
                        lblCALNotice.Text = "Gauge must be calibrated before initial use!!!!"
                        ' Leaving here keeps the previous readings and battery level on screen.
                        Exit Sub
                    Else
                        If DecimalSeparator = "." Then
                            sg_tp = sg_tp.Replace(vbCrLf, vbTab).Replace(Chr(26), "").Replace(vbFormFeed, "").Replace(vbCr, "").Replace("M", "").Replace(" ", "").Replace("E", "")
                            tempArray = sg_tp.Split(",")
                            Me.lblLiveReadings.Text = tempArray(0)
                            ' The dual gauge reports two seal gap values as the first two comma
                            ' fields.
                            Me.lblLiveReadings2.Text = tempArray(1)
                            ' CSng uses the current culture, whose separator is "." here;
                            ' non-numeric text throws and ends in the communication dialog below.
                            BatteryLevel = CSng(WirelessBATT_DualSG)

                        ElseIf DecimalSeparator = "," Then
                            sg_tp = sg_tp.Replace(vbCrLf, vbTab).Replace(Chr(26), "").Replace(vbFormFeed, "").Replace(vbCr, "").Replace("M", "").Replace(" ", "").Replace("E", "")
                            tempArray = sg_tp.Split(",")
                            Me.lblLiveReadings.Text = tempArray(0)
                            Me.lblLiveReadings2.Text = tempArray(1)
                            ' en-US parsing reads "3.95" as 3.95 even though the current culture
                            ' expects a comma.
                            BatteryLevel = CSng(Double.Parse(WirelessBATT_DualSG, New CultureInfo("en-US")))

                        End If

                        ' Ranges are inclusive and the first match wins: 3.9 gives 100%, 3.75
                        ' gives 75%, 3.2 gives 25%. A level outside 2 to 4.5, such as 4.6 or 1.5,
                        ' matches no case and the battery display keeps its previous state.
                        Select Case BatteryLevel
                            Case 3.9 To 4.5
                                lblBatteryLevel_SealGap.Text = "100%"
                                picBatteryLevels_SG.Image = My.Resources.Battery_Full_75
                                lblCALNotice.Text = ""

                            Case 3.75 To 3.9
                                lblBatteryLevel_SealGap.Text = "75%"
                                picBatteryLevels_SG.Image = My.Resources.Battery_two_Thirds_75
                                lblCALNotice.Text = ""

                            Case 3.2 To 3.75
                                lblBatteryLevel_SealGap.Text = "25%"
                                picBatteryLevels_SG.Image = My.Resources.Battery_Third_75
                                lblCALNotice.Text = ""

                            Case 2 To 3.2
                                lblBatteryLevel_SealGap.Text = "0%"
                                picBatteryLevels_SG.Image = My.Resources.Battery_Empty_75
                                ' Both seal gap gauge types share lblBatteryLevel_SealGap and
                                ' picBatteryLevels_SG.
                                lblCALNotice.Text = "Gauge must be recharged for continued use!!!!"

                        End Select

                    End If
                End If
                '-----------------------------------------
                '------------------------------Seal Gap -------------------
                '------------------------------
                '------------------------------
            ElseIf wirelessArray(3).Contains("SG") Then
                ' Single seal gap gauge: the reply carries the reading in its first field and the
                ' battery voltage in its second.
                serialCOMDiscover.Write("<@:L" & GageID & "06<READ>")
                Thread.Sleep(300)
                sg_tp = serialCOMDiscover.ReadExisting
                Thread.Sleep(300)


                For Count = 0 To Retrylimit

                    If (sg_tp = "BAD READING") Or (sg_tp = String.Empty) Then
                        serialCOMDiscover.Write("<@:L" & GageID & "06<READ>")
                        Thread.Sleep(300)
                        sg_tp = serialCOMDiscover.ReadExisting
                        Thread.Sleep(150)
                        If Count <= 9 Then
                            Continue For
                        End If
                        ConnectionStatus.BackColor = Color.Red
                        WirelessGageSetupMode.Text = "The Wireless Gage is not in Setup Mode." & _
                                                     "Please place the Wireless Gauge in Setup Mode"
                        lblLiveProbeReadings.Text = "N/A"
                        Exit Sub
                    Else
                        WirelessGageSetupMode.Text = ""
                        ConnectionStatus.BackColor = Color.Beige
                    End If
                Next

                If sg_tp.Length > 0 And sg_tp.Length < 30 And sg_tp.Contains(",") Then

                    If sg_tp.Contains("9999.99") Then
                        lblCALNotice.Text = "Gauge must be calibrated before initial use!!!!"
                        Exit Sub
                    Else
                        If DecimalSeparator = "." Then
                            sg_tp = sg_tp.Replace(vbCrLf, vbTab).Replace(Chr(26), "").Replace(vbFormFeed, "").Replace(vbCr, "").Replace("M", "").Replace(" ", "").Replace("E", "")
                            tempArray = sg_tp.Split(",")
                            Me.lblLiveReadings.Text = tempArray(0)
                            ' Unlike the dual gauge, the battery level comes from the second field
                            ' of this reply.
                            BatteryLevel = CSng(tempArray(1))

                        ElseIf DecimalSeparator = "," Then
                            sg_tp = sg_tp.Replace(vbCrLf, vbTab).Replace(Chr(26), "").Replace(vbFormFeed, "").Replace(vbCr, "").Replace("M", "").Replace(" ", "").Replace("E", "")
                            tempArray = sg_tp.Split(",")
                            Me.lblLiveReadings.Text = tempArray(0)
                            BatteryLevel = CSng(Double.Parse(tempArray(1), New CultureInfo("en-US")))

                        End If

                        ' Same voltage bands as the dual gauge, so a level above 4.5 or below 2
                        ' leaves the display unchanged.
                        Select Case BatteryLevel
                            Case 3.9 To 4.5
                                lblBatteryLevel_SealGap.Text = "100%"
                                picBatteryLevels_SG.Image = My.Resources.Battery_Full_75
                                lblCALNotice.Text = ""

                            Case 3.75 To 3.9
                                lblBatteryLevel_SealGap.Text = "75%"
                                picBatteryLevels_SG.Image = My.Resources.Battery_two_Thirds_75
                                lblCALNotice.Text = ""

                            Case 3.2 To 3.75
                                lblBatteryLevel_SealGap.Text = "25%"
                                picBatteryLevels_SG.Image = My.Resources.Battery_Third_75
                                lblCALNotice.Text = ""

                            Case 2 To 3.2
                                lblBatteryLevel_SealGap.Text = "0%"
                                picBatteryLevels_SG.Image = My.Resources.Battery_Empty_75
                                lblCALNotice.Text = "Gauge must be recharged for continued use!!!!"
                        End Select

                    End If
                End If

                '-----------------------------------------
                '------------------------------Probe Tool TOOL-------------------
                '------------------------------
                '------------------------------
            ElseIf wirelessArray(3).Contains("TP") Then
                ' Probe tool: the reply carries one or two readings, and the battery level comes
                ' from a separate BATT request.
                serialCOMDiscover.Write("<@:L" & GageID & "06<READ>")
                Thread.Sleep(300)
                sg_tp = serialCOMDiscover.ReadExisting           'This should contain the actual reading from the wireless probe
                ' The "TP" text is removed before the retry test; each retry read strips it as
                ' well, so a reply holding only "TP" counts as empty and is retried.
                If sg_tp.Contains("TP") = True Then
                    sg_tp = sg_tp.Replace("TP", "")
                End If
                Thread.Sleep(150)

                ' BATT is requested once, before the retry loop, and is not repeated when the READ
                ' reply has to be retried.
                serialCOMDiscover.Write("<@:L" & GageID & "06<BATT>")
                Thread.Sleep(300)
                BatteryLevelConverted = serialCOMDiscover.ReadExisting
                Thread.Sleep(150)

                ' On failure this gauge shows N/A in its A and B labels rather than in
                ' lblLiveProbeReadings.
                For Count = 0 To Retrylimit

                    If (sg_tp = "BAD READING") Or (sg_tp = String.Empty) Then
                        serialCOMDiscover.Write("<@:L" & GageID & "06<READ>")
                        Thread.Sleep(300)
                        sg_tp = serialCOMDiscover.ReadExisting.Replace("TP", "")
                        Thread.Sleep(150)
                        If Count <= 9 Then
                            Continue For
                        End If
                        ConnectionStatus.BackColor = Color.Red
                        WirelessGageSetupMode.Text = "The Wireless Gage is not in Setup Mode." & _
                                                     "Please place the Wireless Gauge in Setup Mode"
                        lblLiveReadingsA.Text = "N/A"
                        lblLiveReadingsB.Text = "N/A"
                        Exit Sub
                    Else
                        WirelessGageSetupMode.Text = ""
                        ConnectionStatus.BackColor = Color.Beige
                    End If
                Next

                ' No comma is required here, because in calculation mode only the first field is
                ' used.
                If sg_tp.Length > 0 And sg_tp.Length < 30 Then

                    If DecimalSeparator = "." Then
                        sg_tp = sg_tp.Replace(vbCrLf, vbTab).Replace(Chr(26), "").Replace(vbFormFeed, "").Replace(vbCr, "").Replace("M", "").Replace(" ", "").Replace("E", "")
                        tempArray = sg_tp.Split(",")
                        Me.lblLiveReadings.Text = tempArray(0)
                    ElseIf DecimalSeparator = "," Then
                        sg_tp = sg_tp.Replace(vbCrLf, vbTab).Replace(Chr(26), "").Replace(vbFormFeed, "").Replace(vbCr, "").Replace("M", "").Replace(" ", "").Replace("E", "")
                        tempArray = sg_tp.Split(",")
                        Me.lblLiveReadings.Text = tempArray(0)
                    ElseIf DecimalSeparator = "," Then
                        sg_tp = sg_tp.Replace(vbCrLf, vbTab).Replace(Chr(26), "").Replace(vbFormFeed, "").Replace(vbCr, "").Replace("M", "").Replace(" ", "").Replace("E", "")
                        tempArray = sg_tp.Split(",")
                        Me.lblLiveReadings.Text = tempArray(0)
                    End If

                    ' The test is against the cleaned first field, so the text must match 9999.99
                    ' exactly.
                    If tempArray(0) = "9999.99" Then
                        lblCALNotice.Text = "Gauge must be calibrated before initial use!!!!"
                    End If

                    ' In calculation mode the first field goes to lblLiveReadingCalc and A/B show
                    ' N/A. Otherwise a reply with a comma fills A and B; with neither, all three
                    ' labels keep their previous text.
                    If ActivateTPCalculation = True Then
                        lblLiveReadingsA.Text = " N/A "
                        lblLiveReadingsB.Text = " N/A "
                        lblLiveReadingCalc.Text = tempArray(0)

                    ElseIf sg_tp.Length > 0 And sg_tp.Contains(",") Then
                        lblLiveReadingsA.Text = tempArray(0)
                        lblLiveReadingsB.Text = tempArray(1)
                        lblLiveReadingCalc.Text = " N/A "
                    End If

                    ' The BATT reply is cleaned like the READ reply, with "TP" also removed, and
                    ' its first field is taken as the voltage.
                    If BatteryLevelConverted.Length > 0 Then

                        If DecimalSeparator = "." Then
                            BatteryLevelConverted = BatteryLevelConverted.Replace(vbCrLf, vbTab).Replace(Chr(26), "").Replace(vbFormFeed, "").Replace(vbCr, "").Replace("M", "").Replace("TP", "").Replace(" ", "").Replace("E", "")
                            tempArray_BATT = BatteryLevelConverted.Split(",")
                            ' CSng uses the current culture, which uses "." as its separator in
                            ' this branch.
                            BatteryLevel = CSng(tempArray_BATT(0))

                        ElseIf DecimalSeparator = "," Then
                            BatteryLevelConverted = BatteryLevelConverted.Replace(vbCrLf, vbTab).Replace(Chr(26), "").Replace(vbFormFeed, "").Replace(vbCr, "").Replace("M", "").Replace("TP", "").Replace(" ", "").Replace("E", "")
                            tempArray_BATT = BatteryLevelConverted.Split(",")
                            BatteryLevel = CSng(tempArray_BATT(0))
                            ' The en-US parse replaces the value from the line above, so "3.95"
                            ' becomes 3.95 under a comma culture.
                            BatteryLevel = CSng(Double.Parse(tempArray_BATT(0), New CultureInfo("en-US")))
                        End If

                        ' Case Else catches every level outside 3.2 to 4.2. For example, 4.3 shows
                        ' 0% here, while the same value on a seal gap gauge shows 100%.
                        Select Case BatteryLevel
                            Case 3.9 To 4.2
                                lblBatteryLevel_TP.Text = "100%"
                                picBatteryLevels_TP.Image = My.Resources.Battery_Full_75
                                lblCALNotice.Text = ""

                            Case 3.75 To 3.9
                                lblBatteryLevel_TP.Text = "75%"
                                picBatteryLevels_TP.Image = My.Resources.Battery_two_Thirds_75
                                lblCALNotice.Text = ""

                            Case 3.2 To 3.75
                                lblBatteryLevel_TP.Text = "25%"
                                picBatteryLevels_TP.Image = My.Resources.Battery_Third_75
                                lblCALNotice.Text = ""

                            Case Else
                                lblBatteryLevel_TP.Text = "0%"
                                picBatteryLevels_TP.Image = My.Resources.Battery_Empty_75
                                lblCALNotice.Text = "Gauge must be recharged for continued use!!!!"
                        End Select
                        ' The battery cases above clear the notice, so an uncalibrated reading sets
                        ' it again; as with the seal gap gauges, calibration comes first.
                        If tempArray(0) = "9999.99" Then lblCALNotice.Text = "Gauge must be calibrated before initial use!!!!"
                    End If
                End If

                '-----------------------------------------
                '------------------------------241 Tool -------------------
                '------------------------------
                '------------------------------
            ElseIf wirelessArray(3).Contains("241") Then
                ' Flush and gap gauge: the first reply field is flush, the second is gap, and the
                ' battery comes from a separate BATT request.
                serialCOMDiscover.Write("<@:L" & GageID & "06<READ>")
                Thread.Sleep(300)
                sg_tp = serialCOMDiscover.ReadExisting
                Thread.Sleep(150)

                serialCOMDiscover.Write("<@:L" & GageID & "06<BATT>")
                Thread.Sleep(300)
                BatteryLevelConverted = serialCOMDiscover.ReadExisting
                Thread.Sleep(150)

                For Count = 0 To Retrylimit

                    If (sg_tp = "BAD READING") Or (sg_tp = String.Empty) Then
                        serialCOMDiscover.Write("<@:L" & GageID & "06<READ>")
                        Thread.Sleep(300)
                        sg_tp = serialCOMDiscover.ReadExisting
                        ' This retry waits 140 ms after reading, where the other gauges wait 150
                        ' ms.
                        Thread.Sleep(140)

                        If Count <= 9 Then
                            Continue For
                        End If
                        ConnectionStatus.BackColor = Color.Red
                        WirelessGageSetupMode.Text = "The Wireless Gage is not in Setup Mode." & _
                                                     "Please place the Wireless Gauge in Setup Mode"
                        lblLiveReadingsFlush.Text = "N/A"
                        lblLiveReadingsGap.Text = "N/A"
                        Exit Sub
                    Else
                        WirelessGageSetupMode.Text = ""
                        ConnectionStatus.BackColor = Color.Beige
                    End If
                Next

                ' Requiring a comma guarantees that tempArray(1) exists for the gap value and the
                ' calibration test.
                If sg_tp.Length > 0 And sg_tp.Length < 30 And sg_tp.Contains(",") Then

                    If DecimalSeparator = "." Then
                        sg_tp = sg_tp.Replace(vbCrLf, vbTab).Replace(Chr(26), "").Replace(vbFormFeed, "").Replace(vbCr, "").Replace("M", "").Replace(" ", "").Replace("E", "")
                        tempArray = sg_tp.Split(",")
                        Me.lblLiveReadings.Text = tempArray(0)
                    ElseIf DecimalSeparator = "," Then
                        sg_tp = sg_tp.Replace(vbCrLf, vbTab).Replace(Chr(26), "").Replace(vbFormFeed, "").Replace(vbCr, "").Replace("M", "").Replace(" ", "").Replace("E", "")
                        tempArray = sg_tp.Split(",")
                        Me.lblLiveReadings.Text = tempArray(0)
                    End If
                    ' Either field at 9999.99 raises the notice, and both values are still
                    ' displayed.
                    If tempArray(0) = "9999.99" Or tempArray(1) = "9999.99" Then
                        lblCALNotice.Text = "Gauge must be calibrated before initial use!!!!"
                    End If
                    lblLiveReadingsFlush.Text = tempArray(0)
                    lblLiveReadingsGap.Text = tempArray(1)

                    If BatteryLevelConverted.Length > 0 Then

                        If DecimalSeparator = "." Then
                            BatteryLevelConverted = BatteryLevelConverted.Replace(vbCrLf, vbTab).Replace(Chr(26), "").Replace(vbFormFeed, "").Replace(vbCr, "").Replace("M", "").Replace("TP", "").Replace(" ", "").Replace("E", "")
                            tempArray_BATT = BatteryLevelConverted.Split(",")
                            BatteryLevel = CSng(tempArray_BATT(0))
                        ElseIf DecimalSeparator = "," Then
                            BatteryLevelConverted = BatteryLevelConverted.Replace(vbCrLf, vbTab).Replace(Chr(26), "").Replace(vbFormFeed, "").Replace(vbCr, "").Replace("M", "").Replace("TP", "").Replace(" ", "").Replace("E", "")
                            tempArray_BATT = BatteryLevelConverted.Split(",")
                            BatteryLevel = CSng(tempArray_BATT(0))
                            BatteryLevel = CSng(Double.Parse(tempArray_BATT(0), New CultureInfo("en-US")))
                        End If

                        ' Same bands as the probe tool, applied to this gauge's own label and
                        ' picture box.
                        Select Case BatteryLevel
                            Case 3.9 To 4.2
                                lblBatteryLevel_241.Text = "100%"
                                picBatteryLevels_241.Image = My.Resources.Battery_Full_75
                                lblCALNotice.Text = ""

                            Case 3.75 To 3.9
                                lblBatteryLevel_241.Text = "75%"
                                picBatteryLevels_241.Image = My.Resources.Battery_two_Thirds_75
                                lblCALNotice.Text = ""

                            Case 3.2 To 3.75
                                lblBatteryLevel_241.Text = "25%"
                                picBatteryLevels_241.Image = My.Resources.Battery_Third_75
                                lblCALNotice.Text = ""

                            Case Else
                                lblBatteryLevel_241.Text = "0%"
                                picBatteryLevels_241.Image = My.Resources.Battery_Empty_75
                                lblCALNotice.Text = "Gauge must be recharged for continued use!!!!"
                        End Select
                        ' As for the TP, an uncalibrated field keeps the calibration notice up.
                        If tempArray(0) = "9999.99" Or tempArray(1) = "9999.99" Then lblCALNotice.Text = "Gauge must be calibrated before initial use!!!!"
                    End If

                End If
            End If

        Catch ex As Exception

            ' MessageBox.Show pumps messages, so an enabled Forms timer would keep firing ticks on
            ' the same thread while the dialog is open.
            trmReadings.Enabled = False
            ' MessageBox.Show returns a DialogResult stored as MsgBoxResult; the tests below still
            ' work because Retry is 4 and Cancel is 2 in both enums.
            Dim box As MsgBoxResult = MessageBox.Show("Data Communications link has been terminated" & vbCrLf & _
                                                      vbCrLf & "Retry - This will attempt to recover the" & _
                                                      " initial communication link", "Wireless Base Communication Issues", MessageBoxButtons.RetryCancel)
            If box = MsgBoxResult.Retry Then

                ' The Retry path reopens the link through SerialPortCOMControl before anything is
                ' written.
                SerialPortCOMControl()
                ' SerialPortCOMControl ignores a failed open; with the port still closed nothing is
                ' written, and the restarted timer's next tick lands here again.
                If serialCOMDiscover.IsOpen Then serialCOMDiscover.Write(Send_Enter_Setup_Mode) 'respond with receive
                ' Polling resumes only after the reconnect attempt.
                trmReadings.Enabled = True
            End If
            ' The dialog offers only Retry and Cancel; closing it with Escape or the window button
            ' also returns Cancel.
            If box = MsgBoxResult.Cancel Then
                Application.Exit()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Sends one command without clearing the buffers or reading a reply.
    ''' </summary>
    Private Sub btnGWHIZdefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The address comes from WirelessArrayGWHIZ(4); Write throws if the port is closed, and
        ' this method has no handler for that.
        serialCOMDiscover.Write("<@:L" & WirelessArrayGWHIZ(4) & "9<DEFAULT>")
        ' The message appears once Write returns, without any reply from the gauge.
        MessageBox.Show("All Defaults have been re written.", "Default Command Transmitted Successfully", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub
End Class
