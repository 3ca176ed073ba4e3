Partial Public Class EditGages
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Exactly one flag in each group (force units, parameter, velocity units) must be True for its
    ''' command to be sent. They are set outside this routine.
    ''' </summary>
    Dim GWHIZ_ForceNewtons As Boolean
    Dim GWHIZForceLbf As Boolean
    Dim GWHIZ_ParametersVel As Boolean
    Dim GWHIZParameterForce As Boolean
    Dim GWHIZParametersWork As Boolean
    Dim GWHIZ_VelMeters As Boolean
    Dim GWHIZVelFps As Boolean
#Region "Update Wireless Configuration"

    ''' <summary>
    ''' Sends the timeout, description display, force units, velocity units, parameter, send
    ''' selection and display selection to the gauge, in that fixed order. Each command except the
    ''' description waits for an ACK before the next one starts, and the first failure stops the
    ''' sequence.
    ''' </summary>
    Private Sub btnUpdateGWHIZParameters_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateGWHIZParameters_2.Click
        Dim String_Display_Power As String      'These variables will contain the value for the Power choice (On or Off)
        Dim String_Display_Work As String       'These variables will contain the value for the Work choice (On or Off)
        Dim String_Display_Time As String       'These variables will contain the value for the Time choice (On or off)
        Dim String_Display_Velocity As String   'These variables will contain the value for the Velocity choice (On or Off)
        Dim String_Display_Force As String      'These variables will contain the value for the Force choice (On or Off)
        Dim String_Send_Time As String          'These variables will contain the value for the Time choice (On or off)
        Dim String_Send_Power As String         'These variables will contain the value for the Power choice (On or Off)
        Dim String_Send_Velocity As String      'These variables will contain the value for the Velocity choice (On or Off)
        Dim String_Send_Force As String         'These variables will contain the value for the Force choice (On or Off)
        Dim String_Send_Work As String          'These variables will contain the value for the Work choice (On or Off)
        ' This value is the wait before each reply is read and after each ACK. The separate fixed
        ' 500 ms pauses below do not follow it, so changing it leaves them unchanged.
        Dim sleeptime As Int32 = 500           'This sleeptime is used to keep a pace with the gage commands

        ' The whole update runs only when slot 3 of WirelessArrayGWHIZ contains "G-WHIZ", compared
        ' case-sensitively. Otherwise the click does nothing, with no message, cursor change or
        ' progress change.
        If WirelessArrayGWHIZ(3).Contains("G-WHIZ") Then
            ' This one-second pause comes before any state is reset or any command is sent.
            System.Threading.Thread.Sleep(1000)
            lblCALNotice.Text = ""                                                   ' Reset calibration notice text.     
            ProgressBarGWHIZUPload.Value = 0                                            'Reset the ProgressBar1 incase there were leftover values
            Value = 0
            ' Clearing both buffers before the first command keeps leftover bytes from being taken
            ' as its reply.
            serialCOMDiscover.DiscardInBuffer()                                                'Stops/clears the Serial Port  
            serialCOMDiscover.DiscardOutBuffer()

            Dim varReply As String
            ' varTimeOut begins as the raw text and is only reassigned after the digit check
            ' passes.
            Dim varTimeOut As String = txtTimeOutGWHIZ.Text
            Dim NumberSendChoices As Integer = 0
            Dim NumberDisplayChoices As Integer = 0
            Me.Cursor = Cursors.WaitCursor

            If txtTimeOutGWHIZ.Text <> String.Empty Then
                varReply = ""
                ' Only a single character is accepted, so the timeout range is 0 to 9. An empty
                ' box skips the timeout command entirely and the update carries on with the next
                ' step. A character that is not a number goes to Case Else.
                If txtTimeOutGWHIZ.Text.Length = 1 And txtTimeOutGWHIZ.Text <> "" Then
                    Select Case If(IsNumeric(txtTimeOutGWHIZ.Text), CInt(txtTimeOutGWHIZ.Text), -1)
                        Case 0 To 9     'it is a number 0 - 9
                            varTimeOut = txtTimeOutGWHIZ.Text

                            Value = Value + 10
                            ' The sleeps block the UI thread, so DoEvents lets the form repaint
                            ' the progress bar between steps.
                            Application.DoEvents()
                            ProgressBarGWHIZUPload.Value = Value
                        Case 10
                            ErrWarning.SetError(txtTimeOutGWHIZ, "Value entered must be in example format 3 is equal to 3 minutes and cannot be larger than 10")
                            ProgressBarGWHIZUPload.Value = 0
                            Me.Cursor = Cursors.Arrow
                            Exit Sub
                        Case Else
                            ErrWarning.SetError(txtTimeOutGWHIZ, "Value entered must be in example format 3 is equal to 3 minutes and cannot be larger than 10")
                            ProgressBarGWHIZUPload.Value = 0
                            Me.Cursor = Cursors.Arrow
                            Exit Sub
                    End Select
                    ' In every command below, the two digits before the payload equal the
                    ' payload's character count. For example "<TIMEOUT,3>" is 11 characters,
                    ' "<desc,0>" is 8, "<PARAMETER,v>" is 13, "<SEND,1,0,1,0,0>" is 16 and
                    ' "<DISPLAY,1,0,1,0,0>" is 19.
                    serialCOMDiscover.WriteLine("<@:L" + WirelessArrayGWHIZ(4) + "11<TIMEOUT," + varTimeOut + ">")
                    System.Threading.Thread.Sleep(sleeptime)
                    varReply = serialCOMDiscover.ReadExisting()
                    ' The reply must be exactly ACK followed by CR. ReadExisting returns only what
                    ' arrived during the sleep, so a reply that is late, split, or carries extra
                    ' bytes fails this comparison and aborts the whole update.
                    If varReply = vbAck & vbCr Then
                        System.Threading.Thread.Sleep(sleeptime) ' short time for response to gage
                    Else
                        ErrWarning.SetError(txtTimeOutGWHIZ, "Communication Error- No Response for the Timeout Command.")
                        Me.Cursor = Cursors.Arrow
                        Value = 0
                        Application.DoEvents()
                        ProgressBarGWHIZUPload.Value = 0
                        Exit Sub
                    End If
                    ' The error indicator is cleared only after the acknowledgement, so an earlier
                    ' error stays visible until the command succeeds.
                    ErrWarning.Clear()
                    Value = Value + 10
                    Application.DoEvents()
                    ProgressBarGWHIZUPload.Value = Value
                Else
                    ErrWarning.SetError(txtTimeOutGWHIZ, "Value entered must be in example format 3 is equal to 3 minutes")
                    Me.Cursor = Cursors.Arrow
                    Value = 0
                    Application.DoEvents()
                    ProgressBarGWHIZUPload.Value = 0
                    Exit Sub
                End If
            End If

            System.Threading.Thread.Sleep(sleeptime)
            ' Flushing between commands keeps a late or stray reply from one step from being read
            ' as the acknowledgement of the next.
            serialCOMDiscover.DiscardInBuffer()                           'Clears/Flushes the Serial Port
            serialCOMDiscover.DiscardOutBuffer()

            ' The description command is written without reading a reply here, and the flush after
            ' the pause discards whatever the gauge returns. The label shows the state that was
            ' sent.
            If chkDescriptionText.Checked = False Then ' G-Whiz Description TEXT command for Probes Display
                serialCOMDiscover.WriteLine("<@:L" + WirelessArrayGWHIZ(4) + "08<desc,0>")  'These are the commands to send to Change description   
                lblDescriptionText.Text = "<OFF>"
                chkDescriptionText.Checked = False
            ElseIf chkDescriptionText.Checked = True Then
                serialCOMDiscover.WriteLine("<@:L" + WirelessArrayGWHIZ(4) + "08<desc,1>")  'These are the commands to send to Change description
                lblDescriptionText.Text = "<ON>"
                chkDescriptionText.Checked = True
            Else
                ErrWarning.SetError(txtProbeTimeOut, "Send Description command not recognized.")
                Me.Cursor = Cursors.Arrow
                Value = 0
                Application.DoEvents()
                ProgressBarGWHIZUPload.Value = 0
                Exit Sub
            End If
            System.Threading.Thread.Sleep(sleeptime)
            serialCOMDiscover.DiscardInBuffer()                           'Clears/Flushes the Serial Port
            serialCOMDiscover.DiscardOutBuffer()

            ' A force command is sent only when exactly one of the two force flags is set. If both
            ' or neither are set, nothing is sent, and progress still advances below.
            If GWHIZ_ForceNewtons = True And GWHIZForceLbf = False Then ' G-Whiz to change force in Newtons
                varReply = ""
                serialCOMDiscover.WriteLine("<@:L" + WirelessArrayGWHIZ(4) + "11<F_UNITS,m>")  'These are the commands to send to Change force units to Newtons
                System.Threading.Thread.Sleep(sleeptime)
                varReply = serialCOMDiscover.ReadExisting()
                If varReply = vbAck & vbCr Then
                    System.Threading.Thread.Sleep(sleeptime) ' short time for response to gage
                Else
                    ErrWarning.SetError(cmbForce, "Communication Error -No Response for the Units Command.")
                    Me.Cursor = Cursors.Arrow
                    ProgressBarGWHIZUPload.Value = 0
                    Exit Sub
                End If
                ErrWarning.Clear()
                System.Threading.Thread.Sleep(500)
                serialCOMDiscover.DiscardInBuffer()                           'Clears/Flushes the Serial Port
                serialCOMDiscover.DiscardOutBuffer()
            ElseIf GWHIZ_ForceNewtons = False And GWHIZForceLbf = True Then ' G-Whiz to change force in Lbs
                varReply = ""
                serialCOMDiscover.WriteLine("<@:L" + WirelessArrayGWHIZ(4) + "11<F_UNITS,e>")  'These are the commands to send to Change force units to Lbs
                System.Threading.Thread.Sleep(sleeptime)
                varReply = serialCOMDiscover.ReadExisting()
                If varReply = vbAck & vbCr Then
                    System.Threading.Thread.Sleep(sleeptime) ' short time for response to gage
                Else
                    ErrWarning.SetError(cmbForce, "Communication Error -No Response for the Units Command.")
                    Me.Cursor = Cursors.Arrow
                    ProgressBarGWHIZUPload.Value = 0
                    Exit Sub
                End If
                ErrWarning.Clear()
            End If

            ' Progress moves on whether or not a force command was sent.
            ErrWarning.Clear()
            Value = Value + 10
            Application.DoEvents()
            ProgressBarGWHIZUPload.Value = Value
            System.Threading.Thread.Sleep(500)
            serialCOMDiscover.DiscardInBuffer()                           'Clears/Flushes the Serial Port
            serialCOMDiscover.DiscardOutBuffer()

            ' Same rule as force: the velocity command goes out only when exactly one of the
            ' meters or feet-per-second flags is set.
            If GWHIZ_VelMeters = True And GWHIZVelFps = False Then 'G-Whiz to change Velocity to meters 
                varReply = ""
                serialCOMDiscover.WriteLine("<@:L" + WirelessArrayGWHIZ(4) + "11<V_UNITS,m>")  'These are the commands to send to Change Velocity units to meters
                System.Threading.Thread.Sleep(sleeptime)
                varReply = serialCOMDiscover.ReadExisting()
                If varReply = vbAck & vbCr Then
                    System.Threading.Thread.Sleep(sleeptime) ' short time for response to gage
                Else
                    ErrWarning.SetError(cmbVelunits, "Communication Error- -No Response for the Units Command.")
                    Me.Cursor = Cursors.Arrow
                    ProgressBarGWHIZUPload.Value = 0
                    Exit Sub
                End If
                ErrWarning.Clear()
                System.Threading.Thread.Sleep(500)
                serialCOMDiscover.DiscardInBuffer()                           'Clears/Flushes the Serial Port
                serialCOMDiscover.DiscardOutBuffer()
            ElseIf GWHIZ_VelMeters = False And GWHIZVelFps = True Then 'G-Whiz to change velocity to feet  
                varReply = ""
                serialCOMDiscover.WriteLine("<@:L" + WirelessArrayGWHIZ(4) + "11<V_UNITS,e>")  'These are the commands to send to Change Velocity units to feet
                System.Threading.Thread.Sleep(sleeptime)
                varReply = serialCOMDiscover.ReadExisting()
                If varReply = vbAck & vbCr Then
                    System.Threading.Thread.Sleep(sleeptime) ' short time for response to gage
                Else
                    ErrWarning.SetError(cmbVelunits, "Communication Error- -No Response for the Units Command.")
                    Me.Cursor = Cursors.Arrow
                    ProgressBarGWHIZUPload.Value = 0
                    Exit Sub
                End If
                ErrWarning.Clear()
            End If


            ErrWarning.Clear()
            Value = Value + 10
            Application.DoEvents()
            ProgressBarGWHIZUPload.Value = Value
            System.Threading.Thread.Sleep(500)
            serialCOMDiscover.DiscardInBuffer()                           'Clears/Flushes the Serial Port
            serialCOMDiscover.DiscardOutBuffer()

            ' The parameter command is sent only when exactly one of the three parameter flags is
            ' set; any other combination sends nothing.
            If GWHIZ_ParametersVel = True And GWHIZParameterForce = False And GWHIZParametersWork = False Then 'G-Whiz to change parameter to Velocity
                varReply = ""
                serialCOMDiscover.WriteLine("<@:L" + WirelessArrayGWHIZ(4) + "13<PARAMETER,v>")
                System.Threading.Thread.Sleep(sleeptime)
                varReply = serialCOMDiscover.ReadExisting()
                If varReply = vbAck & vbCr Then
                    System.Threading.Thread.Sleep(sleeptime) ' short time for response to gage
                Else
                    ErrWarning.SetError(cmbParameters, "Communication Error -No Response for the Parameter Command.")
                    Me.Cursor = Cursors.Arrow
                    ProgressBarGWHIZUPload.Value = 0
                    Exit Sub
                End If
                ErrWarning.Clear()
                System.Threading.Thread.Sleep(500)
                serialCOMDiscover.DiscardInBuffer()                           'Clears/Flushes the Serial Port
                serialCOMDiscover.DiscardOutBuffer()
            ElseIf GWHIZ_ParametersVel = False And GWHIZParameterForce = True And GWHIZParametersWork = False Then  '' G-Whiz to change parameter to Force
                varReply = ""
                serialCOMDiscover.WriteLine("<@:L" + WirelessArrayGWHIZ(4) + "13<PARAMETER,f>")  'These are the commands to send to Change parameter to Force
                System.Threading.Thread.Sleep(sleeptime)
                varReply = serialCOMDiscover.ReadExisting()
                If varReply = vbAck & vbCr Then
                    System.Threading.Thread.Sleep(sleeptime) ' short time for response to gage
                Else
                    ErrWarning.SetError(cmbParameters, "Communication Error -No Response for the Parameter Command.")
                    Me.Cursor = Cursors.Arrow
                    ProgressBarGWHIZUPload.Value = 0
                    Exit Sub
                End If
                ErrWarning.Clear()
                System.Threading.Thread.Sleep(500)
                serialCOMDiscover.DiscardInBuffer()                           'Clears/Flushes the Serial Port
                serialCOMDiscover.DiscardOutBuffer()
            ElseIf GWHIZ_ParametersVel = False And GWHIZParameterForce = False And GWHIZParametersWork = True Then  '' G-Whiz to change parameter to Work
                varReply = ""
                serialCOMDiscover.WriteLine("<@:L" + WirelessArrayGWHIZ(4) + "13<PARAMETER,w>")  'These are the commands to send to Change parameter to Work
                System.Threading.Thread.Sleep(sleeptime)
                varReply = serialCOMDiscover.ReadExisting()
                If varReply = vbAck & vbCr Then
                    System.Threading.Thread.Sleep(sleeptime) ' short time for response to gage
                Else
                    ErrWarning.SetError(cmbParameters, "Communication Error -No Response for the Parameter Command.")
                    Me.Cursor = Cursors.Arrow
                    ProgressBarGWHIZUPload.Value = 0
                    Exit Sub
                End If
                ErrWarning.Clear()
                Application.DoEvents()
                ProgressBarGWHIZUPload.Value = Value
            End If

            System.Threading.Thread.Sleep(500)
            serialCOMDiscover.DiscardInBuffer()                           'Clears/Flushes the Serial Port
            serialCOMDiscover.DiscardOutBuffer()

            ErrWarning.Clear()
            ' Worked total with a timeout entered and Velocity as the parameter: 10 + 10 (timeout)
            ' + 10 (force) + 10 (velocity) + 10 (parameter) + 20 (send) + 20 (display) + 10
            ' (final) = 100.
            Value = Value + 10
            Application.DoEvents()
            ProgressBarGWHIZUPload.Value = Value


            'Start SEND Command Up
            'How many send choices made by the operator of G-Whiz gage?
            If chkSendGWHIZTime.Checked = True Then
                NumberSendChoices = NumberSendChoices + 1
                String_Send_Time = "1"
            Else
                String_Send_Time = "0"
            End If

            'Setting to zero for now because there is no Disk location discuss way to collect power dropped from data
            String_Send_Power = "0"

            If chkSendGWHIZVel.Checked = True Then
                NumberSendChoices = NumberSendChoices + 1
                String_Send_Velocity = "1"
            Else
                String_Send_Velocity = "0"
            End If

            If chkSendGWHIZForce.Checked = True Then
                NumberSendChoices = NumberSendChoices + 1
                String_Send_Force = "1"
            Else
                String_Send_Force = "0"
            End If

            If chkSendGWHIZWork.Checked = True Then
                NumberSendChoices = NumberSendChoices + 1
                String_Send_Work = "1"
            Else
                String_Send_Work = "0"
            End If

            'How many send choices made by the operator of G-Whiz gage? Cannot be 3 and can't be none.  Send command only has room for Time,Velocity,Force,Work

            serialCOMDiscover.DiscardInBuffer()                           'Clears/Flushes the Serial Port
            serialCOMDiscover.DiscardOutBuffer()

            ' The gauge accepts one or two send selections. Zero or three or more stop the update
            ' before anything is sent, and the steps already acknowledged stay applied on the
            ' gauge.
            If NumberSendChoices > 0 And NumberSendChoices <= 2 Then

                varReply = ""
                'Send sent here to sent based on checkboxes checked for sending data up
                serialCOMDiscover.WriteLine("<@:L" + WirelessArrayGWHIZ(4) + "16<SEND," + String_Send_Time + "," + String_Send_Power + "," + String_Send_Velocity + "," + String_Send_Force + "," + String_Send_Work + ">")

                System.Threading.Thread.Sleep(sleeptime)
                varReply = serialCOMDiscover.ReadExisting()
                If varReply = vbAck & vbCr Then
                    System.Threading.Thread.Sleep(sleeptime) ' short time for response to gage
                Else
                    ErrWarning.SetError(chkSendGWHIZVel, "Communication Error -No Response for the Send Command.")
                    Me.Cursor = Cursors.Arrow
                    ProgressBarGWHIZUPload.Value = 0
                    Exit Sub
                End If

                ErrWarning.Clear()
                Value = Value + 20
                Application.DoEvents()
                ProgressBarGWHIZUPload.Value = Value

            ElseIf NumberSendChoices = 0 Then
                ' This error is attached to the velocity send checkbox, whichever box the operator
                ' left unchecked.
                ErrWarning.SetError(chkSendGWHIZVel, "At least 1 selection must be checked for G-WHIZ Export")
                Me.Cursor = Cursors.Arrow
                ProgressBarGWHIZUPload.Value = 0
                Exit Sub
            Else
                ErrWarning.SetError(chkSendGWHIZVel, "Only 2 selections can be sent up for G-WHIZ Export")
                Me.Cursor = Cursors.Arrow
                ProgressBarGWHIZUPload.Value = 0
                Exit Sub
            End If

            'Start Display Command Up
            'How many display choices made by the operator of G-Whiz gage? Cannot be 3 and can't be none.  Send command only has room for Time,Velocity,Force,Work

            If chkDisplayGWHIZTime.Checked = True Then
                NumberDisplayChoices = NumberDisplayChoices + 1
                String_Display_Time = "1"
            Else
                String_Display_Time = "0"
            End If

            'Setting to zero for now because there is no Disk location discuss way to collect power dropped from data
            String_Display_Power = "0"

            If chkDisplayGWHIZVel.Checked = True Then
                NumberDisplayChoices = NumberDisplayChoices + 1
                String_Display_Velocity = "1"
            Else
                String_Display_Velocity = "0"
            End If

            If chkDisplayGWHIZForce.Checked = True Then
                NumberDisplayChoices = NumberDisplayChoices + 1
                String_Display_Force = "1"
            Else
                String_Display_Force = "0"
            End If

            If chkDisplayGWHIZWork.Checked = True Then
                NumberDisplayChoices = NumberDisplayChoices + 1
                String_Display_Work = "1"
            Else
                String_Display_Work = "0"
            End If

            serialCOMDiscover.DiscardInBuffer()                           'Clears/Flushes the Serial Port
            serialCOMDiscover.DiscardOutBuffer()

            ' Same one-or-two rule and field order as the send command, checked separately, so
            ' send and display selections may differ.
            If NumberDisplayChoices > 0 And NumberDisplayChoices <= 2 Then
                varReply = ""
                'Display sent here to display based on checkboxes checked for displaying data
                serialCOMDiscover.WriteLine("<@:L" + WirelessArrayGWHIZ(4) + "19<DISPLAY," + String_Display_Time + "," + String_Display_Power + "," + String_Display_Velocity + "," + String_Display_Force + "," + String_Display_Work + ">")

                System.Threading.Thread.Sleep(sleeptime)
                varReply = serialCOMDiscover.ReadExisting()
                If varReply = vbAck & vbCr Then
                    System.Threading.Thread.Sleep(sleeptime) ' short time for response to gage
                Else
                    ErrWarning.SetError(chkDisplayGWHIZVel, "Communication Error -No Response for the Display Command.")
                    Me.Cursor = Cursors.Arrow
                    ProgressBarGWHIZUPload.Value = 0
                    Exit Sub
                End If

                ErrWarning.Clear()
                Value = Value + 20
                Application.DoEvents()
                ProgressBarGWHIZUPload.Value = Value
            ElseIf NumberDisplayChoices = 0 Then
                ErrWarning.SetError(chkDisplayGWHIZVel, "At least 1 selection must be checked for G-WHIZ Display")
                Me.Cursor = Cursors.Arrow
                ProgressBarGWHIZUPload.Value = 0
                Exit Sub
            Else
                ErrWarning.SetError(chkDisplayGWHIZVel, "Only 2 selections can be sent up for G-WHIZ Display")
                Me.Cursor = Cursors.Arrow
                ProgressBarGWHIZUPload.Value = 0
                Exit Sub
            End If

            Value = Value + 10
            Application.DoEvents()
            ProgressBarGWHIZUPload.Value = Value

            ErrWarning.Clear()
            ' These flags are set only after every command above has been acknowledged, so an
            ' early exit leaves them unchanged.
            _MessageUpload = True
            Dim dlg As New dlgUploadMessage()
            dlg.Show()
            ' The notice asks the operator to leave the screen, and _GaugeUpdated is set at the
            ' same point.
            lblCALNotice.Text = "Global Parameter Update Complete. Please Exit Screen to Commit Changes."
            Me.Cursor = Cursors.Arrow
            _GaugeUpdated = True
            serialCOMDiscover.DiscardInBuffer()                           'Clears/Flushes the Serial Port
            serialCOMDiscover.DiscardOutBuffer()
            ' Progress is zeroed once the upload dialog is shown, ready for the next run.
            ProgressBarGWHIZUPload.Value = 0
            Value = 0
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Asks for confirmation before uploading the grid-defined program structure. The notice,
    ''' progress and grid errors are cleared after the prompt whichever button is pressed.
    ''' </summary>
    Private Sub btnUpdateGWHIZParameters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateGWHIZParameters.Click
        Dim response As MsgBoxResult = MessageBox.Show("Are you sure you want to update the G-WHIZ Program Structure?", "Wireless G-WHIZ Upload", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
        lblCALNotice.Text = ""
        Value = 0
        ProgressBarGWHIZUPload.Value = 0
        ErrWarningGrid.Clear()

        If response = MsgBoxResult.Ok Then    ' User chose OK.
            ' When grid errors are reported nothing is uploaded and the routine returns without
            ' further message.
            If DoGridErrorsExist() Then
                Exit Sub
            Else
                ' The grid is passed directly, so the upload uses its current contents at the
                ' moment of confirmation.
                UploadMessage(GridSpread)
            End If

        End If            'End Response = MsgBoxResult.OK
    End Sub
End Class
