' Checks the gauge and probe settings typed into the form, turns each one into a text command and
' writes it to serialCOMDiscover as soon as it passes its check. Every command is "<@:L" plus
' GageID plus a two-digit count plus a bracketed payload, and the count equals the payload's
' character count, which is why offset and span values are always turned into exactly four digits.
' The type text in wirelessArray(3) picks the path: btnUpdate_Click handles "DualSG" and "SG"
' gauges, and btnProbeUpdate_Click handles types containing "200". The public switch fields are
' set outside these handlers; each one that is True produces one GAGE command and is then reset.
' Accepted offset and span strings are written back into wirelessArray, and a finished upload
' raises UpdatedGaugeComplete, _GaugeUpdated and _Updated_Gauge.
Option Explicit On

Partial Public Class EditGages
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to True at the end of every upload that passes all its checks, in both handlers. Nothing
    ''' here sets it back to False.
    ''' </summary>
    Public UpdatedGaugeComplete As Boolean
    ''' <summary>
    ''' When True at upload time, a "&lt;GAGE,2&gt;" command is sent and the flag is cleared, so the
    ''' command goes out once each time the flag is raised.
    ''' </summary>
    Public Buzzer_State_Switch As Boolean
    ''' <summary>
    ''' When True at upload time, "&lt;GAGE,1&gt;" is sent and the flag is cleared.
    ''' </summary>
    Public Unit_State_Switch As Boolean
    ''' <summary>
    ''' When True at upload time, "&lt;GAGE,4&gt;" is sent and the flag is cleared.
    ''' </summary>
    Public Signs_State_Switch As Boolean
    ''' <summary>
    ''' Read only by the DualSG path of btnUpdate_Click, which sends "&lt;GAGE,8&gt;" and clears it.
    ''' </summary>
    Public Signs_State_SwitchSG_B_Axis As Boolean

    ''' <summary>
    ''' Each setting is written to the port as soon as it validates. A rejection part way through
    ''' shows an error on that box and leaves the earlier commands already sent, and it skips the
    ''' completion flags and message. Any exception raised inside, for example from a serial write,
    ''' lands in the Catch and shows the failure message instead.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Try

            Dim PB_State As String
            Dim GageCommand As String
            Dim TimeString As String
            ' "DualSG" is tested before "SG" because any type text containing "DualSG" also
            ' contains "SG". The Exit Sub after the timeout block is what stops the SG
            ' block below from also running on the same click.
            If wirelessArray(3).Contains("DualSG") Then
                Dim OffsetFString As String
                Dim SpanFString As String
                ' The payload "<GL," + label + ">" is 12 characters only when the label is exactly
                ' 7, matching the "12" count. An empty box skips the label command with no error.
                If txtGaugeLabel.Text <> String.Empty Then
                    If txtGaugeLabel.Text.Length = 7 Then
                        Dim GLString As String

                        GLString = "<@:L" & GageID & "12<GL," & txtGaugeLabel.Text & ">"
                        serialCOMDiscover.WriteLine(GLString)
                        ErrWarning.Clear()
                    Else
                        ErrWarning.SetError(txtGaugeLabel, "Value entered must be equal to 7 characters")
                        Exit Sub
                    End If
                End If
                ' DualSG allows up to 5 characters here, so "12.34" is accepted. TotValue is the
                ' whole part, or -1 for text that is not numeric, so non-numeric and negative
                ' input both fall to Case Else.
                If txtOffset.Text.Length > 0 And txtOffset.Text.Length <= 5 Then
                    Dim TotValue As Double
                    TotValue = If(IsNumeric(txtOffset.Text), Int(CDbl(txtOffset.Text)), -1)
                    Select Case TotValue
                        ' "3.25" gives 325 and then "0325", "0.5" gives "0050", and a plain "7"
                        ' becomes "0700".
                        Case 0 To 9
                            If txtOffset.Text.Contains(".") Then
                                OffsetFString = Format(CDbl(txtOffset.Text) * 100, "0000")
                            Else
                                OffsetFString = "0" & txtOffset.Text & "00"
                            End If
                        ' Select Case takes the first matching case, so 99 lands here and not in
                        ' the next case. "12.34" loses its dot to give "1234". "12.5" gives "125",
                        ' which is padded with a trailing zero to "1250". "45" becomes "4500".
                        Case 10 To 99
                            If txtOffset.Text.Contains(".") Then
                                OffsetFString = txtOffset.Text.Replace(".", "")
                                If OffsetFString.Length < 4 Then
                                    OffsetFString = txtOffset.Text.Replace(".", "") & "0"
                                End If
                            Else
                                OffsetFString = txtOffset.Text & "00"
                            End If
                        ' Because 99 is already taken above, this covers 100 to 9999. Whole
                        ' numbers are padded on the left: "250" becomes "0250" and "1500" is
                        ' unchanged.
                        Case 99 To 9999
                            OffsetFString = txtOffset.Text.PadLeft(4, "0")
                        Case Else
                            ErrWarning.SetError(txtOffset, "Value entered must be in a correct format")
                            Exit Sub
                    End Select
                Else
                    ErrWarning.SetError(txtOffset, "Value entered must be in a correct format")
                    Exit Sub
                End If
                ' "<OFFSET,F,0700>" is 15 characters, matching the "15" count. The formatted
                ' string, not the typed text, is kept in wirelessArray(9).
                Dim OffsetString As String = "<@:L" & GageID & "15<OFFSET,F," & OffsetFString & ">"
                wirelessArray(9) = OffsetFString
                serialCOMDiscover.WriteLine(OffsetString)
                ErrWarning.Clear()

                ' Uses the same 4-digit layout as the first offset but is sent with G in place of
                ' F. "7" becomes "0700", "4.5" becomes "0450" and "45" becomes "4500". An empty
                ' box stops the upload with an error.
                If txtOffsetSGB.Text.Length > 0 And txtOffsetSGB.Text.Length <= 5 Then
                    Dim TotValue As Integer
                    TotValue = If(IsNumeric(txtOffsetSGB.Text), Int(CDbl(txtOffsetSGB.Text)), -1)
                    Select Case TotValue
                        Case 0 To 9
                            If txtOffsetSGB.Text.Contains(".") Then
                                OffsetFString = Format(CDbl(txtOffsetSGB.Text) * 100, "0000")
                            Else
                                OffsetFString = "0" & txtOffsetSGB.Text & "00"
                            End If
                        Case 10 To 99
                            If txtOffsetSGB.Text.Contains(".") Then
                                OffsetFString = txtOffsetSGB.Text.Replace(".", "")
                                If OffsetFString.Length < 4 Then
                                    OffsetFString = txtOffsetSGB.Text.Replace(".", "") & "0"
                                End If
                            Else
                                OffsetFString = txtOffsetSGB.Text & "00"
                            End If
                        Case 99 To 9999
                            OffsetFString = txtOffsetSGB.Text.PadLeft(4, "0")
                        Case Else
                            ErrWarning.SetError(txtOffsetSGB, "Value entered must be in a correct format")
                            Exit Sub
                    End Select
                Else
                    ErrWarning.SetError(txtOffsetSGB, "Value entered must be in a correct format")
                    Exit Sub
                End If
                OffsetString = "<@:L" & GageID & "15<OFFSET,G," & OffsetFString & ">"
                ' The second offset is kept in wirelessArray(14), separate from the first offset's
                ' slot 9.
                wirelessArray(14) = OffsetFString
                serialCOMDiscover.WriteLine(OffsetString)
                ErrWarning.Clear()

                ' Span is limited to 4 characters. In the 10 to 99 range it is multiplied by 100
                ' and formatted, not stripped of its dot, so "12.5" becomes "1250" and "45"
                ' becomes "4500".
                If txtSpan.Text.Length > 0 And txtSpan.Text.Length <= 4 Then
                    Dim TotValue As Integer
                    TotValue = If(IsNumeric(txtSpan.Text), Int(CDbl(txtSpan.Text)), -1)
                    Select Case TotValue
                        Case 0 To 9
                            If txtSpan.Text.Contains(".") Then
                                SpanFString = Format(CDbl(txtSpan.Text) * 100, "0000")
                            Else
                                SpanFString = "0" & txtSpan.Text & "00"
                            End If
                        Case 10 To 99
                            SpanFString = Format(CDbl(txtSpan.Text) * 100, "0000")
                        Case 99 To 9999
                            SpanFString = txtSpan.Text.PadLeft(4, "0")
                        Case Else
                            ErrWarning.SetError(txtSpan, "Value entered must be in a correct format")
                            Exit Sub
                    End Select
                Else
                    ErrWarning.SetError(txtSpan, "Value entered must be in a correct format")
                    Exit Sub
                End If
                ' "<SPAN,F,0700>" is 13 characters, matching the "13" count. The formatted span
                ' goes into wirelessArray(8).
                Dim SpanString As String = "<@:L" & GageID & "13<SPAN,F," & SpanFString & ">"
                wirelessArray(8) = SpanFString
                serialCOMDiscover.WriteLine(SpanString)
                ErrWarning.Clear()

                ' Each "<GAGE,n>" payload is 8 characters. The flags are tested in the order 1, 2,
                ' 4, 8, and each is cleared after sending, so a second click without a new toggle
                ' does not resend it.
                If Unit_State_Switch = True Then
                    GageCommand = "<@:L" & GageID & "08<GAGE,1>"
                    serialCOMDiscover.WriteLine(GageCommand)
                    Unit_State_Switch = False
                End If

                If Buzzer_State_Switch = True Then
                    GageCommand = "<@:L" & GageID & "08<GAGE,2>"
                    serialCOMDiscover.WriteLine(GageCommand)
                    Buzzer_State_Switch = False
                End If

                If Signs_State_Switch = True Then
                    GageCommand = "<@:L" & GageID & "08<GAGE,4>"
                    serialCOMDiscover.WriteLine(GageCommand)
                    Signs_State_Switch = False
                End If
                If Signs_State_SwitchSG_B_Axis = True Then
                    GageCommand = "<@:L" & GageID & "08<GAGE,8>"
                    serialCOMDiscover.WriteLine(GageCommand)
                    Signs_State_SwitchSG_B_Axis = False
                End If
                ' Accepts a single digit or text starting with "0", such as "3" or "05". "12" and
                ' "012" are rejected. CInt drops the leading zero, so "05" goes out as
                ' "<TIMEOUT,5>" and keeps the 11-character payload. An empty box sends nothing.
                If txtGageTimeOut.Text <> String.Empty Then
                    If (txtGageTimeOut.Text.Length = 1 Or txtGageTimeOut.Text.StartsWith("0")) And IsNumeric(txtGageTimeOut.Text) AndAlso CInt(txtGageTimeOut.Text) <= 9 Then
                        Dim GageTimeOut As Integer
                        GageTimeOut = CInt(txtGageTimeOut.Text)
                        TimeString = "<@:L" & GageID & "11<TIMEOUT," & GageTimeOut & ">"
                        serialCOMDiscover.WriteLine(TimeString)
                        ErrWarning.Clear()
                    Else
                        ErrWarning.SetError(txtGageTimeOut, "Value entered must be in example format 3 is equal to 3 minutes.")
                        Exit Sub
                    End If
                End If
                ' Reached only when every check above passed. rdoZeroPosition is unchecked as part
                ' of finishing the upload.
                UpdatedGaugeComplete = True
                MessageBox.Show("Parameter Upload Complete. Please Exit Screen to Commit Changes.", "Upload to Mobile Device Successful")
                _GaugeUpdated = True
                rdoZeroPosition.Checked = False
                _Updated_Gauge = True

                Exit Sub
            End If
            ' The SG path differs from DualSG in several ways. Empty offset and span boxes are
            ' rejected, commas and minus signs are refused first, both values are capped at 4
            ' characters, and a push-button command is always sent. The timeout is recorded in
            ' wirelessArray(13), and there is no second offset and no "<GAGE,8>".
            If wirelessArray(3).Contains("SG") Then
                Dim OffsetFString As String
                Dim SpanFString As String

                If txtGaugeLabel.Text <> String.Empty Then
                    If txtGaugeLabel.Text.Length = 7 Then
                        Dim GLString As String

                        GLString = "<@:L" & GageID & "12<GL," & txtGaugeLabel.Text & ">"
                        serialCOMDiscover.WriteLine(GLString)
                        ErrWarning.Clear()
                    Else
                        ErrWarning.SetError(txtGaugeLabel, "Value entered must be less than equal to 7 characteristics")
                        Exit Sub
                    End If
                End If
                If txtOffset.Text <> String.Empty Then
                    ' InStr returns 0 when the character is absent, and Nothing for an Integer is
                    ' 0, so "<> Nothing" means the comma or minus sign is present. Dots are not
                    ' checked here and go on to the decimal handling below.
                    If InStr(txtOffset.Text, ",") <> Nothing Or InStr(txtOffset.Text, "-") <> Nothing Then
                        ErrWarning.SetError(txtOffset, "Value entered must be in a correct format it cannot have , . or a negative number ")
                        Exit Sub
                    End If
                    ' The cap of 4 characters means "12.34", which the DualSG path accepts, is
                    ' rejected here. Inputs such as "12.5" still give "1250".
                    If txtOffset.Text.Length > 0 And txtOffset.Text.Length <= 4 Then
                        Dim TotValue As Integer
                        TotValue = If(IsNumeric(txtOffset.Text), Int(CDbl(txtOffset.Text)), -1)
                        Select Case TotValue
                            Case 0 To 9
                                If txtOffset.Text.Contains(".") Then
                                    OffsetFString = Format(CDbl(txtOffset.Text) * 100, "0000")
                                Else
                                    OffsetFString = "0" & txtOffset.Text & "00"
                                End If
                            Case 10 To 99
                                If txtOffset.Text.Contains(".") Then
                                    OffsetFString = txtOffset.Text.Replace(".", "")
                                    If OffsetFString.Length < 4 Then
                                        OffsetFString = txtOffset.Text.Replace(".", "") & "0"
                                    End If
                                Else
                                    OffsetFString = txtOffset.Text & "00"
                                End If
                            Case 99 To 9999
                                OffsetFString = txtOffset.Text.PadLeft(4, "0")
                            Case Else
                                ErrWarning.SetError(txtOffset, "Value entered must be in a correct format")
                                Exit Sub
                        End Select
                    Else
                        ErrWarning.SetError(txtOffset, "Value entered must be in a correct format")
                        Exit Sub
                    End If
                    Dim OffsetString As String = "<@:L" & GageID & "15<OFFSET,F," & OffsetFString & ">"
                    wirelessArray(9) = OffsetFString
                    serialCOMDiscover.WriteLine(OffsetString)
                    ErrWarning.Clear()
                Else
                    ' Unlike the label, an empty offset box here stops the upload before span or
                    ' any later command is sent.
                    ErrWarning.SetError(txtOffset, "Value entered must be less than equal to 4 characteristics")
                    Exit Sub
                End If
                If txtSpan.Text <> String.Empty Then
                    ' Same comma and minus check as the offset, applied before the span's numeric
                    ' parse.
                    If InStr(txtSpan.Text, ",") <> Nothing Or InStr(txtSpan.Text, "-") <> Nothing Then
                        ErrWarning.SetError(txtSpan, "Value entered must be in a correct format it cannot have , . or a negative number ")
                        Exit Sub
                    End If
                    ' The encoding matches the DualSG span: "7" becomes "0700", "12.5" becomes
                    ' "1250" and "250" becomes "0250".
                    If txtSpan.Text.Length > 0 And txtSpan.Text.Length <= 4 Then
                        Dim TotValue As Integer
                        TotValue = If(IsNumeric(txtSpan.Text), Int(CDbl(txtSpan.Text)), -1)
                        Select Case TotValue
                            Case 0 To 9
                                If txtSpan.Text.Contains(".") Then
                                    SpanFString = Format(CDbl(txtSpan.Text) * 100, "0000")
                                Else
                                    SpanFString = "0" & txtSpan.Text & "00"
                                End If
                            Case 10 To 99
                                SpanFString = Format(CDbl(txtSpan.Text) * 100, "0000")
                            Case 99 To 9999
                                SpanFString = txtSpan.Text.PadLeft(4, "0")
                            Case Else
                                ErrWarning.SetError(txtSpan, "Value entered must be in a correct format")
                                Exit Sub
                        End Select
                    Else
                        ErrWarning.SetError(txtSpan, "Value entered must be in a correct format")
                        Exit Sub
                    End If
                    Dim SpanString As String = "<@:L" & GageID & "13<SPAN,F," & SpanFString & ">"
                    wirelessArray(8) = SpanFString
                    serialCOMDiscover.WriteLine(SpanString)
                    ErrWarning.Clear()
                Else
                    ' An empty span box stops the upload, but the label and offset commands have
                    ' already gone out.
                    ErrWarning.SetError(txtSpan, "Value entered must be less than equal to 4 characteristics")
                    Exit Sub
                End If

                If Unit_State_Switch = True Then
                    GageCommand = "<@:L" & GageID & "08<GAGE,1>"
                    serialCOMDiscover.WriteLine(GageCommand)
                    Unit_State_Switch = False
                End If

                If Buzzer_State_Switch = True Then
                    GageCommand = "<@:L" & GageID & "08<GAGE,2>"
                    serialCOMDiscover.WriteLine(GageCommand)
                    Buzzer_State_Switch = False
                End If

                If Signs_State_Switch = True Then
                    GageCommand = "<@:L" & GageID & "08<GAGE,4>"
                    serialCOMDiscover.WriteLine(GageCommand)
                    Signs_State_Switch = False
                End If
                ' The push-button mode is sent on every SG upload that gets this far, whether or
                ' not the box changed. The payloads "<PB,I>" and "<PB,N>" are both 6 characters.
                If chkPushReverse.Checked = True Then
                    PB_State = "<@:L" & GageID & "06<PB,I>"
                    serialCOMDiscover.WriteLine(PB_State)
                Else
                    PB_State = "<@:L" & GageID & "06<PB,N>"
                    serialCOMDiscover.WriteLine(PB_State)
                End If
                If txtGageTimeOut.Text <> String.Empty Then
                    ' Accepts one character or text starting with "0". CInt runs here without an
                    ' IsNumeric check, so text such as "0a" throws and ends in the Catch's failure
                    ' message.
                    If txtGageTimeOut.Text.Length = 1 Or txtGageTimeOut.Text.StartsWith("0") Then
                        Dim GageTimeOut As Integer
                        ' "010" converts to 10 and is refused, so only 0 to 9 get through, keeping
                        ' the "<TIMEOUT,n>" payload at 11 characters. Case 10 and Case Else show
                        ' the same error.
                        Select Case CInt(txtGageTimeOut.Text)
                            Case 0 To 9
                                GageTimeOut = CInt(txtGageTimeOut.Text)
                            Case 10
                                ErrWarning.SetError(txtGageTimeOut, "Value entered must be in example format 3 is equal to 3 minutes and cannot be larger than 10")
                                Exit Sub
                            Case Else
                                ErrWarning.SetError(txtGageTimeOut, "Value entered must be in example format 3 is equal to 3 minutes and cannot be larger than 10")
                                Exit Sub
                        End Select
                        TimeString = "<@:L" & GageID & "11<TIMEOUT," & GageTimeOut & ">"
                        serialCOMDiscover.WriteLine(TimeString)
                        ' Only this SG path records the timeout in wirelessArray(13). The DualSG
                        ' path sends a timeout but stores nothing.
                        wirelessArray(13) = GageTimeOut
                        ErrWarning.Clear()
                    Else
                        ErrWarning.SetError(txtGageTimeOut, "Value entered must be in example format 3 is equal to 3 minutes")
                        Exit Sub
                    End If
                End If
                ' Same completion steps as the DualSG path, reached only when every check passed.
                UpdatedGaugeComplete = True
                MessageBox.Show("Parameter Upload Complete. Please Exit Screen to Commit Changes.", "Upload to Mobile Device Successful")
                _GaugeUpdated = True
                rdoZeroPosition.Checked = False
                _Updated_Gauge = True
            End If

        Catch Err As Exception
            ' Any exception thrown in either branch ends the upload here. Commands written before
            ' the exception stay sent, and the completion flags stay as they were.
            MessageBox.Show("Parameter Upload Failed. Please re-send changes.", "Upload to Mobile Device Failed")
        End Try
    End Sub

    ''' <summary>
    ''' Acts only when wirelessArray(3) contains "200"; otherwise the click does nothing. There is
    ''' no Try block, so an exception from a serial write leaves this handler. Offset and span are
    ''' both checked before either is sent, so a bad span also holds back the offset, though the
    ''' label may already be out.
    ''' </summary>
    Private Sub btnProbeUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProbeUpdate.Click
        If wirelessArray(3).Contains("200") Then
            Dim OffsetFString As String
            Dim SpanFString As String
            Dim ProbeTimeString As String
            Dim GageCommand As String

            ' Same 7-character rule as the gauge label, because the "12" count fixes the payload
            ' length. An empty probe label sends nothing and is not an error.
            If txtProbeLabel.Text <> String.Empty Then
                If txtProbeLabel.Text.Length = 7 Then
                    Dim GLString As String

                    GLString = "<@:L" & GageID & "12<GL," & txtProbeLabel.Text & ">"
                    serialCOMDiscover.WriteLine(GLString)
                    ErrWarning.Clear()
                Else
                    ErrWarning.SetError(txtProbeLabel, "Value entered must be less then equal to 7 characteristics")
                    Exit Sub
                End If
            End If
            ' Uses the same four-digit encoding as the gauge offset with a 4-character cap: "7"
            ' becomes "0700", "12.5" becomes "1250" and "250" becomes "0250".
            If txtProbeOffset.Text.Length > 0 And txtProbeOffset.Text.Length <= 4 Then
                Dim TotValue As Integer
                TotValue = If(IsNumeric(txtProbeOffset.Text), Int(CDbl(txtProbeOffset.Text)), -1)
                Select Case TotValue
                    Case 0 To 9
                        If txtProbeOffset.Text.Contains(".") Then
                            OffsetFString = Format(CDbl(txtProbeOffset.Text) * 100, "0000")
                        Else
                            OffsetFString = "0" & txtProbeOffset.Text & "00"
                        End If
                    Case 10 To 99
                        If txtProbeOffset.Text.Contains(".") Then
                            OffsetFString = txtProbeOffset.Text.Replace(".", "")
                            If OffsetFString.Length < 4 Then
                                OffsetFString = txtProbeOffset.Text.Replace(".", "") & "0"
                            End If
                        Else
                            OffsetFString = txtProbeOffset.Text & "00"
                        End If
                    Case 99 To 9999
                        OffsetFString = txtProbeOffset.Text.PadLeft(4, "0")
                    Case Else
                        ErrWarning.SetError(txtProbeOffset, "Value entered must be in a correct format")
                        Exit Sub
                End Select
            Else
                ErrWarning.SetError(txtProbeOffset, "Value entered must be in a correct format")
                Exit Sub
            End If

            ' "45" becomes "4500", "12.5" becomes "1250" and "7" becomes "0700".
            If txtProbeSpan.Text.Length > 0 And txtProbeSpan.Text.Length <= 4 Then
                Dim TotValue As Integer
                TotValue = If(IsNumeric(txtProbeSpan.Text), Int(CDbl(txtProbeSpan.Text)), -1)
                Select Case TotValue
                    Case 0 To 9
                        If txtProbeSpan.Text.Contains(".") Then
                            SpanFString = Format(CDbl(txtProbeSpan.Text) * 100, "0000")
                        Else
                            SpanFString = "0" & txtProbeSpan.Text & "00"
                        End If
                    Case 10 To 99
                        SpanFString = Format(CDbl(txtProbeSpan.Text) * 100, "0000")
                    Case 99 To 9999
                        SpanFString = txtProbeSpan.Text.PadLeft(4, "0")
                    Case Else
                        ErrWarning.SetError(txtProbeSpan, "Value entered must be in a correct format")
                        Exit Sub
                End Select
            Else
                ErrWarning.SetError(txtProbeSpan, "Value entered must be in a correct format")
                Exit Sub
            End If
            ' Both values are known to be valid at this point, so the offset and span commands go
            ' out back to back, into wirelessArray slots 9 and 8.
            Dim OffsetString As String = "<@:L" & GageID & "15<OFFSET,F," & OffsetFString & ">"
            wirelessArray(9) = OffsetFString
            serialCOMDiscover.WriteLine(OffsetString)
            ErrWarning.Clear()

            Dim SpanString As String = "<@:L" & GageID & "13<SPAN,F," & SpanFString & ">"
            wirelessArray(8) = SpanFString
            serialCOMDiscover.WriteLine(SpanString)
            ErrWarning.Clear()

            ' Only the unit, buzzer and signs flags are sent from this handler.
            ' Signs_State_SwitchSG_B_Axis and the push-button mode are not touched.
            If Unit_State_Switch = True Then
                GageCommand = "<@:L" & GageID & "08<GAGE,1>"
                serialCOMDiscover.WriteLine(GageCommand)
                Unit_State_Switch = False
            End If

            If Buzzer_State_Switch = True Then
                GageCommand = "<@:L" & GageID & "08<GAGE,2>"
                serialCOMDiscover.WriteLine(GageCommand)
                Buzzer_State_Switch = False
            End If

            If Signs_State_Switch = True Then
                GageCommand = "<@:L" & GageID & "08<GAGE,4>"
                serialCOMDiscover.WriteLine(GageCommand)
                Signs_State_Switch = False
            End If

            ' Follows the DualSG timeout rule: one digit or a leading "0", numeric and no more
            ' than 9. IsNumeric is checked before CInt through AndAlso. The timeout is not stored
            ' in wirelessArray.
            If txtProbeTimeOut.Text <> String.Empty Then
                If (txtProbeTimeOut.Text.Length = 1 Or txtProbeTimeOut.Text.StartsWith("0")) And IsNumeric(txtProbeTimeOut.Text) AndAlso CInt(txtProbeTimeOut.Text) <= 9 Then
                    Dim ProbeTimeOut As Integer
                    ProbeTimeOut = CInt(txtProbeTimeOut.Text)
                    ProbeTimeString = "<@:L" & GageID & "11<TIMEOUT," & ProbeTimeOut & ">"
                    serialCOMDiscover.WriteLine(ProbeTimeString)
                    ErrWarning.Clear()
                Else
                    ErrWarning.SetError(txtProbeTimeOut, "Value entered must be in example format 3 is equal to 3 minutes")
                    Exit Sub
                End If
            End If
            ' Sets the same completion flags as btnUpdate_Click, so the rest of the form cannot
            ' tell which handler finished the upload.
            UpdatedGaugeComplete = True
            MessageBox.Show("Parameter Upload Complete. Please Exit Screen to Commit Changes.", "Upload to Mobile Device Successful")
            _GaugeUpdated = True
            rdoZeroPosition.Checked = False
            _Updated_Gauge = True

        End If
    End Sub
End Class
