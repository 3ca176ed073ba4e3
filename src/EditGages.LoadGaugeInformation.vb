' Fills this form's gauge settings from a parameter reply that is already split into
' Module1.wirelessArray, or into Module1.WirelessArrayGWHIZ for G-WHIZ gauges.
' LoadGaugeInformation picks one branch by looking for text in the model string at element 3,
' turns the configuration character in element 6 into single bits in ConfigurationByteArray, sets
' the unit, audio and sign radio buttons from those bits, and shows offsets and spans divided by
' 100. The DualSG branch also sends a battery query on Module1.serialCOMDiscover and keeps the raw
' reply in WirelessBATT_DualSG. The G-WHIZ branch sets combo boxes and checkboxes from letter
' codes and digit strings, then calls DetermineGWHIZStructure on GridSpread. If any step throws,
' the Catch block closes the serial port, returns the user to frmSearch with a red status and
' closes this form.
Option Explicit On
Imports System
Imports System.Threading
Imports System.IO.Ports
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Partial Public Class EditGages
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each index must exist before this runs: the two-axis gauges read wirelessArray up to element
    ''' 18, and G-WHIZ reads WirelessArrayGWHIZ up to element 25. A shorter array throws
    ''' IndexOutOfRangeException, which ends up in the Catch block.
    ''' </summary>
    Private Sub LoadGaugeInformation()
        ' Load menu based on gauge type selected
        Dim bitIndex As Integer
        ' configByte holds the decoded configuration character as a number, and bitMask steps
        ' through 1, 2, 4 … 128 to test one bit per pass.
        Dim configByte As Byte, bitMask As Integer
        ' The loop clears cnvrtBin2Dec on every pass, so it only ever holds one digit, "0" or "1",
        ' before CInt turns it into the stored bit.
        Dim cnvrtBin2Dec As String
        ' The branches are tested in this order, and the order matters: "DualSG" also contains
        ' "SG", so DualSG must come before SG. A model holding both "SG" and "200" takes the SG
        ' branch, and G-WHIZ is reached only when element 3 matches none of the earlier texts.
        Try

            '@:I106<MODE:A4,B5><UNIT:B6><SPAN:T1234,L1234><OFFSET:Z123,D123><SPAN:L891><OFFSET:Z12><TIMEOUT:5000>

            If Module1.wirelessArray(3).Contains("DualSG") Then
                ' Set Prov ID
                txtGaugeModel.Text = Module1.wirelessArray(3)
                txtWGID.Text = Module1.wirelessArray(4)
                txtGaugeLabel.Text = Module1.wirelessArray(5)
                txtGaugeModel.Enabled = False
                txtGaugeLabel.Enabled = False
                ' Enables trmReadings for this gauge; the Catch block turns it off again if
                ' loading fails.
                trmReadings.Enabled = True

                ' The mapping is inverted: the box is checked only when element 7 is exactly
                ' "FALSE", and any other text leaves it unchecked.
                If Module1.wirelessArray(7) = "FALSE" Then
                    chkPushReverse.Checked = True
                Else
                    chkPushReverse.Checked = False
                End If

                ' Determine Configuration Bytes and compare to Configuration Byte
                ' Figure out Raw Data reading Mode
                If Module1.wirelessArray(3).Contains("DualSG") Then
                    ' Turns the one-character element into a hex literal string through its
                    ' character code. For example "A" gives Asc 65, Hex "41", then "&H41". Element
                    ' 6 is overwritten, so any later read of it sees the "&H" text, not the
                    ' original character.
                    Module1.wirelessArray(6) = "&H" & Hex(Asc(Module1.wirelessArray(6)))
                    bitIndex = 0
                    ' CByte parses the "&H41" literal back to 65. A character code above 255
                    ' overflows Byte and sends control to the Catch block.
                    configByte = CByte(Module1.wirelessArray(6))
                    bitMask = 1
                    cnvrtBin2Dec = ""
                    ' Each pass tests one bit with the mask in bitMask (1, 2, 4, ...) and stores 0
                    ' or 1 at the same index. For 65 (binary 01000001), indexes 0 and 6 get 1 and
                    ' the rest get 0.
                    While bitMask <= 128
                        ' Determine Binary Value for the 8 bits.
                        'reset the string (for the next byte ie iByte2)
                        cnvrtBin2Dec = String.Empty
                        'if first bit set to 1 then add 1 to the string
                        If (configByte And bitMask) Then
                            cnvrtBin2Dec = "1" & cnvrtBin2Dec
                            ' The bit number and the array index are the same, so
                            ' ConfigurationByteArray(0) is mask 1 and ConfigurationByteArray(3) is
                            ' mask 8.
                            ConfigurationByteArray(bitIndex) = CInt(cnvrtBin2Dec)
                        Else
                            'if first bit not set to 1 then add 0 to the string
                            cnvrtBin2Dec = "0" & cnvrtBin2Dec
                            ConfigurationByteArray(bitIndex) = CInt(cnvrtBin2Dec)
                        End If
                        ' Doubling moves the mask to the next bit; the loop ends after the mask 128,
                        ' so the eight bits are read.
                        bitMask = bitMask + bitMask
                        bitIndex = bitIndex + 1
                    End While

                    If configByte And 32768 Then
                        cnvrtBin2Dec = "1" & cnvrtBin2Dec
                    Else
                        cnvrtBin2Dec = "0" & cnvrtBin2Dec
                    End If
                End If

                ' Load Variables
                ' ********************************************************************************
                ' Unit
                If ConfigurationByteArray(0) = 1 Then
                    ' Bit 0 set means millimetres. Because of the And Not, the assignment yields
                    ' True only while the Inches button is unchecked, and the same pattern is used
                    ' for every radio pair below.
                    rdoUnitMM.Checked = (True And (Not rdoUnitInches.Checked))
                Else
                    rdoUnitInches.Checked = (True And (Not rdoUnitMM.Checked))
                End If
                ' Audio
                If ConfigurationByteArray(1) = 1 Then
                    rdoAudioON.Checked = (True And (Not rdoAudioOFF.Checked))
                Else
                    rdoAudioOFF.Checked = (True And (Not rdoAudioON.Checked))
                End If
                ' Sign 
                If ConfigurationByteArray(2) = 1 Then
                    rdoPositiveSign.Checked = (True And (Not rdoNegativeSign.Checked))
                Else
                    rdoNegativeSign.Checked = (True And (Not rdoPositiveSign.Checked))
                End If
                ' Invert B-Axis (SGB Only)
                If ConfigurationByteArray(3) = 1 Then
                    rdoInvert_B_Axis_Plus.Checked = (True And (Not rdoInvert_B_Axis_Neg.Checked))
                Else
                    rdoInvert_B_Axis_Neg.Checked = (True And (Not rdoInvert_B_Axis_Plus.Checked))
                End If

                txtOffset.Text = Module1.wirelessArray(9)
                txtOffset.Text = (Convert.ToDouble(Module1.wirelessArray(9)) / 100).ToString
                ' Element 14 carries the second-axis (SGB) offset, scaled by 100 in the same way
                ' as element 9.
                txtOffsetSGB.Text = Module1.wirelessArray(14)
                txtOffsetSGB.Text = (Convert.ToDouble(Module1.wirelessArray(14)) / 100).ToString

                txtSpan.Text = Module1.wirelessArray(8)
                txtSpan.Text = (Convert.ToDouble(Module1.wirelessArray(8)) / 100).ToString

                ' On the two-axis models the timeout sits at element 18, because elements 13 and
                ' 14 hold second-axis values; the single-axis branches read it from element 13.
                txtGageTimeOut.Text = Module1.wirelessArray(18)

                ' After the controls are filled, all four switch fields for this model are cleared
                ' together.
                Buzzer_State_Switch = False
                Unit_State_Switch = False
                Signs_State_SwitchSG_B_Axis = False
                Signs_State_Switch = False

                ' Ask for Battery State. Needed for Updating Grid or Siganl Strength
                Thread.Sleep(150)
                ' GageID is inserted into the query text; for a GageID of "12" the port is sent
                ' "<@:L1206<BATT>".
                Module1.serialCOMDiscover.Write("<@:L" & GageID & "06<BATT>")
                ' ReadExisting returns only what has already reached the input buffer, so this
                ' fixed 300 ms wait is all the time the gauge gets to answer. A late reply leaves
                ' WirelessBATT_DualSG partly filled or empty.
                Thread.Sleep(300)
                WirelessBATT_DualSG = Module1.serialCOMDiscover.ReadExisting()


            ElseIf Module1.wirelessArray(3).Contains("SG") Then
                ' Set Prov ID

                'Getting Probe array info 
                txtGaugeModel.Text = Module1.wirelessArray(3)
                txtWGID.Text = Module1.wirelessArray(4)
                txtGaugeLabel.Text = Module1.wirelessArray(5)
                txtGaugeModel.Enabled = False
                ' Same setup as DualSG, but the SG branch sends no battery query and has no
                ' second-axis offset or sign.
                trmReadings.Enabled = True
                txtGaugeLabel.Enabled = False

                If Module1.wirelessArray(7) = "FALSE" Then
                    chkPushReverse.Checked = True
                Else
                    chkPushReverse.Checked = False
                End If

                ' Determine Configuration Bytes and compare to Configuration Byte
                ' Figure out Raw Data reading Mode
                If Module1.wirelessArray(3).Contains("200") Or Module1.wirelessArray(3).Contains("SG") Then

                    ' The inner test is always true here, since this branch is entered only when
                    ' element 3 contains "SG". The decoding is the same as the DualSG branch.
                    Module1.wirelessArray(6) = "&H" & Hex(Asc(Module1.wirelessArray(6)))


                    bitIndex = 0

                    ' As above, CByte throws into the Catch block if the character code is above
                    ' 255.
                    configByte = CByte(Module1.wirelessArray(6))

                    bitMask = 1
                    cnvrtBin2Dec = ""
                    While bitMask <= 128
                        ' Determine Binary Value for the 8 bits.
                        'reset the string (for the next byte ie iByte2)
                        cnvrtBin2Dec = String.Empty
                        'if first bit set to 1 then add 1 to the string
                        If (configByte And bitMask) Then
                            cnvrtBin2Dec = "1" & cnvrtBin2Dec
                            ConfigurationByteArray(bitIndex) = CInt(cnvrtBin2Dec)
                        Else
                            'if first bit not set to 1 then add 0 to the string
                            cnvrtBin2Dec = "0" & cnvrtBin2Dec
                            ConfigurationByteArray(bitIndex) = CInt(cnvrtBin2Dec)
                        End If
                        bitMask = bitMask + bitMask
                        bitIndex = bitIndex + 1
                    End While

                    If configByte And 32768 Then
                        cnvrtBin2Dec = "1" & cnvrtBin2Dec
                    Else
                        cnvrtBin2Dec = "0" & cnvrtBin2Dec
                    End If
                End If

                ' Load Variables
                ' ********************************************************************************
                ' Unit
                If ConfigurationByteArray(0) = 1 Then
                    rdoUnitMM.Checked = (True And (Not rdoUnitInches.Checked))
                Else
                    rdoUnitInches.Checked = (True And (Not rdoUnitMM.Checked))
                End If
                ' Audio
                If ConfigurationByteArray(1) = 1 Then
                    rdoAudioON.Checked = (True And (Not rdoAudioOFF.Checked))
                Else
                    rdoAudioOFF.Checked = (True And (Not rdoAudioON.Checked))
                End If
                ' Sign 
                If ConfigurationByteArray(2) = 1 Then
                    rdoPositiveSign.Checked = (True And (Not rdoNegativeSign.Checked))
                Else
                    rdoNegativeSign.Checked = (True And (Not rdoPositiveSign.Checked))
                End If

                ' Single-axis layout: offset is at element 9 and span at element 8, both divided
                ' by 100; there is no element 14 value.
                txtOffset.Text = (Convert.ToDouble(Module1.wirelessArray(9)) / 100).ToString
                txtSpan.Text = (Convert.ToDouble(Module1.wirelessArray(8)) / 100).ToString
                ' Here the timeout comes from element 13, and it is copied as raw text without
                ' scaling.
                txtGageTimeOut.Text = Module1.wirelessArray(13)

                ' Only three switches exist for a single-axis gauge, so no B-axis switch is reset.
                Buzzer_State_Switch = False
                Unit_State_Switch = False
                Signs_State_Switch = False

            ElseIf Module1.wirelessArray(3).Contains("200") Then
                ' Reached only when the model has "200" but not "SG". It fills the separate probe
                ' controls and leaves chkPushReverse and the label box as they are.
                txtProbeModel.Text = Module1.wirelessArray(3)
                txtProbeWGID.Text = Module1.wirelessArray(4)
                txtProbeLabel.Text = Module1.wirelessArray(5)
                txtProbeModel.Enabled = False
                trmReadings.Enabled = True

                ' Determine Configuration Bytes and compare to Configuration Byte
                ' Figure out Raw Data reading Mode
                If Module1.wirelessArray(3).Contains("200") Or Module1.wirelessArray(3).Contains("SG") Then

                    ' Decoded in the same way as the SG branch; the inner test is always true
                    ' because the branch already requires "200".
                    Module1.wirelessArray(6) = "&H" & Hex(Asc(Module1.wirelessArray(6)))

                    bitIndex = 0

                    configByte = CByte(Module1.wirelessArray(6))

                    bitMask = 1
                    cnvrtBin2Dec = ""
                    While bitMask <= 128
                        ' Determine Binary Value for the 8 bits.
                        'reset the string (for the next byte ie iByte2)
                        cnvrtBin2Dec = String.Empty
                        'if first bit set to 1 then add 1 to the string
                        If (configByte And bitMask) Then
                            cnvrtBin2Dec = "1" & cnvrtBin2Dec
                            ConfigurationByteArray(bitIndex) = CInt(cnvrtBin2Dec)
                        Else
                            'if first bit not set to 1 then add 0 to the string
                            cnvrtBin2Dec = "0" & cnvrtBin2Dec
                            ConfigurationByteArray(bitIndex) = CInt(cnvrtBin2Dec)
                        End If
                        bitMask = bitMask + bitMask
                        bitIndex = bitIndex + 1
                    End While

                    If configByte And 32768 Then
                        cnvrtBin2Dec = "1" & cnvrtBin2Dec
                    Else
                        cnvrtBin2Dec = "0" & cnvrtBin2Dec
                    End If
                End If

                ' Load Variables
                ' ********************************************************************************
                ' Unit
                If ConfigurationByteArray(0) = 1 Then
                    ' The probe radio pairs are driven by bits 0–2, the same bits as the SG
                    ' branch, but they act on the probe controls.
                    rdoProbeUnitMM.Checked = (True And (Not rdoProbeUnitInches.Checked))
                Else
                    rdoProbeUnitInches.Checked = (True And (Not rdoProbeUnitMM.Checked))
                End If
                ' Audio
                If ConfigurationByteArray(1) = 1 Then
                    rdoProbeAudioON.Checked = (True And (Not rdoProbeAudioOFF.Checked))
                Else
                    rdoProbeAudioOFF.Checked = (True And (Not rdoProbeAudioON.Checked))
                End If
                ' Sign 
                If ConfigurationByteArray(2) = 1 Then
                    rdoProbePositiveSign.Checked = (True And (Not rdoProbeNegativeSign.Checked))
                Else
                    rdoProbeNegativeSign.Checked = (True And (Not rdoProbePositiveSign.Checked))
                End If

                ' Same element layout as a single-axis SG gauge: element 9 for offset, element 8
                ' for span, element 13 for timeout.
                txtProbeOffset.Text = (Convert.ToDouble(Module1.wirelessArray(9)) / 100).ToString
                txtProbeSpan.Text = (Convert.ToDouble(Module1.wirelessArray(8)) / 100).ToString
                txtProbeTimeOut.Text = Module1.wirelessArray(13)

                Buzzer_State_Switch = False
                Unit_State_Switch = False
                Signs_State_Switch = False

            ElseIf Module1.wirelessArray(3).Contains("TP") Then


                ' The TP branch has two sign axes, A and B, plus a calculation flag, and all of
                ' them come from the same decoded character.
                txtTPModel.Enabled = False
                trmReadings.Enabled = True

                txtTPModel.Enabled = False

                txtTPModel.Text = Module1.wirelessArray(3)
                txtTPWGID.Text = Module1.wirelessArray(4)
                txtTPLabel.Text = Module1.wirelessArray(5)

                'Determine Configuration Bytes And compare To Configuration Byte
                'Figure out Raw Data reading Mode
                If Module1.wirelessArray(3).Contains("TP") Then

                    ' Converted from character to hex literal to byte in the same way as the
                    ' branches above.
                    Module1.wirelessArray(6) = "&H" & Hex(Asc(Module1.wirelessArray(6)))


                    bitIndex = 0

                    configByte = CByte(Module1.wirelessArray(6))

                    bitMask = 1
                    cnvrtBin2Dec = ""
                    While bitMask <= 128
                        ' Determine Binary Value for the 8 bits.
                        'reset the string (for the next byte ie iByte2)
                        cnvrtBin2Dec = String.Empty
                        'if first bit set to 1 then add 1 to the string
                        If (configByte And bitMask) Then
                            cnvrtBin2Dec = "1" & cnvrtBin2Dec
                            ConfigurationByteArray(bitIndex) = CInt(cnvrtBin2Dec)
                        Else
                            'if first bit not set to 1 then add 0 to the string
                            cnvrtBin2Dec = "0" & cnvrtBin2Dec
                            ConfigurationByteArray(bitIndex) = CInt(cnvrtBin2Dec)
                        End If
                        bitMask = bitMask + bitMask
                        bitIndex = bitIndex + 1
                    End While

                    If configByte And 32768 Then
                        cnvrtBin2Dec = "1" & cnvrtBin2Dec
                    Else
                        cnvrtBin2Dec = "0" & cnvrtBin2Dec
                    End If
                End If

                'Unit
                If ConfigurationByteArray(0) = 1 Then
                    ' Bits 0 and 1 are unit and audio; bit 2 is the A-axis sign and bit 3 the
                    ' B-axis sign.
                    rdoTPUnitsMM.Checked = (True And (Not rdoTPUnitInches.Checked))
                Else
                    rdoTPUnitInches.Checked = (True And (Not rdoTPUnitsMM.Checked))
                End If
                'Audio
                If ConfigurationByteArray(1) = 1 Then
                    rdoTPAudioON.Checked = (True And (Not rdoTPAudioOFF.Checked))
                Else
                    rdoTPAudioOFF.Checked = (True And (Not rdoTPAudioON.Checked))
                End If
                'Sign_A 
                If ConfigurationByteArray(2) = 1 Then
                    rdoTPPositiveSign_A.Checked = (True And (Not rdoTPNegativeSign_A.Checked))
                Else
                    rdoTPNegativeSign_A.Checked = (True And (Not rdoTPPositiveSign_A.Checked))
                End If
                'Sign_B 
                If ConfigurationByteArray(3) = 1 Then
                    rdoTPPositiveSign_B.Checked = (True And (Not rdoTPNegativeSign_B.Checked))
                Else
                    rdoTPNegativeSign_B.Checked = (True And (Not rdoTPPositiveSign_B.Checked))
                End If

                'EX.@:Ixxx<MODE:A4,B5><UNIT:B6><SPAN:T1234,L1234><OFFSET:Z123,D123><SPAN:L891><OFFSET:Z12><TIMEOUT:5000><COMPUTE:7><POLLTIMER:1000>
                ' TP Calculation
                If ConfigurationByteArray(5) = 1 Then
                    ' Bit 5 (mask 32) turns the TP calculation on. Bit 4 is not read by this
                    ' branch.
                    chkTPCalcActive.Checked = True
                    ' ActivateTPCalculation is always set to match chkTPCalcActive, so the
                    ' checkbox and the field agree after loading.
                    ActivateTPCalculation = True
                Else
                    chkTPCalcActive.Checked = False
                    ActivateTPCalculation = False
                End If

                ' TP layout: A offset at 9, B offset at 14, A span at 8, B span at 13, each
                ' divided by 100, with the timeout at 18.
                txtTPOffsetA.Text = Module1.wirelessArray(9)
                txtTPOffsetA.Text = (Convert.ToDouble(Module1.wirelessArray(9)) / 100).ToString
                txtTPOffsetB.Text = Module1.wirelessArray(14)
                txtTPOffsetB.Text = (Convert.ToDouble(Module1.wirelessArray(14)) / 100).ToString

                txtTPASpan.Text = Module1.wirelessArray(8)
                txtTPASpan.Text = (Convert.ToDouble(Module1.wirelessArray(8)) / 100).ToString
                txtTPBSpan.Text = Module1.wirelessArray(13)
                txtTPBSpan.Text = (Convert.ToDouble(Module1.wirelessArray(13)) / 100).ToString


                txtTPTimeOut.Text = Module1.wirelessArray(18)

                Buzzer_State_Switch = False
                Unit_State_Switch = False
                ' TP keeps separate A-axis and B-axis sign switches instead of the single
                ' Signs_State_Switch.
                Signs_State_Switch_A_Axis = False
                Signs_State_Switch_B_Axis = False


            ElseIf Module1.wirelessArray(3).Contains("241") Then 'FGModel

                ' Reached only when the model contains "241" and none of "DualSG", "SG", "200" or
                ' "TP".
                txtFGModel.Text = Module1.wirelessArray(3) 'FGModel
                txtFGWGID.Text = Module1.wirelessArray(4)
                txtFGLabel.Text = Module1.wirelessArray(5)
                txtTPModel.Enabled = False
                trmReadings.Enabled = True
                txtFGModel.Enabled = False


                ' Determine Configuration Bytes and compare to Configuration Byte
                ' Figure out Raw Data reading Mode
                If Module1.wirelessArray(3).Contains("241") Then ' FGModel

                    ' The configuration character is decoded here in the same way as in the other
                    ' branches.
                    Module1.wirelessArray(6) = "&H" & Hex(Asc(Module1.wirelessArray(6)))
                    bitIndex = 0
                    configByte = CByte(Module1.wirelessArray(6))
                    bitMask = 1
                    cnvrtBin2Dec = ""
                    While bitMask <= 128
                        ' Determine Binary Value for the 8 bits.
                        'reset the string (for the next byte ie iByte2)
                        cnvrtBin2Dec = String.Empty
                        'if first bit set to 1 then add 1 to the string
                        If (configByte And bitMask) Then
                            cnvrtBin2Dec = "1" & cnvrtBin2Dec
                            ConfigurationByteArray(bitIndex) = CInt(cnvrtBin2Dec)
                        Else
                            'if first bit not set to 1 then add 0 to the string
                            cnvrtBin2Dec = "0" & cnvrtBin2Dec
                            ConfigurationByteArray(bitIndex) = CInt(cnvrtBin2Dec)
                        End If
                        bitMask = bitMask + bitMask
                        bitIndex = bitIndex + 1
                    End While

                    If configByte And 32768 Then
                        cnvrtBin2Dec = "1" & cnvrtBin2Dec
                    Else
                        cnvrtBin2Dec = "0" & cnvrtBin2Dec
                    End If
                End If


                ' Load Variables
                ' ********************************************************************************
                ' Unit
                If ConfigurationByteArray(0) = 1 Then
                    rdoFGUnitsMM.Checked = (True And (Not rdoFGUnitInches.Checked))
                Else
                    rdoFGUnitInches.Checked = (True And (Not rdoFGUnitsMM.Checked))
                End If
                ' Audio
                If ConfigurationByteArray(1) = 1 Then
                    rdoFGAudioON.Checked = (True And (Not rdoFGAudioOff.Checked))
                Else
                    rdoFGAudioOff.Checked = (True And (Not rdoFGAudioON.Checked))
                End If
                ' Sign Flush
                If ConfigurationByteArray(2) = 1 Then
                    ' Bit 2 sets the flush sign and bit 3 sets the gap sign.
                    rdoFlushPositiveSign.Checked = (True And (Not rdoFlushNegativeSign.Checked))
                Else
                    rdoFlushNegativeSign.Checked = (True And (Not rdoFlushPositiveSign.Checked))
                End If
                ' Sign Gap
                If ConfigurationByteArray(3) = 1 Then
                    rdoGapPositiveSign.Checked = (True And (Not rdoGapNegativeSign.Checked))
                Else
                    rdoGapNegativeSign.Checked = (True And (Not rdoGapPositiveSign.Checked))
                End If

                ' Flush values use elements 9 (offset) and 8 (span), and gap values use 14
                ' (offset) and 13 (span), all divided by 100; for example "250" is shown as 2.5.
                txtOffsetFlush.Text = Module1.wirelessArray(9)
                txtOffsetFlush.Text = (Convert.ToDouble(Module1.wirelessArray(9)) / 100).ToString
                txtOffsetGap.Text = Module1.wirelessArray(14)
                txtOffsetGap.Text = (Convert.ToDouble(Module1.wirelessArray(14)) / 100).ToString

                txtFlushSpan.Text = Module1.wirelessArray(8)
                txtFlushSpan.Text = (Convert.ToDouble(Module1.wirelessArray(8)) / 100).ToString
                txtGapSpan.Text = Module1.wirelessArray(13)
                txtGapSpan.Text = (Convert.ToDouble(Module1.wirelessArray(13)) / 100).ToString

                ' The timeout is at element 18, matching the other two-axis layouts.
                txtFGTimeOut.Text = Module1.wirelessArray(18)


                Buzzer_State_Switch = False
                Unit_State_Switch = False
                ' Flush and gap each have their own sign switch, and both are cleared here.
                Signs_State_Switch_Flush = False
                Signs_State_Switch_Gap = False

            ElseIf Module1.wirelessArray(9).Contains("G-WHIZ") Then

                bitIndex = 0

                ' This branch tests element 9 of wirelessArray but reads all its values from
                ' Module1.WirelessArrayGWHIZ, which must already be filled.
                txtGageModelGWHIZ.Text = Module1.WirelessArrayGWHIZ(3)
                txtIDGWHIZ.Text = Module1.WirelessArrayGWHIZ(4)
                txtGageLabelGWHIZ.Text = Module1.WirelessArrayGWHIZ(5)
                txtGageModelGWHIZ.Enabled = False

                ' In the G-WHIZ layout the timeout is at element 21.
                txtTimeOutGWHIZ.Text = Module1.WirelessArrayGWHIZ(21)

                ' Element 6 is a one-letter unit code, "m" or "e". Any other value leaves the
                ' combo text as it was.
                If Module1.WirelessArrayGWHIZ(6) = "m" Then
                    cmbVelunits.Text = "m/sec(m)"
                ElseIf Module1.WirelessArrayGWHIZ(6) = "e" Then
                    cmbVelunits.Text = "fps(e)"
                End If

                'Force

                If Module1.WirelessArrayGWHIZ(7) = "m" Then
                    ' Element 7 uses the same "m"/"e" codes, here for the force unit.
                    cmbForce.Text = "Newtons(m)"
                ElseIf Module1.WirelessArrayGWHIZ(7) = "e" Then
                    cmbForce.Text = "Lbf(e)"
                End If


                'Parameters
                If Module1.WirelessArrayGWHIZ(8) = "w" Then
                    ' Element 8 picks the parameter with "w", "v" or "f"; an unknown letter leaves
                    ' cmbParameters unchanged.
                    cmbParameters.Text = "Work(w)"
                ElseIf Module1.WirelessArrayGWHIZ(8) = "v" Then
                    cmbParameters.Text = "Velocity(v)"
                ElseIf Module1.WirelessArrayGWHIZ(8) = "f" Then
                    cmbParameters.Text = "Force(f)"
                End If

                ' Thread.Sleep blocks the calling thread. Adding up this branch's sleeps gives
                ' about 5.5 s in total, or 6 s when the send-time flag is "0".
                Thread.Sleep(500)

                ' Elements 24 and 25 are digit strings with one position per item. Positions 0, 2,
                ' 3 and 4 are read and position 1 is skipped, so each string needs at least five
                ' characters or the lookup throws into the Catch block.
                Dim DisplayParameters() As Char = Module1.WirelessArrayGWHIZ(24).ToCharArray()
                Dim SendParameters() As Char = Module1.WirelessArrayGWHIZ(25).ToCharArray()

                Thread.Sleep(500)

                'Time
                If DisplayParameters(0) = "0" Then
                    ' Any character other than "0" counts as on. For example "10111" turns on
                    ' time, velocity, force and work.
                    chkDisplayGWHIZTime.Checked = False
                    Thread.Sleep(500)
                Else
                    chkDisplayGWHIZTime.Checked = True
                    Thread.Sleep(500)
                End If

                'Velocity
                If DisplayParameters(2) = "0" Then
                    ' Position 2 controls velocity display; position 1 is not used.
                    chkDisplayGWHIZVel.Checked = False
                    Thread.Sleep(500)
                Else
                    chkDisplayGWHIZVel.Checked = True
                    Thread.Sleep(500)
                End If

                'Force
                If DisplayParameters(3) = "0" Then
                    chkDisplayGWHIZForce.Checked = False
                    Thread.Sleep(500)
                Else
                    chkDisplayGWHIZForce.Checked = True
                    Thread.Sleep(500)
                End If

                'Work
                If DisplayParameters(4) = "0" Then
                    chkDisplayGWHIZWork.Checked = False
                    Thread.Sleep(500)
                Else
                    chkDisplayGWHIZWork.Checked = True
                    Thread.Sleep(500)
                End If

                Thread.Sleep(500)

                'Send data out of G-whiz gauge
                'Time
                If SendParameters(0) = "0" Then
                    ' Unlike the other flags, the send-time flag sleeps only on its "0" path,
                    ' which is why the total delay depends on it.
                    chkSendGWHIZTime.Checked = False
                    Thread.Sleep(500)
                Else
                    chkSendGWHIZTime.Checked = True
                End If

                If SendParameters(2) = "0" Then
                    ' The send positions map to the same items as the display string: 0 for time,
                    ' 2 for velocity, 3 for force, 4 for work.
                    chkSendGWHIZVel.Checked = False
                    Thread.Sleep(500)
                Else
                    chkSendGWHIZVel.Checked = True
                    Thread.Sleep(500)
                End If

                'Force
                If SendParameters(3) = "0" Then
                    chkSendGWHIZForce.Checked = False
                    Thread.Sleep(500)
                Else
                    chkSendGWHIZForce.Checked = True
                    Thread.Sleep(500)
                End If

                'Work
                If SendParameters(4) = "0" Then
                    chkSendGWHIZWork.Checked = False
                    Thread.Sleep(500)
                Else
                    chkSendGWHIZWork.Checked = True
                    Thread.Sleep(500)
                End If

                Thread.Sleep(500)

                ' DetermineGWHIZStructure is called only after every display and send checkbox has
                ' been set.
                DetermineGWHIZStructure(GridSpread)

            Else
                ' No branch matched. Only the message is shown; the serial port, timer and form
                ' are left as they were.
                MessageBox.Show("Did Not Receive the Correct Parameter values. Please select the Gauge Type in the Grid Again.", "Sample Instruments Valid Gauge types.")

            End If

        Catch ex As Exception

            ' Any exception above, such as an out-of-range index, a failed number parse or a CByte
            ' overflow, comes here. The readings that each branch turned on are switched off
            ' first.
            trmReadings.Enabled = False
            ' The port is closed before control goes back to frmSearch.
            serialCOMDiscover.Close()
            frmSearch.Show()
            ' frmSearch is shown, its SerialPortCOMControl is called, and then its status text is
            ' replaced with the retry message.
            frmSearch.SerialPortCOMControl()
            frmSearch.SerialPortStatus.Text = String.Empty
            frmSearch.WirelessSignal.Text = String.Empty
            frmSearch.SerialPortStatus.Text = " The Wireless Parameter Command was not recognized. Please double click selected row again."
            ' The red back colour on ConnectionStatus marks the failed load on the search form.
            frmSearch.ConnectionStatus.BackColor = System.Drawing.Color.Red
            ' Both update flags are set to True before this form closes.
            _Updated_Gauge = True
            _GaugeUpdated = True
            Me.Close()

        End Try

    End Sub



End Class
