' Runs step-by-step calibration of wireless gages over the serial port serialCOMDiscover, with one
' sample Click handler for each gage family: 200 probe, TP two-axis, and 241 flush/gap. Each
' sample click checks that wirelessArray(3) contains that family's marker, then uses the checked
' radio button to pick the step. It builds a command from GageID, writes it, and waits; on HI and
' zero steps it also reads the reply to decide whether to advance or go back. A step advances by
' checking the next radio button, so LO must be sampled before HI, and HI before master or zero.
' The remaining handlers only copy control states into the flags declared below.
Option Strict Off
Option Explicit On
Imports System

Partial Public Class EditGages
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Chooses which axis the TP sample steps drive. grpTPAxisMaster_Enter sets it False and grpTPBXisMaster_Enter sets it True.
    ''' </summary>
    Private Cal_B_Axis As Boolean
    ''' <summary>
    ''' Set False at the start of every LO step and True when a sequence ends at master, zero, or a
    ''' completed TP axis, so a half-finished sequence leaves it False.
    ''' </summary>
    Private ALL_Gage_Calibration_Steps_Good As Boolean
    ''' <summary>
    ''' Mirrors chkPushReverse.Checked and is kept current by chkPushReverse_CheckedChanged.
    ''' </summary>
    Public button_State_Switch As Boolean
    ''' <summary>
    ''' Written by both rdoZeroPosition_CheckedChanged and rdoProbeZeroPosition_CheckedChanged, so
    ''' whichever raised its event last decides the value; btn200Sample_Click reads it and then
    ''' clears it.
    ''' </summary>
    Public Zero_Gauge As Boolean
    ''' <summary>
    ''' Mirrors chkTPCalcActive.Checked, set only in chkTPCalcActive_CheckedChanged.
    ''' </summary>
    Private ActivateTPCalculation As Boolean
    ''' <summary>
    ''' These four sign flags are set True by their positive-sign radio handlers, and nothing in
    ''' this file sets them back to False.
    ''' </summary>
    Public Signs_State_Switch_Flush As Boolean
    Public Signs_State_Switch_Gap As Boolean
    Public Signs_State_Switch_A_Axis As Boolean
    Public Signs_State_Switch_B_Axis As Boolean

    'This button is used in conjuntion with the Push Button on the Gage when calibrating the 200 Gages.
    Private Sub btn200Sample_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btn200Sample.Click

        ' Holds the raw buffer text from ReadExisting, which is compared by exact string equality
        ' below.
        Dim result As String


        'If A Sample is Taken and the Selected Gage Type = 200 then follow the procedure written below....


        If wirelessArray(3).Contains("200") Then

            ' The steps are tested in order LO, HI, ZERO, then zero-only, so the first checked
            ' radio wins if more than one reads as checked.
            If rdoProbeCALLO.Checked = True Then

                ' The command frame is "<@:L" + GageID + a two-digit code + a tag; with GageID
                ' "07" this gives "<@:L0705<LOW>". Code 05 is used only for LOW.
                Dim Sample1 As String = "<@:L" + GageID + "05" + "<LOW>"

                ALL_Gage_Calibration_Steps_Good = False

                serialCOMDiscover.WriteLine(Sample1)

                ' This blocks the UI thread for 300 ms after the write; the LO step reads no reply
                ' and always reports success.
                System.Threading.Thread.Sleep(300)

                lblCALNotice.Text = "LO Position valid...Please move to HI Position"

                ' Checking HI makes the next click take the HI branch, as long as LO no longer
                ' reads as checked.
                rdoProbeCALHI.Checked = True

                Return

            ElseIf rdoProbeCALHI.Checked = True Then

                Dim Sample2 As String = "<@:L" + GageID + "06" + "<HIGH>"
                serialCOMDiscover.WriteLine(Sample2)

                System.Threading.Thread.Sleep(300)
                ' Only the exact text "BAD CAL - recal required" counts as a failure; any other
                ' reply, including an empty buffer, is treated as a valid HI step.
                result = serialCOMDiscover.ReadExisting()

                If result = "BAD CAL - recal required" Then

                    lblCALNotice.Text = "CAL INVALID - Please Re-CAL LO Position"

                    ' This only moves focus to the group box and leaves the radio selection as it
                    ' is.
                    grpProbeMaster.Select()

                    Return

                End If

                lblCALNotice.Text = "HI Position valid...Please move to Master Position"

                rdoProbeCALZERO.Checked = True

                Return

            ElseIf rdoProbeCALZERO.Checked = True Then

                ' ZERO is sent with code 06, the same code as HIGH, so the tag alone tells them
                ' apart. The reply is read but not checked before the completion block runs.
                Dim Sample3 As String = "<@:L" + GageID + "06" + "<ZERO>"
                serialCOMDiscover.WriteLine(Sample3)

                System.Threading.Thread.Sleep(300)
                result = serialCOMDiscover.ReadExisting()

            ElseIf Zero_Gauge = True Then

                ' This branch runs only when no calibration step is checked but a zero radio has
                ' set Zero_Gauge. Clearing the flag and checking rdoNormal ends zero mode.
                Dim zero As String = "<@:L" + GageID + "06" + "<ZERO>"
                serialCOMDiscover.WriteLine(zero)

                Zero_Gauge = False
                rdoNormal.Checked = True

            Else

                ' No step or zero is selected, so nothing was sent and nothing is mastered.
                Return

            End If

            ' Reached after the ZERO branch and after the zero-only branch; the LO and HI branches
            ' return early.
            ALL_Gage_Calibration_Steps_Good = True
            ' Turns on periodic readings and lets the user push the probe settings once
            ' calibration is done.
            trmReadings.Enabled = True
            btnProbeUpdate.Enabled = True
            rdoProbeCALZERO.Checked = False
            lblCALNotice.Text = "200 Probe Mastered......... Calibration Complete"


        Else : Exit Sub

        End If


    End Sub
    'This button is used in conjuntion with the Push Button on the Gage when calibrating the TP Gages.
    Private Sub btnTPSample_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnTPSample.Click

        ' Holds the TP reply, matched exactly against axis-specific texts such as "BAD Y CAL -
        ' recal required".
        Dim Response As String

        'If A Sample is Taken and the Selected Gage Type = TP then follow the procedure written below....


        If wirelessArray(3).Contains("TP") Then

            ' Picks the B-axis or A-axis step radios; an axis group's Enter event sets the flag,
            ' per the field comment.
            If Cal_B_Axis = True Then

                ' Each TP axis uses the same 05/06 commands as the 200 probe; the radio Enabled
                ' states enforce the order LO before HI.
                If rdoTPBCALLO.Checked = True Then

                    ALL_Gage_Calibration_Steps_Good = False

                    Dim Sample1 As String = "<@:L" + GageID + "05" + "<LOW>"

                    serialCOMDiscover.WriteLine(Sample1)

                    System.Threading.Thread.Sleep(300)

                    lblCALNotice.Text = "Master B Axis LO Position valid...Please move to Master B Axis HI"

                    rdoTPBCALHI.Checked = True

                    rdoTPBCALLO.Enabled = False

                    rdoTPBCALHI.Enabled = True

                    Exit Sub

                ElseIf rdoTPBCALHI.Checked = True Then

                    Dim Sample2 As String = "<@:L" + GageID + "06" + "<HIGH>"
                    serialCOMDiscover.WriteLine(Sample2)
                    ' Waits 1000 ms before and after ReadExisting, much longer than the 300 ms
                    ' used on the 200 path.
                    System.Threading.Thread.Sleep(1000)
                    Response = serialCOMDiscover.ReadExisting()
                    System.Threading.Thread.Sleep(1000)

                    If Response = "BAD Y CAL - recal required" Then

                        lblCALNotice.Text = "CAL INVALID - Please Re-CAL LO Position"

                        ' Re-checks LO so that the next click repeats the B-axis LO step.
                        rdoTPBCALLO.Checked = True

                        grpTPBXisMaster.Select()

                        Exit Sub

                    End If

                    ' Only this exact reply completes the axis. Any other reply leaves HI checked,
                    ' changes no label, and falls through to the zero check below.
                    If Response = "Y calibration complete" Then

                        lblCALNotice.Text = "Master B Axis HI Position valid...Please move to Master A Axis LO"

                        ALL_Gage_Calibration_Steps_Good = True


                        trmReadings.Enabled = True

                        btnTPUpdate.Enabled = True

                        rdoTPBCALHI.Enabled = False

                        rdoTPBCALHI.Checked = False

                        ' Re-enables both LO radios so that either axis can be calibrated next,
                        ' and unlocks the zero step.
                        rdoTPACALLO.Enabled = True

                        rdoTPBCALLO.Enabled = True

                        rdoProbeCALZERO.Checked = False

                        rdoTPZeroPosition.Enabled = True

                        ' Blocks the UI thread for a further 2 s after a successful axis.
                        System.Threading.Thread.Sleep(2000)

                    End If
                End If
            Else

                ' Mirrors the B-axis block, using X-axis reply texts and the A-axis radios.
                If rdoTPACALLO.Checked = True Then

                    ALL_Gage_Calibration_Steps_Good = False

                    Dim Sample1 As String = "<@:L" + GageID + "05" + "<LOW>"

                    serialCOMDiscover.WriteLine(Sample1)

                    System.Threading.Thread.Sleep(300)

                    lblCALNotice.Text = "Master A Axis LO Position valid...Please move to Master A Axis HI"

                    rdoTPACALHI.Enabled = True

                    rdoTPACALHI.Checked = True

                    rdoTPACALLO.Enabled = False

                    Exit Sub

                ElseIf rdoTPACALHI.Checked = True Then

                    Dim Sample2 As String = "<@:L" + GageID + "06" + "<HIGH>"
                    serialCOMDiscover.WriteLine(Sample2)
                    System.Threading.Thread.Sleep(1000)
                    Response = serialCOMDiscover.ReadExisting()
                    System.Threading.Thread.Sleep(1000)

                    If Response = "BAD X CAL - recal required" Then

                        lblCALNotice.Text = "CAL INVALID - Please Re-CAL LO Position"

                        ' Re-enables A LO so the user can select it again; unlike the B-axis
                        ' failure path, LO is not re-checked here.
                        rdoTPACALLO.Enabled = True

                        grpTPAxisMaster.Select()

                        Exit Sub

                    End If

                    If Response = "X calibration complete" Then

                        ALL_Gage_Calibration_Steps_Good = True

                        lblCALNotice.Text = "Master A Axis HI Position valid...Please move to Master B Axis LO"

                        trmReadings.Enabled = True

                        btnTPUpdate.Enabled = True

                        rdoTPACALHI.Checked = False

                        rdoTPACALHI.Enabled = False

                        rdoTPACALLO.Enabled = True

                        rdoTPBCALLO.Enabled = True

                        rdoProbeCALZERO.Checked = False

                        rdoTPZeroPosition.Enabled = True

                        System.Threading.Thread.Sleep(2000)

                    End If

                End If

            End If

            ' Runs after either axis block unless it exited early, so a successful HI click with
            ' the zero radio also checked sends ZERO in the same click.
            If rdoTPZeroPosition.Checked = True Then

                Dim zero As String = "<@:L" + GageID + "06" + "<ZERO>"

                serialCOMDiscover.WriteLine(zero)
                ' Only 150 ms passes before the reply is read; the exact text "master out of
                ' range" aborts and keeps the zero radio checked for a retry.
                System.Threading.Thread.Sleep(150)
                Response = serialCOMDiscover.ReadExisting()

                If Response = "master out of range" Then

                    lblCALNotice.Text = "Invalid Master Setting. Please Re-Zero Probe....."

                    Exit Sub

                End If

                btnTPUpdate.Enabled = True

                rdoTPZeroPosition.Checked = False

                rdoTPACALLO.Enabled = True

                rdoTPBCALLO.Enabled = True

                ALL_Gage_Calibration_Steps_Good = True

                lblCALNotice.Text = "TP Probe Mastered.........Calibration Complete"

                trmReadings.Enabled = True

            End If

        Else : Exit Sub

        End If

    End Sub
    'This button is used in conjuntion with the Push Button on the Gage when calibrating the 241 Gages.
    Private Sub btnFGSample_Click(ByVal sender As System.Object, _
          ByVal e As System.EventArgs) Handles btnFGSample.Click

        ' Starts empty because the LO branch never reads a reply.
        Dim result As String = String.Empty


        'If A Sample is Taken and the Selected Gage Type = F241 then follow the procedure written below....


        If wirelessArray(3).Contains("241") Then

            ' Flush and gap radios are moved together at each step, so the 241 gage calibrates
            ' both channels from a single sequence.
            If rdoFlushCALLO.Checked = True Then

                ALL_Gage_Calibration_Steps_Good = False

                Dim Sample1 As String = "<@:L" + GageID + "05" + "<LOW>"

                serialCOMDiscover.WriteLine(Sample1)

                System.Threading.Thread.Sleep(300)

                lblCALNotice.Text = "LO Position valid......Advance to HI Position"

                rdoFlushCALHI.Checked = True

                rdoGAPCALHI.Checked = True

                Return

            ElseIf rdoFlushCALHI.Checked = True Then

                Dim Sample2 As String = "<@:L" + GageID + "06" + "<HIGH>"
                serialCOMDiscover.WriteLine(Sample2)

                System.Threading.Thread.Sleep(300)

                result = serialCOMDiscover.ReadExisting()

                If result = "BAD CAL - recal required" Then

                    lblCALNotice.Text = "CAL INVALID - Please Re-CAL LO Position"

                    grpFlushMaster.Select()

                    ' On failure both channels go back to LO, so the next click repeats the LO
                    ' step.
                    rdoFlushCALLO.Checked = True

                    rdoGapCALLO.Checked = True

                    Return

                End If

                lblCALNotice.Text = "HI Position valid......Advance to Master Position"

                rdoFlushCALMaster.Checked = True
                rdoGAPCALMaster.Checked = True

                Return

            ElseIf rdoFlushCALMaster.Checked = True Then

                ' The master step sends ZERO and reads the reply without checking it, then reports
                ' completion.
                Dim Sample3 As String = "<@:L" + GageID + "06" + "<ZERO>"
                serialCOMDiscover.WriteLine(Sample3)

                System.Threading.Thread.Sleep(150)

                result = serialCOMDiscover.ReadExisting()

                ALL_Gage_Calibration_Steps_Good = True
                lblCALNotice.Text = "241 Mastered......Calibration Complete"

            ElseIf rdoFGZeroPosition.Checked = True Then

                ' The zero-only step is reached only when no flush step radio is checked.
                Dim zero As String = "<@:L" + GageID + "06" + "<ZERO>"

                serialCOMDiscover.WriteLine(zero)

                System.Threading.Thread.Sleep(150)

                result = serialCOMDiscover.ReadExisting()

                rdoFGZeroPosition.Checked = False

                ALL_Gage_Calibration_Steps_Good = True
                lblCALNotice.Text = "Zero Complete......"

            End If

            ' This tail runs after the master and zero branches, and also when no step radio is
            ' checked at all. In that last case readings and the update button are enabled even
            ' though nothing was sent.
            trmReadings.Enabled = True
            btnFGUpdate.Enabled = True
            rdoFlushCALMaster.Checked = False
            rdoGAPCALMaster.Checked = False

        Else : Exit Sub

        End If

    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both check and uncheck, so this and the similar handlers below set
    ''' their flag True whenever the ON, MM or positive radio changes state in either direction.
    ''' </summary>
    Private Sub rdoAudioON_CheckedChanged(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles rdoAudioON.CheckedChanged

        Buzzer_State_Switch = True

    End Sub

    Private Sub rdoUnitMM_CheckedChanged(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles rdoUnitMM.CheckedChanged

        Unit_State_Switch = True

    End Sub

    Private Sub rdoPositiveSign_CheckedChanged(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles rdoPositiveSign.CheckedChanged

        Signs_State_Switch = True

    End Sub

    Private Sub rdoInvert_B_Axis_Plus_CheckedChanged(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles rdoInvert_B_Axis_Plus.CheckedChanged

        ' at certain transducer gage can change the sign for specific gage. This is not a standard practice but has been done for a particular
        ' customer. For this firmware we will always assume that positive "+" remains with the gage.

        Signs_State_SwitchSG_B_Axis = True

    End Sub

    Private Sub rdoProbeAudioON_CheckedChanged(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles rdoProbeAudioON.CheckedChanged

        Buzzer_State_Switch = True

    End Sub

    Private Sub rdoProbeUnitMM_CheckedChanged(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles rdoProbeUnitMM.CheckedChanged

        Unit_State_Switch = True

    End Sub

    Private Sub rdoProbePositiveSign_CheckedChanged(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles rdoProbePositiveSign.CheckedChanged

        Signs_State_Switch = True

    End Sub

    Private Sub rdoTPUnitsMM_CheckedChanged(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles rdoTPUnitsMM.CheckedChanged

        Unit_State_Switch = True

    End Sub

    Private Sub rdoTPAudioON_CheckedChanged(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles rdoTPAudioON.CheckedChanged

        Buzzer_State_Switch = True

    End Sub

    Private Sub rdoTPPositiveSign_A_CheckedChanged(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles rdoTPPositiveSign_A.CheckedChanged

        Signs_State_Switch_A_Axis = True

    End Sub

    Private Sub rdoTPPositiveSign_B_CheckedChanged(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles rdoTPPositiveSign_B.CheckedChanged

        Signs_State_Switch_B_Axis = True

    End Sub

    Private Sub rdoFGUnitsMM_CheckedChanged(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles rdoFGUnitsMM.CheckedChanged

        Unit_State_Switch = True

    End Sub

    Private Sub rdoFGAudioON_CheckedChanged(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles rdoFGAudioON.CheckedChanged

        Buzzer_State_Switch = True

    End Sub

    Private Sub rdoFlushPositiveSign_CheckedChanged(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles rdoFlushPositiveSign.CheckedChanged

        Signs_State_Switch_Flush = True

    End Sub

    Private Sub rdoGapPositiveSign_CheckedChanged(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles rdoGapPositiveSign.CheckedChanged

        Signs_State_Switch_Gap = True

    End Sub

    ''' <summary>
    ''' Copies the checkbox state both ways, unlike the radio handlers that only ever set True.
    ''' </summary>
    Private Sub chkPushReverse_CheckedChanged(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles chkPushReverse.CheckedChanged

        If chkPushReverse.Checked = True Then

            button_State_Switch = True

        Else : button_State_Switch = False

        End If

    End Sub

    ''' <summary>
    ''' Checking the zero radio disables btnUpdate, and unchecking it does not enable the button
    ''' again here. Zero_Gauge tracks the check state both ways.
    ''' </summary>
    Private Sub rdoZeroPosition_CheckedChanged(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles rdoZeroPosition.CheckedChanged

        If rdoZeroPosition.Checked = True Then

            btnUpdate.Enabled = False

            Zero_Gauge = True

        Else : Zero_Gauge = False
        End If

    End Sub

    ''' <summary>
    ''' Same pattern for the probe tab; it shares Zero_Gauge with rdoZeroPosition.
    ''' </summary>
    Private Sub rdoProbeZeroPosition_CheckedChanged(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles rdoProbeZEROPosition.CheckedChanged

        If rdoProbeZEROPosition.Checked = True Then

            btnProbeUpdate.Enabled = False

            Zero_Gauge = True

        Else : Zero_Gauge = False
        End If

    End Sub

    ''' <summary>
    ''' The flag follows the checkbox both ways.
    ''' </summary>
    Private Sub chkTPCalcActive_CheckedChanged(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles chkTPCalcActive.CheckedChanged

        If chkTPCalcActive.Checked = True Then

            ActivateTPCalculation = True

        Else : ActivateTPCalculation = False

        End If

    End Sub

    ''' <summary>
    ''' Registers hover texts on ToolTip1, so it must run after the named controls exist. Each call
    ''' replaces any earlier text for that control.
    ''' </summary>
    Public Sub Set_tool_Tips()
        'This Routine has been added to set the tooltips for all controls that user may want detail description.

        ToolTip1.SetToolTip(txtGaugeLabel, "Value entered must be less then equal to 7 characteristics in lenght. Example Format: LMIGAGE")
        ' The length limits in these texts are only shown to the user as hover text; nothing here
        ' checks the values.
        ToolTip1.SetToolTip(txtOffset, "Value entered must be less then equal to 4 characteristics. Example Format: 4000")
        ToolTip1.SetToolTip(txtSpan, "Value entered must be less then equal to 7 characteristics. Example Format: 4000")
        ToolTip1.SetToolTip(txtGageTimeOut, "Value entered must be in minutes. Example Format: 3 is equal to 3 minutes")
        ToolTip1.SetToolTip(chkPushReverse, "Gage can be placed in the reverse mode push button state.")
        ToolTip1.SetToolTip(btnUpdateGWHIZParameters_2, "This button will update all Global Parameters.")
        ToolTip1.SetToolTip(btnUpdateGWHIZParameters, "This button will update all Model/Point Information.")
        ToolTip1.SetToolTip(btnFirmwareUpdate, "This button will allow the user to send a wireless update to the selected Wireless G-WHIZ device.")
        ToolTip1.SetToolTip(chkDescriptionText, "This option if checked will remove the description characterics from the text string. This option is only used for DM 600 Data Collectors.")
        ToolTip1.SetToolTip(btnDownloadCurve, "This button will allow the user to download Velocity curve data and Acceleration curve data from the G-WHIZ device.")

    End Sub

End Class
