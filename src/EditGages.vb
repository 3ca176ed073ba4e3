' Shows and edits the settings of one wireless gauge that was picked in frmSearch. On load it
' reads the model text from the shared arrays wirelessArray or WirelessArrayGWHIZ, picks the
' matching tab, sets a mode flag, opens serialCOMDiscover and fills the controls. On close it uses
' the mode flags to send an exit line to the gauge, closes the port and hands control back to
' frmSearch, which reopens its port, rereads the wireless data and refreshes its grid. The port
' must be closed here before frmSearch.SerialPortCOMControl runs.
Imports System
Imports System.IO.Ports.SerialPort

Partial Public Class EditGages
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Controls for the second (B) axis of a dual strain-gauge model. EditGages_Load makes the
    ''' offset and invert-sign ones visible only when the model text contains "DualSG".
    ''' </summary>
    Friend WithEvents rdoAxis_B_CALHI As System.Windows.Forms.RadioButton
    Friend WithEvents rdoAxis_B_CALLO As System.Windows.Forms.RadioButton
    Friend WithEvents GrpSGDualInvertSignB_Axis As System.Windows.Forms.GroupBox
    Friend WithEvents txtOffsetSGB As System.Windows.Forms.TextBox
    Friend WithEvents lblOffsetSGB As System.Windows.Forms.Label
    Friend WithEvents rdoInvert_B_Axis_Neg As System.Windows.Forms.RadioButton
    Friend WithEvents lblInvertSGDualB_Axis As System.Windows.Forms.Label
    Private WithEvents rdoInvert_B_Axis_Plus As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Mode flags set in EditGages_Load and read in EditGages_FormClosed to choose the exit
    ''' command. Both can end up True when an exception after a standard branch reaches the catch
    ''' block and the G-WHIZ model check there also matches.
    ''' </summary>
    Private Standard_Wireless_Gages As Boolean
    Private GWHIZ_Wireless_Gages As Boolean
    Dim value As Integer


    ''' <summary>
    ''' Creates the port object only on the first call and reuses it after that, then applies 9600
    ''' baud, no parity, 8 data bits and RTS before opening. Any exception is swallowed, such as a
    ''' bad or busy port name or a call made while the port is already open, so the caller gets no
    ''' sign of whether the port opened.
    ''' </summary>
    Public Sub SerialPortCOMControl()
        Try
            If IsNothing(serialCOMDiscover) Then
                serialCOMDiscover = New System.IO.Ports.SerialPort()
            End If
            serialCOMDiscover.PortName = Selected_COM_Port
            serialCOMDiscover.BaudRate = 9600
            serialCOMDiscover.Parity = System.IO.Ports.Parity.None
            serialCOMDiscover.DataBits = 8
            serialCOMDiscover.RtsEnable = True
            serialCOMDiscover.Open()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Both blocks run if both flags are set. If neither is set, nothing is written and the search
    ''' window is not shown again. A failed exit write (port not open, write timeout) is ignored, so
    ''' the port is still closed and the search window still shown and refreshed.
    ''' </summary>
    Private Sub EditGages_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            If GWHIZ_Wireless_Gages Then
                ' The readings timer is stopped and given half a second so no new tick starts
                ' while the exit command goes out and the port closes.
                trmReadings.Enabled = False
                Threading.Thread.Sleep(500)
                Try
                    ' The exit line is built from the gauge ID at index 4. For an ID of "12" it is
                    ' "<@:L1207<BREAK>". WriteLine also appends the port's NewLine string.
                    serialCOMDiscover.WriteLine("<@:L" + WirelessArrayGWHIZ(4) + "07<BREAK>")
                Catch ex As Exception
                End Try
                ' The one-second pause gives the command time to go out before Close.
                System.Threading.Thread.Sleep(1000)
                _Updated_Gauge = True
                _GaugeUpdated = True
                frmSearch.SerialPortStatus.Text = String.Empty
                frmSearch.WirelessSignal.Text = String.Empty
                ' Closed before frmSearch.SerialPortCOMControl runs, since a COM port can have
                ' only one open handle at a time.
                serialCOMDiscover.Close()
                frmSearch.Show()
                frmSearch.SerialPortCOMControl()
                frmSearch.ReadOutWirelessInformation()
                ' Leaves a second between ReadOutWirelessInformation and UpdateGrid.
                Threading.Thread.Sleep(1000)
                frmSearch.UpdateGrid()
            End If
            If Standard_Wireless_Gages Then
                trmReadings.Enabled = False
                Threading.Thread.Sleep(500)
                Try
                    ' Same sequence as the G-WHIZ block, but the ID comes from wirelessArray and
                    ' the code is "06<EXIT>". For ID "12" the line is "<@:L1206<EXIT>". Here
                    ' frmSearch is shown before its status texts are cleared.
                    serialCOMDiscover.WriteLine("<@:L" + wirelessArray(4) + "06<EXIT>")
                Catch ex As Exception
                End Try
                System.Threading.Thread.Sleep(1000)
                _Updated_Gauge = True
                _GaugeUpdated = True
                serialCOMDiscover.Close()
                frmSearch.Show()
                frmSearch.SerialPortStatus.Text = String.Empty
                frmSearch.WirelessSignal.Text = String.Empty
                frmSearch.SerialPortCOMControl()
                frmSearch.ReadOutWirelessInformation()
                Threading.Thread.Sleep(1000)
                frmSearch.UpdateGrid()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub EditGages_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Blocks the UI thread for two seconds before the model text is examined.
        System.Threading.Thread.Sleep(2000)
        Try

            ' The order of these tests matters because Contains matches substrings. "DualSG" must
            ' come before "SG", or a dual model would fall into the single-axis branch. A model
            ' that matches none of the tests still loads through LoadGaugeInformation, but with
            ' neither mode flag set.
            If wirelessArray(3).Contains("DualSG") Then
                TabControl1.SelectedTab = TabSGGages
                Standard_Wireless_Gages = True
                lblAxis_A.Visible = True
                lblAxis_B.Visible = True
                lblLiveReadings2.Visible = True
                GrpDualSGCal_Axis_B.Visible = True
                lblOffsetSGB.Visible = True
                txtOffsetSGB.Visible = True
                GrpDualSGCal_Axis_B.Visible = True
                lblInvertSGDualB_Axis.Visible = True
                rdoInvert_B_Axis_Plus.Visible = True
                rdoInvert_B_Axis_Neg.Visible = True
                GrpSGDualInvertSignB_Axis.Visible = True
            ElseIf wirelessArray(3).Contains("SG") Then
                TabControl1.SelectedTab = TabSGGages
                Standard_Wireless_Gages = True
                lblAxis_A.Visible = False
                lblAxis_B.Visible = False
                lblLiveReadings2.Visible = False
                GrpDualSGCal_Axis_B.Visible = False
            ElseIf wirelessArray(3).Contains("200") Then
                TabControl1.SelectedTab = Tab200Probe
                Standard_Wireless_Gages = True
            ElseIf wirelessArray(3).Contains("241") Then
                TabControl1.SelectedTab = Tab241Gauge
                Standard_Wireless_Gages = True
            ElseIf wirelessArray(3).Contains("TP") Then
                TabControl1.SelectedTab = TabTPProbe
                Standard_Wireless_Gages = True
            ElseIf wirelessArray(9).Contains("G-WHIZ") Or WirelessArrayGWHIZ(3).Contains("G-WHIZ") Then
                TabControl1.SelectedTab = TabGWHIZ
                SerialPortCOMControl()
                LoadGWHIZGaugeInformation()
                GWHIZ_Wireless_Gages = True
                Set_tool_Tips()
                Exit Sub
            End If
            SerialPortCOMControl()
            LoadGaugeInformation()
            Set_tool_Tips()
        Catch ex As Exception
            ' Any exception in the branches above, including one from LoadGaugeInformation, falls
            ' back to the G-WHIZ loader. That loader runs even when the model test fails, and then
            ' shows its wrong-parameters message. SerialPortCOMControl may run a second time here,
            ' and its own catch swallows the failure if the port is already open.
            If WirelessArrayGWHIZ(3).Contains("G-WHIZ") Then
                TabControl1.SelectedTab = TabGWHIZ
                GWHIZ_Wireless_Gages = True
            End If
            SerialPortCOMControl()
            LoadGWHIZGaugeInformation()
            Set_tool_Tips()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the G-WHIZ tab from fixed positions in WirelessArrayGWHIZ: 0 and 1 for firmware, 3 for
    ''' model, 4 for ID, 5 for label, 21 for timeout, 6 to 9 for unit and option letters, and 24 and
    ''' 25 for the display and send digit strings. The many Sleep calls keep the UI frozen for
    ''' several seconds. Any exception returns the user to frmSearch with an error status and closes
    ''' this form.
    ''' </summary>
    Private Sub LoadGWHIZGaugeInformation()
        Try
            If WirelessArrayGWHIZ(3).Contains("G-WHIZ") Then
                lblGWHIZ_Firmware_Version.Text = WirelessArrayGWHIZ(0) & " - " & WirelessArrayGWHIZ(1)
                txtGageModelGWHIZ.Text = WirelessArrayGWHIZ(3)
                txtIDGWHIZ.Text = WirelessArrayGWHIZ(4)
                txtGageLabelGWHIZ.Text = WirelessArrayGWHIZ(5)
                txtGageModelGWHIZ.Enabled = False
                txtTimeOutGWHIZ.Text = WirelessArrayGWHIZ(21)
                ' Only the letters "m", "e", "w", "v" and "f" are mapped. Any other value leaves
                ' the combo box text as it was.
                If WirelessArrayGWHIZ(6) = "m" Then
                    cmbForce.Text = "Newtons(m)"
                ElseIf WirelessArrayGWHIZ(6) = "e" Then
                    cmbForce.Text = "Lbf(e)"
                End If
                If WirelessArrayGWHIZ(7) = "m" Then
                    cmbVelunits.Text = "m/sec(m)"
                ElseIf WirelessArrayGWHIZ(7) = "e" Then
                    cmbVelunits.Text = "fps(e)"
                End If
                If WirelessArrayGWHIZ(8) = "w" Then
                    cmbParameters.Text = "Work(w)"
                ElseIf WirelessArrayGWHIZ(8) = "v" Then
                    cmbParameters.Text = "Velocity(v)"
                ElseIf WirelessArrayGWHIZ(8) = "f" Then
                    cmbParameters.Text = "Force(f)"
                End If
                Threading.Thread.Sleep(500)
                ' Only "1" and "0" are recognised. Any other value leaves the checkbox and label
                ' unchanged.
                If WirelessArrayGWHIZ(9) = "1" Then
                    chkDescriptionText.Checked = True
                    lblDescriptionText.Text = "<ON>"
                ElseIf WirelessArrayGWHIZ(9) = "0" Then
                    chkDescriptionText.Checked = False
                    lblDescriptionText.Text = "<OFF>"
                End If
                Threading.Thread.Sleep(500)
                ' In each digit string, a "0" at a position clears its checkbox and any other
                ' character sets it. Positions 0, 2 and 3 control time, velocity and force,
                ' position 4 controls work, and position 1 is never read.
                Dim DisplayParameters As Char() = WirelessArrayGWHIZ(24).ToCharArray()
                Dim SendParameters As Char() = WirelessArrayGWHIZ(25).ToCharArray()
                Threading.Thread.Sleep(500)
                If DisplayParameters.Length = 5 Then 'Ohio machines are now using a 5 digit in lieu of a 4 digit used by the program. This was done to enhance percision.
                    If DisplayParameters(0) = "0" Then
                        chkDisplayGWHIZTime.Checked = False
                        Threading.Thread.Sleep(500)
                    Else
                        chkDisplayGWHIZTime.Checked = True
                        Threading.Thread.Sleep(500)
                    End If
                    ' Position 1 is skipped. For example, "10110" checks time, velocity and force
                    ' and clears work.
                    If DisplayParameters(2) = "0" Then
                        chkDisplayGWHIZVel.Checked = False
                        Threading.Thread.Sleep(500)
                    Else
                        chkDisplayGWHIZVel.Checked = True
                        Threading.Thread.Sleep(500)
                    End If
                    If DisplayParameters(3) = "0" Then
                        chkDisplayGWHIZForce.Checked = False
                        Threading.Thread.Sleep(500)
                    Else
                        chkDisplayGWHIZForce.Checked = True
                        Threading.Thread.Sleep(500)
                    End If
                    If DisplayParameters(4) = "0" Then
                        chkDisplayGWHIZWork.Checked = False
                        Threading.Thread.Sleep(500)
                    Else
                        chkDisplayGWHIZWork.Checked = True
                        Threading.Thread.Sleep(500)
                    End If
                Else 'Still needs to go here for compatibility.
                    If DisplayParameters(0) = "0" Then
                        chkDisplayGWHIZTime.Checked = False
                        Threading.Thread.Sleep(500)
                    Else
                        chkDisplayGWHIZTime.Checked = True
                        Threading.Thread.Sleep(500)
                    End If
                    If DisplayParameters(2) = "0" Then
                        chkDisplayGWHIZVel.Checked = False
                        Threading.Thread.Sleep(500)
                    Else
                        chkDisplayGWHIZVel.Checked = True
                        Threading.Thread.Sleep(500)
                    End If
                    If DisplayParameters(3) = "0" Then
                        chkDisplayGWHIZForce.Checked = False
                        Threading.Thread.Sleep(500)
                    Else
                        chkDisplayGWHIZForce.Checked = True
                        Threading.Thread.Sleep(500)
                    End If
                End If
                System.Threading.Thread.Sleep(1000)
                ' Read the same way as the display string, with position 4 controlling the work
                ' send checkbox only at length 5.
                If SendParameters.Length = 5 Then 'Ohio machines are now using a 5 digit in lieu of a 4 digit used by the program.
                    If SendParameters(0) = "0" Then
                        chkSendGWHIZTime.Checked = False
                        Threading.Thread.Sleep(500)
                    Else
                        chkSendGWHIZTime.Checked = True
                    End If
                    If SendParameters(2) = "0" Then
                        chkSendGWHIZVel.Checked = False
                        Threading.Thread.Sleep(500)
                    Else
                        chkSendGWHIZVel.Checked = True
                        Threading.Thread.Sleep(500)
                    End If
                    If SendParameters(3) = "0" Then
                        chkSendGWHIZForce.Checked = False
                        Threading.Thread.Sleep(500)
                    Else
                        chkSendGWHIZForce.Checked = True
                        Threading.Thread.Sleep(500)
                    End If
                    If SendParameters(4) = "0" Then
                        chkSendGWHIZWork.Checked = False
                        Threading.Thread.Sleep(500)
                    Else
                        chkSendGWHIZWork.Checked = True
                        Threading.Thread.Sleep(500)
                    End If
                Else ' This still needs to go here for compatibility.
                    If SendParameters(0) = "0" Then
                        chkSendGWHIZTime.Checked = False
                        Threading.Thread.Sleep(500)
                    Else
                        chkSendGWHIZTime.Checked = True
                    End If
                    If SendParameters(2) = "0" Then
                        chkSendGWHIZVel.Checked = False
                        Threading.Thread.Sleep(500)
                    Else
                        chkSendGWHIZVel.Checked = True
                        Threading.Thread.Sleep(500)
                    End If
                    If SendParameters(3) = "0" Then
                        chkSendGWHIZForce.Checked = False
                        Threading.Thread.Sleep(500)
                    Else
                        chkSendGWHIZForce.Checked = True
                        Threading.Thread.Sleep(500)
                    End If
                End If
                System.Threading.Thread.Sleep(500)
            Else
                ' In this case no other control is filled and the form stays open.
                MessageBox.Show("Did Not Receive the Correct Parameter values. Please select the Gauge Type in the Grid Again.", "Northwind Instruments Valid Gauge types.")
            End If
        Catch ex As Exception
            ' Tears down in the same order as the close handler: the timer is stopped, the port is
            ' closed, and then frmSearch reopens its own port. The status line is cleared and then
            ' overwritten with the error text. Me.Close then raises FormClosed, which sends the
            ' exit command only if a mode flag was already set.
            trmReadings.Enabled = False
            serialCOMDiscover.Close()
            frmSearch.Show()
            frmSearch.SerialPortCOMControl()
            frmSearch.SerialPortStatus.Text = String.Empty
            frmSearch.WirelessSignal.Text = String.Empty
            frmSearch.SerialPortStatus.Text = " The Wireless Parameter Command was not recognized. Please double click selected row again."
            frmSearch.ConnectionStatus.BackColor = Color.Red
            _Updated_Gauge = True
            _GaugeUpdated = True
            Me.Close()
        End Try
    End Sub
End Class
