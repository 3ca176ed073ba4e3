' Pushes probe settings and calibration steps from the gauge editing form to a gauge over
' serialCOMDiscover. Every command is "<@:L" + GageID + a two-digit count + a bracketed command,
' and the count equals the bracketed part's length ("<SPAN,X,1200>" is 13), so labels must be
' exactly 7 characters and values exactly 4 digits. The TP and flush/gap update buttons check each
' text box in a fixed order, send one command per field, copy the sent value into wirelessArray,
' then send one-shot commands for flags the form has set. The group Enter handlers send a CAL
' command and lock the form so btnSample_Click can run the LO, HI and zero steps, one step per
' click, chosen by which radio button is checked. wirelessArray(3) decides which probe type each
' handler acts on.
Imports System.Threading

Partial Public Class EditGages
    Inherits System.Windows.Forms.Form

    'Update CAL Parameters and Configuration for TP Probe 
    Private Sub btnTPUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTPUpdate.Click

        Dim PrintOut As String
        Dim ZeroCommand As String
        Dim TimeOutMinutes As Integer

        Dim TPOffsetA As String
        Dim TPOffsetB As String
        Dim Span As String
        Dim GageCommand As String
        Dim TimeOutWrite As String

        ' Whole part of each entry, or -1 when the text is not numeric; used only to choose a
        ' formatting branch, never sent.
        Dim OffsetXValue As Integer
        Dim OffsetYValue As Integer
        Dim SpanValue As Integer

        'Change Label ------------------------------------------
        If wirelessArray(3).Contains("TP") Then
            ' A blank label leaves the gauge's label as it is. A non-blank one must be exactly 7
            ' characters so that "<GL,...>" is 12 characters, matching its count. Any other length
            ' stops the whole update before a single command has been written.
            If Not txtTPLabel.Text = String.Empty Then
                If txtTPLabel.Text.Length = 7 Then
                    TimeOutWrite = "<@:L" + GageID + "12<GL," + txtTPLabel.Text + ">"
                    serialCOMDiscover.WriteLine(TimeOutWrite)
                    ' Removes any error marker left by an earlier rejected click.
                    ErrWarning.Clear()
                Else
                    ErrWarning.SetError(txtTPLabel, "Value entered must be less then equal to 7 characteristics")
                    Exit Sub
                End If
            End If
            'Change Offset A and B

            'TPOffset A
            If txtTPOffsetA.Text.Length > 0 And txtTPOffsetA.Text.Length <= 4 Then
                ' Offsets go out as four digits with two implied decimals. For example, "5" gives
                ' "0500", "5.2" gives "0520", "12" gives "1200", "12.5" gives "1250", and "1234"
                ' is sent as typed ("123" as "0123"). The whole part of the entry picks the branch
                ' while the typed digits build the string; text that is not a number picks none.
                OffsetXValue = If(IsNumeric(txtTPOffsetA.Text), Int(CDbl(txtTPOffsetA.Text)), -1)
                ' Select Case takes the first range that matches, so 99 lands in the 10 To 99
                ' branch ("99" gives "9900"), and only 100 to 9999 reach the padding branch.
                ' Negative entries ("-5" gives -5, "-0.5" gives -1) and the -1 used for text fall
                ' to Case Else.
                Select Case OffsetXValue
                    Case 0 To 9
                        If txtTPOffsetA.Text.Contains(".") Then
                            ' Multiplying by 100 and formatting with "0000" turns "0.5" into 50
                            ' and then "0050".
                            TPOffsetA = Format(CDbl(txtTPOffsetA.Text) * 100, "0000")
                        Else
                            TPOffsetA = "0" + txtTPOffsetA.Text + "00"
                        End If
                    Case 10 To 99
                        If txtTPOffsetA.Text.Contains(".") Then
                            ' Removing the point keeps the typed digits, so "45.6" becomes "456".
                            ' That is three characters, so a trailing 0 supplies the second
                            ' decimal and gives "4560". Five-character text such as "45.67" never
                            ' gets here because the length check rejects it.
                            TPOffsetA = txtTPOffsetA.Text.Replace(".", "")
                            If TPOffsetA.Length < 4 Then
                                TPOffsetA = txtTPOffsetA.Text.Replace(".", "") + "0"
                            End If
                        Else
                            TPOffsetA = txtTPOffsetA.Text + "00"
                        End If
                    Case 99 To 9999
                        TPOffsetA = txtTPOffsetA.Text.PadLeft(4, "0")
                    Case Else
                        ErrWarning.SetError(txtTPOffsetA, "Value entered must be in a correct format")
                        ' Leaving here means the label command, if any, has already been written.
                        ' No later command, flag or completion message is produced.
                        Exit Sub
                End Select

            Else
                ' An empty box or one over four characters is refused, so both offsets and both
                ' spans must be filled in for the update to go on.
                ErrWarning.SetError(txtTPOffsetA, "Value entered must be in a correct format")
                Exit Sub
            End If

            ' The count "15" is the length of "<OFFSET,X,nnnn>" when the value has four
            ' characters.
            PrintOut = "<@:L" + GageID + "15<OFFSET,X," + TPOffsetA + ">"
            ' Slot 9 keeps the A offset just sent and slot 14 keeps B. The flush/gap handler
            ' writes its values into the same slots.
            wirelessArray(9) = TPOffsetA
            serialCOMDiscover.WriteLine(PrintOut)
            ErrWarning.Clear()

            'TPOffset B
            If txtTPOffsetB.Text.Length > 0 And txtTPOffsetB.Text.Length <= 4 Then
                ' Same rule as offset A. By now the label and offset A are already on the gauge,
                ' so rejecting this entry leaves them applied.
                OffsetYValue = If(IsNumeric(txtTPOffsetB.Text), Int(CDbl(txtTPOffsetB.Text)), -1)
                Select Case OffsetYValue
                    Case 0 To 9
                        If txtTPOffsetB.Text.Contains(".") Then
                            TPOffsetB = Format(CDbl(txtTPOffsetB.Text) * 100, "0000")
                        Else
                            TPOffsetB = "0" + txtTPOffsetB.Text + "00"
                        End If
                    Case 10 To 99
                        If txtTPOffsetB.Text.Contains(".") Then
                            TPOffsetB = txtTPOffsetB.Text.Replace(".", "")
                            If TPOffsetB.Length < 4 Then
                                TPOffsetB = txtTPOffsetB.Text.Replace(".", "") + "0"
                            End If
                        Else
                            TPOffsetB = txtTPOffsetB.Text + "00"
                        End If
                    Case 99 To 9999
                        TPOffsetB = txtTPOffsetB.Text.PadLeft(4, "0")
                    Case Else
                        ErrWarning.SetError(txtTPOffsetB, "Value entered must be in a correct format")
                        Exit Sub
                End Select
            Else
                ErrWarning.SetError(txtTPOffsetB, "Value entered must be in a correct format")
                Exit Sub
            End If

            PrintOut = "<@:L" + GageID + "15<OFFSET,Y," + TPOffsetB + ">"
            wirelessArray(14) = TPOffsetB
            serialCOMDiscover.WriteLine(PrintOut)
            ErrWarning.Clear()

            'Change Span A and B
            'Span A
            If txtTPASpan.Text.Length > 0 And txtTPASpan.Text.Length <= 4 Then
                ' Spans follow the offset rule, so "12" becomes "1200" and "12.5" becomes "1250".
                SpanValue = If(IsNumeric(txtTPASpan.Text), Int(CDbl(txtTPASpan.Text)), -1)
                ' Unlike the offsets, the 10 To 99 branch gets its value by arithmetic rather than
                ' by editing the text: "45" becomes 4500, giving "4500", and "45.6" becomes 4560,
                ' giving "4560". For these entries the results match the offset branch.
                Select Case SpanValue
                    Case 0 To 9
                        If txtTPASpan.Text.Contains(".") Then
                            Span = Format(CDbl(txtTPASpan.Text) * 100, "0000")
                        Else
                            Span = "0" + txtTPASpan.Text + "00"
                        End If
                    Case 10 To 99
                        Span = Format(CDbl(txtTPASpan.Text) * 100, "0000")
                    Case 99 To 9999
                        Span = txtTPASpan.Text.PadLeft(4, "0")
                    Case Else
                        ErrWarning.SetError(txtTPASpan, "Value entered must be in a correct format")
                        Exit Sub
                End Select
            Else
                ErrWarning.SetError(txtTPASpan, "Value entered must be in a correct format")
                Exit Sub
            End If

            ' The count "13" is the length of "<SPAN,X,nnnn>".
            PrintOut = "<@:L" + GageID + "13<SPAN,X," + Span + ">"
            ' Slot 8 keeps span A and slot 13 keeps span B.
            wirelessArray(8) = Span
            serialCOMDiscover.WriteLine(PrintOut)
            ErrWarning.Clear()

            'Span B
            If txtTPBSpan.Text.Length > 0 And txtTPBSpan.Text.Length <= 4 Then
                ' Same branches as span A. A rejection here comes after the label, both offsets
                ' and span A have been sent.
                SpanValue = If(IsNumeric(txtTPBSpan.Text), Int(CDbl(txtTPBSpan.Text)), -1)
                Select Case SpanValue
                    Case 0 To 9
                        If txtTPBSpan.Text.Contains(".") Then
                            Span = Format(CDbl(txtTPBSpan.Text) * 100, "0000")
                        Else
                            Span = "0" + txtTPBSpan.Text + "00"
                        End If
                    Case 10 To 99
                        Span = Format(CDbl(txtTPBSpan.Text) * 100, "0000")
                    Case 99 To 9999
                        Span = txtTPBSpan.Text.PadLeft(4, "0")
                    Case Else
                        ErrWarning.SetError(txtTPBSpan, "Value entered must be in a correct format")
                        Exit Sub
                End Select
            Else
                ErrWarning.SetError(txtTPBSpan, "Value entered must be in a correct format")
                Exit Sub
            End If

            PrintOut = "<@:L" + GageID + "13<SPAN,Y," + Span + ">"
            wirelessArray(13) = Span
            serialCOMDiscover.WriteLine(PrintOut)
            ErrWarning.Clear()

        End If

        'Set Unit State of Measure
        If Unit_State_Switch = True Then
            ' This and the steps below run for any probe type; only the label, offset and span
            ' block depends on wirelessArray(3). Each pending switch sends its command once and
            ' then clears itself, so a second click does not resend it.
            GageCommand = "<@:L" + GageID + "08<GAGE,1>"
            serialCOMDiscover.WriteLine(GageCommand)
            Unit_State_Switch = False
        End If

        'Finished Setting Unit State of Measure
        'Activate Calculations State
        If ActivateTPCalculation <> (ConfigurationByteArray(5) = 1) Then
            ' ConfigurationByteArray(5) records the calculation state as 1 or 0. The command goes
            ' out only when ActivateTPCalculation disagrees with that record, and Xor 1 then flips
            ' the record to match. Example: with the byte at 0 and ActivateTPCalculation True, one
            ' click sends "<GAGE,P>" and sets the byte to 1; a second click sends nothing.
            GageCommand = "<@:L" + GageID + "08<GAGE,P>"
            serialCOMDiscover.WriteLine(GageCommand)
            ConfigurationByteArray(5) = ConfigurationByteArray(5) Xor 1
        End If

        'Set Enable Maual Buzzer
        If Buzzer_State_Switch = True Then
            ' Buzzer switch: sent once, then cleared, like the unit switch.
            GageCommand = "<@:L" + GageID + "08<GAGE,2>"
            serialCOMDiscover.WriteLine(GageCommand)
            Buzzer_State_Switch = False
        End If

        'Set Enable Sign Setting Flag
        If Signs_State_Switch_A_Axis = True Then
            ' The A and B axes have separate sign switches, and each sends its own "<GAGE,n>"
            ' command.
            GageCommand = "<@:L" + GageID + "08<GAGE,4>"
            serialCOMDiscover.WriteLine(GageCommand)
            Signs_State_Switch_A_Axis = False
        End If

        'Set Enable Sign Setting Flag
        If Signs_State_Switch_B_Axis = True Then
            GageCommand = "<@:L" + GageID + "08<GAGE,8>"
            serialCOMDiscover.WriteLine(GageCommand)
            Signs_State_Switch_B_Axis = False
        End If

        'Change Time Out
        If Not txtTPTimeOut.Text = String.Empty Then
            ' The entry is accepted when it is a number up to 9 that is one character or starts
            ' with "0". The integer is sent, so "03" goes out as "<TIMEOUT,3>", which is the 11
            ' characters the prefix expects.
            If (txtTPTimeOut.Text.Length = 1 Or txtTPTimeOut.Text.StartsWith("0") = True) And IsNumeric(txtTPTimeOut.Text) AndAlso CInt(txtTPTimeOut.Text) <= 9 Then
                TimeOutMinutes = CInt(txtTPTimeOut.Text)
                TimeOutWrite = "<@:L" + GageID + "11<TIMEOUT," & TimeOutMinutes & ">"
                serialCOMDiscover.WriteLine(TimeOutWrite)
                ErrWarning.Clear()
                'Clear error if out of range
            Else
                ' A rejected timeout exits after every earlier command was sent.
                ' UpdatedGaugeComplete, the zero command and the completion message are all
                ' skipped.
                ErrWarning.SetError(txtTPTimeOut, "Value entered must be in example format 3 is equal to 3 minutes")
                Exit Sub
            End If
        End If

        'Set gauge updated flag so when current form closes you are promted to save updated parameters
        UpdatedGaugeComplete = True

        'Zero Position Command              
        If Zero_Gauge = True Then
            ' The zero command comes after every parameter command. Zero_Gauge is cleared so the
            ' next click does not zero again, and rdoTPNormal is checked in place of the zero
            ' option.
            ZeroCommand = "<@:L" + GageID + "06<ZERO>"
            serialCOMDiscover.WriteLine(ZeroCommand)
            Zero_Gauge = False
            rdoTPNormal.Checked = True
        End If

        ' Reached only when no field was rejected. Both flags below are set together with
        ' UpdatedGaugeComplete.
        MessageBox.Show("Parameter Upload Complete. Please Exit Screen to Commit Changes.", "Upload to Mobile Device Successful")
        _GaugeUpdated = True
        rdoTPZeroPosition.Checked = False
        _Updated_Gauge = True

    End Sub

    'Update CAL Parameters and Configuration for Flush Gap SG Probe 
    Private Sub btnFGUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFGUpdate.Click

        ' Follows btnTPUpdate_Click step for step. It uses the flush and gap fields in place of
        ' the A and B axes, the letters F and G in the commands, and a "241" probe-type gate, and
        ' it has no calculation-state step.
        Dim PrintOut As String
        Dim ZeroCommand As String
        Dim TimeOutMinutes As Integer

        Dim OffsetFlush As String
        Dim OffsetGap As String
        Dim Span As String
        Dim GageCommand As String
        Dim TimeOutWrite As String

        Dim OffsetFlushValue As Integer
        Dim OffsetGapValue As Integer
        Dim SpanValue As Integer

        'Change Label ------------------------------------------
        If wirelessArray(3).Contains("241") Then
            If Not txtFGLabel.Text = String.Empty Then
                ' Same 7-character label rule as the TP handler, so "<GL,...>" stays at 12
                ' characters.
                If txtFGLabel.Text.Length = 7 Then
                    TimeOutWrite = "<@:L" + GageID + "12<GL," + txtFGLabel.Text + ">"
                    serialCOMDiscover.WriteLine(TimeOutWrite)
                    ErrWarning.Clear()
                Else
                    ErrWarning.SetError(txtFGLabel, "Value entered must be equal to 7 characters")
                    Exit Sub
                End If
            End If
            'Change Offset Flush and Gap

            'Offset Flush
            If txtOffsetFlush.Text.Length > 0 And txtOffsetFlush.Text.Length <= 4 Then
                OffsetFlushValue = If(IsNumeric(txtOffsetFlush.Text), Int(CDbl(txtOffsetFlush.Text)), -1)
                ' Same branches as the TP offsets: "7" gives "0700", "45.6" gives "4560" and "250"
                ' gives "0250". Text or negative input is refused.
                Select Case OffsetFlushValue
                    Case 0 To 9
                        If txtOffsetFlush.Text.Contains(".") Then
                            OffsetFlush = Format(CDbl(txtOffsetFlush.Text) * 100, "0000")
                        Else
                            OffsetFlush = "0" + txtOffsetFlush.Text + "00"
                        End If
                    Case 10 To 99
                        If txtOffsetFlush.Text.Contains(".") Then
                            OffsetFlush = txtOffsetFlush.Text.Replace(".", "")
                            If OffsetFlush.Length < 4 Then
                                OffsetFlush = txtOffsetFlush.Text.Replace(".", "") + "0"
                            End If
                        Else
                            OffsetFlush = txtOffsetFlush.Text + "00"
                        End If
                    Case 99 To 9999
                        OffsetFlush = txtOffsetFlush.Text.PadLeft(4, "0")
                    Case Else
                        ErrWarning.SetError(txtOffsetFlush, "Value entered must be in a correct format")
                        Exit Sub
                End Select

            Else
                ErrWarning.SetError(txtOffsetFlush, "Value entered must be in a correct format")
                Exit Sub
            End If

            PrintOut = "<@:L" + GageID + "15<OFFSET,F," + OffsetFlush + ">"
            ' Flush and gap offsets reuse slots 9 and 14, the same slots as the TP A and B
            ' offsets.
            wirelessArray(9) = OffsetFlush
            serialCOMDiscover.WriteLine(PrintOut)
            ErrWarning.Clear()

            'Offset Gap
            If txtOffsetGap.Text.Length > 0 And txtOffsetGap.Text.Length <= 4 Then
                ' Rejecting the gap offset leaves the label and flush offset already applied on
                ' the gauge.
                OffsetGapValue = If(IsNumeric(txtOffsetGap.Text), Int(CDbl(txtOffsetGap.Text)), -1)
                Select Case OffsetGapValue
                    Case 0 To 9
                        If txtOffsetGap.Text.Contains(".") Then
                            OffsetGap = Format(CDbl(txtOffsetGap.Text) * 100, "0000")
                        Else
                            OffsetGap = "0" + txtOffsetGap.Text + "00"
                        End If
                    Case 10 To 99
                        If txtOffsetGap.Text.Contains(".") Then
                            OffsetGap = txtOffsetGap.Text.Replace(".", "")
                            If OffsetGap.Length < 4 Then
                                OffsetGap = txtOffsetGap.Text.Replace(".", "") + "0"
                            End If
                        Else
                            OffsetGap = txtOffsetGap.Text + "00"
                        End If
                    Case 99 To 9999
                        OffsetGap = txtOffsetGap.Text.PadLeft(4, "0")
                    Case Else
                        ErrWarning.SetError(txtOffsetGap, "Value entered must be in a correct format")
                        Exit Sub
                End Select
            Else
                ErrWarning.SetError(txtOffsetGap, "Value entered must be in a correct format")
                Exit Sub
            End If

            PrintOut = "<@:L" + GageID + "15<OFFSET,G," + OffsetGap + ">"
            wirelessArray(14) = OffsetGap
            serialCOMDiscover.WriteLine(PrintOut)
            ErrWarning.Clear()

            'Change Span Flush and Gap

            'Span Flush
            If txtFlushSpan.Text.Length > 0 And txtFlushSpan.Text.Length <= 4 Then
                SpanValue = If(IsNumeric(txtFlushSpan.Text), Int(CDbl(txtFlushSpan.Text)), -1)
                ' For 10 To 99, multiplying by 100 and formatting gives the value, so "30" becomes
                ' "3000".
                Select Case SpanValue
                    Case 0 To 9
                        If txtFlushSpan.Text.Contains(".") Then
                            Span = Format(CDbl(txtFlushSpan.Text) * 100, "0000")
                        Else
                            Span = "0" + txtFlushSpan.Text + "00"
                        End If
                    Case 10 To 99
                        Span = Format(CDbl(txtFlushSpan.Text) * 100, "0000")
                    Case 99 To 9999
                        Span = txtFlushSpan.Text.PadLeft(4, "0")
                    Case Else
                        ErrWarning.SetError(txtFlushSpan, "Value entered must be in a correct format")
                        Exit Sub
                End Select
            Else
                ErrWarning.SetError(txtFlushSpan, "Value entered must be in a correct format")
                Exit Sub
            End If

            PrintOut = "<@:L" + GageID + "13<SPAN,F," + Span + ">"
            ' Flush and gap spans go into slots 8 and 13, as the TP spans do.
            wirelessArray(8) = Span
            serialCOMDiscover.WriteLine(PrintOut)
            ErrWarning.Clear()

            'Span Gap
            If txtGapSpan.Text.Length > 0 And txtGapSpan.Text.Length <= 4 Then
                SpanValue = If(IsNumeric(txtGapSpan.Text), Int(CDbl(txtGapSpan.Text)), -1)
                Select Case SpanValue
                    Case 0 To 9
                        If txtGapSpan.Text.Contains(".") Then
                            Span = Format(CDbl(txtGapSpan.Text) * 100, "0000")
                        Else
                            Span = "0" + txtGapSpan.Text + "00"
                        End If
                    Case 10 To 99
                        Span = Format(CDbl(txtGapSpan.Text) * 100, "0000")
                    Case 99 To 9999
                        Span = txtGapSpan.Text.PadLeft(4, "0")
                    Case Else
                        ErrWarning.SetError(txtGapSpan, "Value entered must be in a correct format")
                        Exit Sub
                End Select
            Else
                ErrWarning.SetError(txtGapSpan, "Value entered must be in a correct format")
                Exit Sub
            End If

            PrintOut = "<@:L" + GageID + "13<SPAN,G," + Span + ">"
            wirelessArray(13) = Span
            serialCOMDiscover.WriteLine(PrintOut)
            ErrWarning.Clear()

        End If

        'Set Unit State of Measure
        If Unit_State_Switch = True Then
            ' Pending switches are sent once and cleared, whatever the probe type.
            GageCommand = "<@:L" + GageID + "08<GAGE,1>"
            serialCOMDiscover.WriteLine(GageCommand)
            Unit_State_Switch = False
        End If


        'Set Enable Maual Buzzer
        If Buzzer_State_Switch = True Then
            GageCommand = "<@:L" + GageID + "08<GAGE,2>"
            serialCOMDiscover.WriteLine(GageCommand)
            Buzzer_State_Switch = False
        End If

        'Set Enable Sign Setting Flag
        If Signs_State_Switch_Flush = True Then
            ' Flush and gap have their own sign switches, but they send the same "<GAGE,4>" and
            ' "<GAGE,8>" commands as the TP A and B axes.
            GageCommand = "<@:L" + GageID + "08<GAGE,4>"
            serialCOMDiscover.WriteLine(GageCommand)
            Signs_State_Switch_Flush = False
        End If

        'Set Enable Sign Setting Flag
        If Signs_State_Switch_Gap = True Then
            GageCommand = "<@:L" + GageID + "08<GAGE,8>"
            serialCOMDiscover.WriteLine(GageCommand)
            Signs_State_Switch_Gap = False
        End If


        'Change Time Out
        If Not txtFGTimeOut.Text = String.Empty Then
            ' Same single-digit timeout rule as the TP handler: "3" or "03" sends 3, and "12" is
            ' refused.
            If (txtFGTimeOut.Text.Length = 1 Or txtFGTimeOut.Text.StartsWith("0") = True) And IsNumeric(txtFGTimeOut.Text) AndAlso CInt(txtFGTimeOut.Text) <= 9 Then
                TimeOutMinutes = CInt(txtFGTimeOut.Text)
                TimeOutWrite = "<@:L" + GageID + "11<TIMEOUT," & TimeOutMinutes & ">"
                serialCOMDiscover.WriteLine(TimeOutWrite)
                ErrWarning.Clear()
                'Clear error if out of range
            Else
                ' Exits before the completion flags, with all earlier commands already sent.
                ErrWarning.SetError(txtFGTimeOut, "Value entered must be in example format 3 is equal to 3 minutes")
                Exit Sub
            End If
        End If

        'Set gauge updated flag so when current form closes you are promted to save updated parameters
        UpdatedGaugeComplete = True

        'Zero Position Command              
        If Zero_Gauge = True Then
            ' Zero is sent last and then cleared; rdoFGNormal takes over from the zero option.
            ZeroCommand = "<@:L" + GageID + "06<ZERO>"
            serialCOMDiscover.WriteLine(ZeroCommand)
            Zero_Gauge = False
            rdoFGNormal.Checked = True
        End If

        MessageBox.Show("Parameter Upload Complete. Please Exit Screen to Commit Changes.", "Upload to Mobile Device Successful")
        _GaugeUpdated = True
        rdoFGZeroPosition.Checked = False
        _Updated_Gauge = True

    End Sub

    'Enter Group box and send the CAL command
    Private Sub grpMaster_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles grpMaster.Enter

        ' Both branches send "<CAL>", turn off trmReadings, disable btnUpdate and check LO while
        ' HI and zero are disabled, so btnSample_Click starts at the LO step. "DualSG" is tested
        ' first because any type string containing it also contains "SG".
        Dim PrintVar As String
        'Don't allows user to push startcal button before enter is active
        If wirelessArray(3).Contains("DualSG") Then
            PrintVar = "<@:L" + GageID + "05<CAL>"
            serialCOMDiscover.WriteLine(PrintVar)

            trmReadings.Enabled = False
            btnUpdate.Enabled = False
            rdoCALLO.Checked = True
            rdoCALHI.Enabled = False
            rdoCALZERO.Enabled = False

            ' The DualSG branch also sets the axis B radios to LO and disables their HI and zero
            ' options.
            rdoAxis_B_CALLO.Checked = True
            rdoAxis_B_CALHI.Enabled = False
            rdoAxis_B_CALZERO.Enabled = False

        ElseIf wirelessArray(3).Contains("SG") Then
            PrintVar = "<@:L" + GageID + "05<CAL>"
            serialCOMDiscover.WriteLine(PrintVar)

            trmReadings.Enabled = False
            btnUpdate.Enabled = False
            rdoCALLO.Checked = True
            rdoCALHI.Enabled = False
            rdoCALZERO.Enabled = False

        End If

    End Sub

    'Enable DualSG Axis_B Master
    Private Sub GrpDualSGCal_Axis_B_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrpDualSGCal_Axis_B.Enter

        Dim PrintVar As String
        'Don't allows user to push startcal button before enter is active

        If wirelessArray(3).Contains("DualSG") Then
            ' Does exactly what the DualSG branch of grpMaster_Enter does, so calibration can
            ' start from either group.
            PrintVar = "<@:L" + GageID + "05<CAL>"
            serialCOMDiscover.WriteLine(PrintVar)

            trmReadings.Enabled = False
            btnUpdate.Enabled = False
            rdoCALLO.Checked = True
            rdoCALHI.Enabled = False
            rdoCALZERO.Enabled = False

            rdoAxis_B_CALLO.Checked = True
            rdoAxis_B_CALHI.Enabled = False
            rdoAxis_B_CALZERO.Enabled = False
        End If

    End Sub

    'Enable Probe Axis Master
    Private Sub grpProbeMaster_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles grpProbeMaster.Enter

        Dim PrintVar As String
        'Don't allows user to push startcal button before enter is active

        If wirelessArray(3).Contains("200") Then
            ' For a "200" type, sends "<CAL>", turns off trmReadings, disables btnProbeUpdate and
            ' checks the probe's LO radio.
            PrintVar = "<@:L" + GageID + "05<CAL>"
            serialCOMDiscover.WriteLine(PrintVar)

            trmReadings.Enabled = False
            btnProbeUpdate.Enabled = False
            rdoProbeCALLO.Checked = True
        End If

    End Sub

    Private Sub grpTPAxisMaster_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles grpTPAxisMaster.Enter

        Dim PrintVar As String

        'Don't allows user to push startcal button before enter is active
        'Place text in the msgbox to let user know what is happening

        If wirelessArray(3).Contains("TP") Then
            ' Starts axis A calibration with "<CAL,X>". Only the A LO radio stays usable, every B
            ' radio and the zero option are cleared and disabled, and Cal_B_Axis = False records
            ' that axis A is being calibrated.
            trmReadings.Enabled = False

            PrintVar = "<@:L" + GageID + "07<CAL,X>"
            serialCOMDiscover.WriteLine(PrintVar)

            rdoTPACALHI.Enabled = False
            rdoTPACALLO.Checked = True
            rdoTPACALLO.Enabled = True
            btnTPUpdate.Enabled = False

            rdoTPBCALHI.Enabled = False
            rdoTPBCALHI.Checked = False
            rdoTPBCALLO.Checked = False
            rdoTPBCALLO.Enabled = False

            rdoTPZeroPosition.Checked = False
            rdoTPZeroPosition.Enabled = False
            Cal_B_Axis = False
            lblCALNotice.Text = " Please place TP Probe in Master OSM Block and align the Master A-Axis Low Position."
            btnTPUpdate.Enabled = False
        End If

    End Sub

    Private Sub grpTPBXisMaster_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles grpTPBXisMaster.Enter

        Dim PrintVar As String

        'Don't allows user to push startcal button before enter is active
        'Place text in the msgbox to let user know what is happening

        If wirelessArray(3).Contains("TP") Then
            trmReadings.Enabled = False
            ' Mirror of the A-axis handler: "<CAL,Y>" is sent, the A radios are cleared and
            ' disabled, B LO is checked and Cal_B_Axis = True.
            PrintVar = "<@:L" + GageID + "07<CAL,Y>"
            serialCOMDiscover.WriteLine(PrintVar)

            btnTPUpdate.Enabled = False
            rdoTPACALHI.Checked = False
            rdoTPACALLO.Checked = False
            rdoTPACALLO.Enabled = False
            rdoTPACALHI.Enabled = False
            rdoTPBCALLO.Checked = True
            rdoTPBCALHI.Enabled = False

            rdoTPZeroPosition.Checked = False
            rdoTPZeroPosition.Enabled = False
            Cal_B_Axis = True
            btnTPUpdate.Enabled = False
            lblCALNotice.Text = " Please place TP Probe in Master OSM Block and align the Master B-Axis Low Position."
        End If

    End Sub

    Private Sub gprTP_A_B_Axis_Mastered_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles gprTP_A_B_Axis_Mastered.Enter

        ' Sends nothing. It disables btnTPUpdate, trmReadings and every axis radio, unchecks them
        ' all and checks rdoTPZeroPosition, so the zero position is the only selection left.
        btnTPUpdate.Enabled = False
        trmReadings.Enabled = False
        rdoTPACALLO.Enabled = False
        rdoTPBCALLO.Enabled = False
        rdoTPACALHI.Enabled = False
        rdoTPBCALHI.Enabled = False
        rdoTPACALLO.Checked = False
        rdoTPACALHI.Checked = False
        rdoTPBCALLO.Checked = False
        rdoTPBCALHI.Checked = False
        rdoTPZeroPosition.Checked = True

    End Sub

    Private Sub grpFlushMaster_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles grpFlushMaster.Enter

        Dim PrintVar As String
        'Don't allows user to push startcal button before enter is active

        If wirelessArray(3).Contains("241") Then
            ' Entering either the flush or the gap group sends the same "<CAL>" and checks both LO
            ' radios, so the two groups start calibration the same way.
            PrintVar = "<@:L" + GageID + "05<CAL>"
            serialCOMDiscover.WriteLine(PrintVar)

            trmReadings.Enabled = False
            btnFGUpdate.Enabled = False
            rdoFlushCALLO.Checked = True
            rdoGapCALLO.Checked = True
        End If

    End Sub

    Private Sub grpGAPMaster_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles grpGAPMaster.Enter

        Dim PrintVar As String
        'Don't allows user to push startcal button before enter is active


        If wirelessArray(3).Contains("241") Then
            ' Same steps as grpFlushMaster_Enter.
            PrintVar = "<@:L" + GageID + "05<CAL>"
            serialCOMDiscover.WriteLine(PrintVar)

            trmReadings.Enabled = False
            btnFGUpdate.Enabled = False
            rdoFlushCALLO.Checked = True
            rdoGapCALLO.Checked = True
        End If

    End Sub

    Private Sub rdoFGZeroPosition_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoFGZeroPosition.Enter

        ' For a "241" type, entering the zero option checks it and disables trmReadings and
        ' btnFGUpdate. No command is sent here.
        If wirelessArray(3).Contains("241") Then
            rdoFGZeroPosition.Checked = True
            trmReadings.Enabled = False
            btnFGUpdate.Enabled = False
        End If

    End Sub

    'Select Calibration Option
    Private Sub btnSample_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSample.Click
        Dim ReadBackData As String
        Dim Printout As String
        Dim Printoutzero As String

        ' Each click runs one calibration step, chosen by the checked radio button, and then
        ' checks the next one: LO, then HI, then zero. The Exit Sub after each step stops the next
        ' If from seeing the radio just checked and running its step in the same click.
        Try
            If wirelessArray(3).Contains("DualSG") Then

                'Set values for lo position
                If rdoCALLO.Checked = True Or rdoAxis_B_CALLO.Checked = True Then
                    ' ALL_Gage_Calibration_Steps_Good is cleared at LO and set only by a zero
                    ' step, so a session left unfinished leaves it False.
                    ALL_Gage_Calibration_Steps_Good = False
                    Printout = "<@:L" + GageID + "05<LOW>"
                    serialCOMDiscover.WriteLine(Printout)
                    ' Thread.Sleep blocks the form for 300 ms. The LO step reads no reply.
                    Thread.Sleep(300)
                    lblCALNotice.Text = "LO Position valid......Advance to HI Position"
                    rdoCALHI.Checked = True
                    ' Both axes' HI radios are checked together, so a DualSG session moves both
                    ' axes forward in step.
                    rdoAxis_B_CALHI.Checked = True
                    Exit Sub
                End If

                'Set values for HI position
                If rdoCALHI.Checked = True Or rdoAxis_B_CALHI.Checked = True Then
                    Printout = "<@:L" + GageID + "06<HIGH>"
                    serialCOMDiscover.WriteLine(Printout)
                    Thread.Sleep(300)
                    ' ReadExisting returns whatever arrived during the pause. Only a buffer equal
                    ' to exactly this text counts as a bad calibration; anything else, including
                    ' nothing, moves on to the zero step.
                    ReadBackData = serialCOMDiscover.ReadExisting
                    If ReadBackData = "BAD CAL - recal required" Then
                        lblCALNotice.Text = "CAL INVALID - Please Re-CAL LO Position"
                        rdoCALLO.Checked = True
                        rdoAxis_B_CALLO.Checked = True
                        ' Focus goes back to the master group with LO checked again, ready to
                        ' repeat the LO step.
                        grpMaster.Select()
                        Exit Sub
                    Else
                        lblCALNotice.Text = "HI Position valid......Advance to Master Position"
                        rdoCALZERO.Checked = True
                        rdoAxis_B_CALZERO.Checked = True
                        Exit Sub
                    End If
                End If

                'Set values for Zero position 
                If rdoCALZERO.Checked = True Or rdoAxis_B_CALZERO.Checked = True Then
                    Printout = "<@:L" + GageID + "06<ZERO>"
                    serialCOMDiscover.WriteLine(Printout)
                    Thread.Sleep(150)
                    ' The reply is read but not checked in this branch, so the zero step always
                    ' reports completion.
                    ReadBackData = serialCOMDiscover.ReadExisting
                    ALL_Gage_Calibration_Steps_Good = True
                    lblCALNotice.Text = "Dual SealGap Gage Mastered......Calibration Complete"

                ElseIf rdoZeroPosition.Checked = True Then
                    ' Zero-position option: sends "<ZERO>" outside the LO, HI, zero sequence and
                    ' unchecks itself.
                    Printoutzero = "<@:L" + GageID + "06<ZERO>"
                    serialCOMDiscover.WriteLine(Printoutzero)
                    Thread.Sleep(150)
                    ReadBackData = serialCOMDiscover.ReadExisting
                    rdoZeroPosition.Checked = False
                    ALL_Gage_Calibration_Steps_Good = True
                    lblCALNotice.Text = "Zero Complete......"
                End If
                ' Reached after either zero step, or when none of the LO, HI, zero or
                ' zero-position radios is checked. It sets Cal_Completed, restarts trmReadings and
                ' re-enables btnUpdate.
                Cal_Completed = True
                trmReadings.Enabled = True
                btnUpdate.Enabled = True
                rdoCALZERO.Checked = False
                rdoAxis_B_CALZERO.Checked = False

            ElseIf wirelessArray(3).Contains("SG") Then

                'Set values for lo position
                If rdoCALLO.Checked = True Then
                    ' The SG branch also enables and disables radios so that only the current step
                    ' can be picked. After LO, HI is the only enabled choice; the pauses here are
                    ' 500 ms.
                    rdoCALLO.Enabled = True
                    lblCALNotice.Text = String.Empty
                    Printout = "<@:L" + GageID + "05<LOW>"
                    serialCOMDiscover.WriteLine(Printout)
                    Thread.Sleep(500)
                    rdoCALHI.Enabled = True
                    rdoCALHI.Checked = True
                    rdoCALLO.Enabled = False
                    Exit Sub

                End If

                'Set values for HI position
                If rdoCALHI.Checked = True Then
                    ' Unlike DualSG, this branch clears the success flag at the HI step.
                    ALL_Gage_Calibration_Steps_Good = False
                    Printout = "<@:L" + GageID + "06<HIGH>"
                    serialCOMDiscover.WriteLine(Printout)
                    Thread.Sleep(500)
                    ReadBackData = serialCOMDiscover.ReadExisting
                    ' On a bad reply LO is enabled again and focus returns to the master group.
                    If ReadBackData = "BAD CAL - recal required" Then
                        lblCALNotice.Text = "CAL INVALID - Please Re-CAL LO Position"
                        rdoCALLO.Enabled = True
                        grpMaster.Select()
                        Exit Sub
                    Else
                        ' On success HI is unchecked and disabled, and zero becomes the only
                        ' enabled, checked choice.
                        rdoCALHI.Checked = False
                        rdoCALHI.Enabled = False
                        rdoCALZERO.Enabled = True
                        rdoCALZERO.Checked = True
                        Exit Sub
                    End If
                End If

                'Set values for Zero position 
                If rdoCALZERO.Checked = True Then
                    Printout = "<@:L" + GageID + "06<ZERO>"
                    serialCOMDiscover.WriteLine(Printout)
                    Thread.Sleep(500)
                    ReadBackData = serialCOMDiscover.ReadExisting
                    ' The zero reply has three outcomes. Exactly "master out of range" re-enables
                    ' LO, selects grpMaster, shows "Invalid Master Setting" (the second message
                    ' replaces the first) and exits. An empty buffer marks the calibration good
                    ' and re-enables all three radios. Any other text changes no message and falls
                    ' through to the completion lines.
                    If ReadBackData = "master out of range" Then
                        lblCALNotice.Text = "CAL INVALID - Please Re-CAL LO Position"
                        rdoCALLO.Enabled = True
                        grpMaster.Select()
                    End If
                    If ReadBackData = "master out of range" Then
                        lblCALNotice.Text = "Invalid Master Setting. Please Re-Zero Probe....."
                        Exit Sub
                    End If
                    If ReadBackData = String.Empty Then
                        lblCALNotice.Text = "Calibration Completed."
                        ALL_Gage_Calibration_Steps_Good = True
                        rdoCALHI.Enabled = True
                        rdoCALLO.Enabled = True
                        rdoCALZERO.Enabled = True
                    End If
                ElseIf Zero_Gauge = True Then
                    ' With the zero radio unchecked, a pending Zero_Gauge sends "<ZERO>" once,
                    ' clears the flag and returns to rdoSGNormal. Any non-empty reply asks the
                    ' operator to zero again.
                    Printoutzero = "<@:L" + GageID + "06<ZERO>"
                    serialCOMDiscover.WriteLine(Printoutzero)
                    Zero_Gauge = False
                    Thread.Sleep(500)
                    ReadBackData = serialCOMDiscover.ReadExisting
                    rdoSGNormal.Checked = True
                    If Not ReadBackData = String.Empty Then
                        lblCALNotice.Text = "Please Re-Zero SealGap Gauge."

                    Else
                        lblCALNotice.Text = String.Empty
                    End If
                End If
                ' Reached unless a step exited early, including when nothing was checked and no
                ' zero was pending. It marks completion and restores readings and the update
                ' button, as in the DualSG branch.
                Cal_Completed = True
                trmReadings.Enabled = True
                btnUpdate.Enabled = True
                rdoCALZERO.Checked = False
            End If
        Catch ex As Exception
            ' Any exception in a step sends "<BREAK>" (7 characters, matching its 07 count),
            ' written without the line ending the other commands get. The form is left in whatever
            ' state it was in when the exception occurred.
            serialCOMDiscover.Write("<@:L" & GageID & "07<BREAK>")
        End Try

    End Sub

End Class
