Imports System.Threading
Imports Microsoft.Win32
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.IO.Ports
Imports System.ComponentModel
Imports System.Reflection

Partial Public Class frmSearch
    Inherits System.Windows.Forms.Form

#Region "          Subroutines"
    ''' <summary>
    ''' This Subroutine will Update the Wireless MobileCollect Base Station 
    ''' </summary>
    Private Sub UpdateBaseUnit_Mobile_Collect()
        Try
            'This block of code will take care of the connection on Mobile Collect USB Base Stations
            If Wireless_Base_Updated = False Then
                ' The reply is cut into lines at each carriage return and blank lines are dropped,
                ' so the field indices below count only non-empty lines.
                FindBaseStationArrayInformation = strDataCOM1.Split(New Char() {ControlChars.Cr}, StringSplitOptions.RemoveEmptyEntries)

                grpBaseStation.Enabled = True
                ' A 26-line reply puts base ID, network ID, PAN ID and RF channel at fields 20 to
                ' 23. Any other count changes nothing and leaves Wireless_Base_Updated False, so
                ' the next call parses again.
                If FindBaseStationArrayInformation.Length = 26 Then

                    'Serial Number of Base
                    Dim baseserial As String = FindBaseStationArrayInformation(6)
                    ' Each field keeps only the text after its last "..", trimmed. A field without
                    ' ".." gives LastIndexOf -1, so the value becomes the whole line minus its
                    ' first character.
                    baseserial = baseserial.Substring(baseserial.LastIndexOf("..") + 2).Trim
                    lblbaseserial.Text = baseserial
                    Wireless_MC_USB_Base_Serial = baseserial

                    'This is the model number of the base stastion
                    Dim basemodel As String = FindBaseStationArrayInformation(3)
                    basemodel = basemodel.Substring(basemodel.LastIndexOf("..") + 2).Trim
                    lblBaseModel.Text = basemodel
                    Wireless_BaseModel = basemodel

                    'This is the firmware ver
                    Dim basefirmwarever As String = FindBaseStationArrayInformation(4)
                    basefirmwarever = basefirmwarever.Substring(basefirmwarever.LastIndexOf("..") + 2).Trim
                    lblBaseFirmwareVer.Text = basefirmwarever
                    BaseStation_Version = basefirmwarever

                    'Base firmware launch date.
                    Dim basefirmwaredate As String = FindBaseStationArrayInformation(5)
                    basefirmwaredate = basefirmwaredate.Substring(basefirmwaredate.LastIndexOf("..") + 2).Trim
                    lblBaseFirmwareDate.Text = basefirmwaredate
                    BaseStation_Version_Date = basefirmwaredate

                    'Operation Mode of base station
                    Dim Operationmode As String = FindBaseStationArrayInformation(8)
                    Operationmode = Operationmode.Substring(Operationmode.LastIndexOf("..") + 2).Trim
                    lblBaseOperationalMode.Text = Operationmode

                    'Base Description
                    Dim basedescription As String = FindBaseStationArrayInformation(10)
                    basedescription = basedescription.Substring(basedescription.LastIndexOf("..") + 2).Trim
                    lblBaseDescription.Text = basedescription


                    'Locate BaseID
                    BaseStationID = FindBaseStationArrayInformation(20)
                    BaseStationID = BaseStationID.Substring(BaseStationID.LastIndexOf("..") + 2).Trim
                    lblBaseStationID.Text = BaseStationID


                    'Locate BaseNetworkID
                    BaseNetworkID = FindBaseStationArrayInformation(21)
                    BaseNetworkID = BaseNetworkID.Substring(BaseNetworkID.LastIndexOf("..") + 2).Trim
                    Old_Base_NetworkID = BaseNetworkID
                    lblBaseNetworkID.Text = BaseNetworkID

                    'Locate BasePANID
                    BasePanID = FindBaseStationArrayInformation(22)
                    BasePanID = BasePanID.Substring(BasePanID.LastIndexOf("..") + 2).Trim
                    lblBasePANID.Text = BasePanID
                    'These values will be used for change of the BASE PAN ID to the MOBILE COMM 
                    'these HEX values were received and converted from messages
                    Base_PAN_ID_HEX_Value1 = "&H" & BasePanID.Substring(0, 2)
                    ' The "&H" prefix makes the implicit String-to-Byte conversion below read each
                    ' pair of characters as hexadecimal. For example a PAN ID of "1A2B" yields
                    ' &H1A = 26 and &H2B = 43. A PAN ID shorter than four characters, or with
                    ' non-hex text, throws here, and the Catch ends the update with
                    ' Wireless_Base_Updated still False.
                    Base_PAN_ID_HEX_Value2 = "&H" & BasePanID.Substring(2, 2)
                    'These code are used to convert the result to BYTES 
                    Dim data1 As Byte = Base_PAN_ID_HEX_Value1
                    Dim data2 As Byte = Base_PAN_ID_HEX_Value2
                    'This sends the Original Base Station PAN ID to the Mobile
                    Send_PAN_ID_Original_HEX = New Byte() {data1, data2}

                    ' After a channel change the base is not asked for its channel. RF_Selected is
                    ' shown and kept instead, and the detection-channel message goes out at once.
                    If WirelessBase_RF_CH_Changed = False Then
                        'Located BaseRFChannel
                        BaseRFChannel = FindBaseStationArrayInformation(23)
                        BaseRFChannel = BaseRFChannel.Substring(BaseRFChannel.LastIndexOf("..") + 2).Trim
                        lblBaseRFChannel.Text = BaseRFChannel

                    Else
                        'Changing channels stuff
                        lblBaseRFChannel.Text = String.Empty
                        BaseRFChannel = RF_Selected
                        lblBaseRFChannel.Text = BaseRFChannel
                        OriginaBaseRFChannel = BaseRFChannel
                        serialCOMDiscover.Write(Send_UpdateDetection_channel)
                        Default_Channel_Mode = True

                    End If
                    ' Default_Channel_Mode lets the detection-channel message go out only once.
                    ' The Else branch above already sets it, so the two writes never both run in
                    ' one call.
                    If Default_Channel_Mode = False Then
                        OriginaBaseRFChannel = BaseRFChannel
                        serialCOMDiscover.Write(Send_UpdateDetection_channel)
                        Default_Channel_Mode = True
                    End If


                    ' Set only after every field is parsed, so an exception above leaves it False
                    ' and the base is read again next time.
                    Wireless_Base_Updated = True


                End If

                ' Same steps as the 26-line form, but this layout has one more line before the
                ' IDs, so base ID, network ID, PAN ID and RF channel are read from 21 to 24.
                If FindBaseStationArrayInformation.Length = 27 Then

                    'Serial Number of Base
                    Dim baseserial As String = FindBaseStationArrayInformation(6)
                    baseserial = baseserial.Substring(baseserial.LastIndexOf("..") + 2).Trim
                    lblbaseserial.Text = baseserial
                    Wireless_MC_USB_Base_Serial = baseserial


                    'This is the model number of the base stastion
                    Dim basemodel As String = FindBaseStationArrayInformation(3)
                    basemodel = basemodel.Substring(basemodel.LastIndexOf("..") + 2).Trim
                    lblBaseModel.Text = basemodel
                    Wireless_BaseModel = basemodel

                    'This is the firmware ver
                    Dim basefirmwarever As String = FindBaseStationArrayInformation(4)
                    basefirmwarever = basefirmwarever.Substring(basefirmwarever.LastIndexOf("..") + 2).Trim
                    lblBaseFirmwareVer.Text = basefirmwarever
                    BaseStation_Version = basefirmwarever


                    'Base firmware launch date.
                    Dim basefirmwaredate As String = FindBaseStationArrayInformation(5)
                    basefirmwaredate = basefirmwaredate.Substring(basefirmwaredate.LastIndexOf("..") + 2).Trim
                    lblBaseFirmwareDate.Text = basefirmwaredate
                    BaseStation_Version_Date = basefirmwaredate

                    'Operation Mode of base station
                    Dim Operationmode As String = FindBaseStationArrayInformation(8)
                    Operationmode = Operationmode.Substring(Operationmode.LastIndexOf("..") + 2).Trim
                    lblBaseOperationalMode.Text = Operationmode

                    'Base Description
                    Dim basedescription As String = FindBaseStationArrayInformation(10)
                    basedescription = basedescription.Substring(basedescription.LastIndexOf("..") + 2).Trim
                    lblBaseDescription.Text = basedescription

                    'Locate BaseID
                    BaseStationID = FindBaseStationArrayInformation(21)
                    BaseStationID = BaseStationID.Substring(BaseStationID.LastIndexOf("..") + 2).Trim
                    lblBaseStationID.Text = BaseStationID


                    'Locate BaseNetworkID
                    BaseNetworkID = FindBaseStationArrayInformation(22)
                    BaseNetworkID = BaseNetworkID.Substring(BaseNetworkID.LastIndexOf("..") + 2).Trim
                    Old_Base_NetworkID = BaseNetworkID
                    lblBaseNetworkID.Text = BaseNetworkID

                    'Locate BasePANID
                    BasePanID = FindBaseStationArrayInformation(23)
                    BasePanID = BasePanID.Substring(BasePanID.LastIndexOf("..") + 2).Trim
                    lblBasePANID.Text = BasePanID

                    'These values will be used for change of the BASE PAN ID to the MOBILE COMM 

                    'these HEX values were received and converted from messages
                    Base_PAN_ID_HEX_Value1 = "&H" & BasePanID.Substring(0, 2)
                    Base_PAN_ID_HEX_Value2 = "&H" & BasePanID.Substring(2, 2)
                    'These code are used to convert the result to BYTES 
                    Dim data1 As Byte = Base_PAN_ID_HEX_Value1
                    Dim data2 As Byte = Base_PAN_ID_HEX_Value2

                    'This sends the Original Base Station PAN ID to the Mobile
                    Send_PAN_ID_Original_HEX = New Byte() {data1, data2}

                    If WirelessBase_RF_CH_Changed = False Then
                        'Located BaseRFChannel
                        BaseRFChannel = FindBaseStationArrayInformation(24)
                        BaseRFChannel = BaseRFChannel.Substring(BaseRFChannel.LastIndexOf("..") + 2).Trim
                        lblBaseRFChannel.Text = BaseRFChannel

                    Else
                        'Changing channels stuff
                        lblBaseRFChannel.Text = String.Empty
                        BaseRFChannel = RF_Selected
                        lblBaseRFChannel.Text = BaseRFChannel
                        OriginaBaseRFChannel = BaseRFChannel
                        serialCOMDiscover.Write(Send_UpdateDetection_channel)
                        Default_Channel_Mode = True

                    End If
                    If Default_Channel_Mode = False Then
                        OriginaBaseRFChannel = BaseRFChannel
                        serialCOMDiscover.Write(Send_UpdateDetection_channel)
                        Default_Channel_Mode = True
                    End If


                    Wireless_Base_Updated = True


                End If
            End If

        Catch ex As Exception
        End Try

    End Sub


    Private Sub UpdateWirelessUnit()

        ' This write is outside the Try, so a port error here reaches the caller.
        If Changed_Channel = True Then
            serialCOMDiscover.Write("<#C" & OriginaBaseRFChannel)
        End If


        Try
            TabBaseStation.SelectedTab = TabWirelessSetup
            ' Fields up to index 19 are read below. With fewer than 20 lines the setup tab is
            ' shown but none of its fields change.
            If wirelessArray.Length < 20 Then
                WirelessSignal.Text = "Requested Serial String was incorrectly sent to the Wireless Gauge"
                ConnectionStatus.BackColor = Color.Red
                Exit Sub
            End If

            grpWirelessDeviceInformation.Enabled = True
            ' A removal reads the gauge from this report, which later replies replace.
            MC_Remove_AssociationInformation = wirelessArray.Clone

            'This locates the Model Number
            MM_ModelNumber = wirelessArray(13)
            ' Index 13 is read again below into Current_Wireless_Module_ID, so both hold the same
            ' text.
            MM_ModelNumber = MM_ModelNumber.Substring(MM_ModelNumber.LastIndexOf("..") + 2).Trim
            lblMobileModuleID.Text = MM_ModelNumber

            Dim firmmware_revision As String = wirelessArray(4)
            firmmware_revision = firmmware_revision.Substring(firmmware_revision.LastIndexOf("..") + 2).Trim
            lblMobileFirmwareVersion.Text = firmmware_revision

            Dim firmware_date As String = wirelessArray(5)
            firmware_date = firmware_date.Substring(firmware_date.LastIndexOf("..") + 2).Trim
            lblMobileFirmwareDate.Text = firmware_date


            SerialNumber = wirelessArray(6)
            SerialNumber = SerialNumber.Substring(SerialNumber.LastIndexOf("..") + 2).Trim
            lblMobileSerial.Text = SerialNumber
            SerialNumber_Parse = SerialNumber

            Dim mobilemodulelabel As String = wirelessArray(9)
            mobilemodulelabel = mobilemodulelabel.Substring(mobilemodulelabel.LastIndexOf("..") + 2).Trim
            lbMobileModuleLabel.Text = mobilemodulelabel
            MM_MobileModuleLabel = lbMobileModuleLabel.Text

            Dim mobilemode As String = wirelessArray(10)
            mobilemode = mobilemode.Substring(mobilemode.LastIndexOf("..") + 2).Trim
            lblMobileMode.Text = mobilemode

            Dim mobilegagetype As String = wirelessArray(11)
            mobilegagetype = mobilegagetype.Substring(mobilegagetype.LastIndexOf("..") + 2).Trim
            lblMobileGageType.Text = mobilegagetype

            Dim mobilemodelnumber As String = wirelessArray(3)
            mobilemodelnumber = mobilemodelnumber.Substring(mobilemodelnumber.LastIndexOf("..") + 2).Trim
            lblMobileModelNumber.Text = mobilemodelnumber


            MM_NetworkSN = wirelessArray(15)
            MM_NetworkSN = MM_NetworkSN.Substring(MM_NetworkSN.LastIndexOf("..") + 2).Trim
            lblMobileNetworkSN.Text = MM_NetworkSN

            MM_Base_BaseID = wirelessArray(16)
            MM_Base_BaseID = MM_Base_BaseID.Substring(MM_Base_BaseID.LastIndexOf("..") + 2).Trim

            MM_Base_NetworkSN = wirelessArray(17)
            MM_Base_NetworkSN = MM_Base_NetworkSN.Substring(MM_Base_NetworkSN.LastIndexOf("..") + 2).Trim
            ' These labels show the base ID and base network ID the module targets, as just
            ' parsed from fields 16 and 17.
            lblMobileTargetBaseID.Text = MM_Base_BaseID
            lblBaseNetworkSN.Text = MM_Base_NetworkSN

            'updating the Mobile setup panel
            MobilePanID = wirelessArray(18)
            MobilePanID = MobilePanID.Substring(MobilePanID.LastIndexOf("..") + 2).Trim
            lblMobilePanID.Text = MobilePanID
            MM_PanID = MobilePanID

            'These values will be used for change of PAN ID
            MM_PAN_ID_HEX_Value1 = "&H" & MM_PanID.Substring(0, 2)
            ' Same hex conversion as for the base PAN ID, and MM_PanID likewise needs at least
            ' four characters.
            MM_PAN_ID_HEX_Value2 = "&H" & MM_PanID.Substring(2, 2)
            'These code are used to convert the result to BYTES 

            Dim data1 As Byte = MM_PAN_ID_HEX_Value1
            Dim data2 As Byte = MM_PAN_ID_HEX_Value2

            'This sends the Original Mobile Station PAN ID to the Mobile
            Send_MM_PAN_ID_Original_HEX = New Byte() {data1, data2}

            'Finally findinig the Current_Wireless_Module ID
            Current_Wireless_Module_ID = wirelessArray(13)
            Current_Wireless_Module_ID = Current_Wireless_Module_ID.Substring(Current_Wireless_Module_ID.LastIndexOf("..") + 2).Trim

            'Updating the Mobile RF Channel 
            MobileRFChannel = wirelessArray(19)
            MobileRFChannel = MobileRFChannel.Substring(MobileRFChannel.LastIndexOf("..") + 2).Trim
            ' Send_Old_channel keeps this channel as read, so it can be restored after a channel
            ' change.
            lblMobileRFChannel.Text = MobileRFChannel
            'This sets the old channel so that the value can change back when needed
            Send_Old_channel = MobileRFChannel
            lbBaseRFChannel.Text = BaseRFChannel

            ' This sleep blocks the UI thread for 200 ms.
            Thread.Sleep(200)

        Catch ex As Exception
        End Try

    End Sub
    Private Sub frmSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' The diagnostics form opens only after a base has been found. The two-second sleep runs
        ' on the UI thread and freezes the form before it shows.
        If Find_COM_Port_On_Button_Push = True AndAlso e.KeyCode = Keys.F12 AndAlso e.Control Then
            frmDiags = New frmDiagnostic
            Hot_Key_Pushed = True
            Thread.Sleep(2000)
            frmDiags.Show()
        End If


        If e.KeyCode = Keys.F2 Then

            'scanning for com ports 
            Try

                'picking up all the com ports on the PC
                For intloop = 0 To ActiveCOM.Count - 1
                    ' Each port is probed inside its own Try, so a port that fails to open or
                    ' answer is skipped and the scan moves on.
                    Try
                        ' Every probed port is in the list, whether or not a base answers on it,
                        ' and a later scan does not add it twice.
                        If Not cboCOMPort.Items.Contains(ActiveCOM(intloop)) Then cboCOMPort.Items.Add(ActiveCOM(intloop))
                        serialCOMDiscover.PortName = ActiveCOM(intloop)
                        Selected_COM_Port = ActiveCOM(intloop)
                        'This block ensures the RF value is changed ie different baud rate
                        serialCOMDiscover.BaudRate = 9600
                        Communication_Protocol_Defaults()

                        ' Parity and data bits are set after Communication_Protocol_Defaults, so
                        ' they hold whatever that call set. The baud rate is set before the call
                        ' and not again.
                        serialCOMDiscover.Parity = Parity.None
                        serialCOMDiscover.DataBits = 8


                        'Enabling the Serial Port
                        serialCOMDiscover.DtrEnable = True


                        ' With a channel change pending, the base reply is marked for parsing
                        ' again. The base is sent the new channel and given one second before the
                        ' settings request.
                        If WirelessBase_RF_CH_Changed = False Then
                            'this opens the com port
                            serialCOMDiscover.Open()
                        Else
                            'this opens the com port
                            Wireless_Base_Updated = False
                            serialCOMDiscover.Open()
                            serialCOMDiscover.Write(" <#B" & RF_Selected)
                            Thread.Sleep(1000)

                        End If
                        'This code sends the simple Review Setting Message 
                        serialCOMDiscover.Write(Send_Enter_Setup_Mode)
                        Thread.Sleep(1000)
                        serialCOMDiscover.Write("<*")
                        Thread.Sleep(1000)
                        ' ReadExisting returns only what arrived during the two one-second waits,
                        ' so a slower reply is missed and the port is treated as having no base.
                        strDataCOM1 = serialCOMDiscover.ReadExisting


                        ' The GageWay check comes first. That branch enables neither the output
                        ' group nor the channel-change button.
                        If strDataCOM1.Contains("GageWay Wireless") Then

                            'This updates the base station
                            UpdateBaseUnit()


                            cboCOMPort.Text = ActiveCOM(intloop)
                            cboBaudRate.Text = "9600"
                            cboBaudRate.Enabled = False
                            cboCOMPort.Enabled = False
                            grpBaseStation.Enabled = True
                            btnDisconnectBase.Enabled = True
                            'Find Button pressed is  set to true
                            FindBasePressed = True
                            Find_COM_Port_On_Button_Push = True
                            SerialPortStatus.Text = "A COM Port was found and the Wireless Base is now active.............."
                            ConnectionStatus.BackColor = Color.LightGreen
                            ' Exit Sub leaves the matching port open for later use. Ports that do
                            ' not match are closed below.
                            Exit Sub
                        ElseIf (strDataCOM1.Contains("MobileCollect USB Base") = True Or strDataCOM1.Contains("MobileCollect USB MicroBase") = True) Then
                            'This updates the base station
                            UpdateBaseUnit_Mobile_Collect()
                            ' Cleared after the base is parsed, so a pending channel applies to
                            ' this scan only.
                            WirelessBase_RF_CH_Changed = False
                            cboCOMPort.Text = ActiveCOM(intloop)
                            cboBaudRate.Text = "9600"
                            cboBaudRate.Enabled = False
                            cboCOMPort.Enabled = False
                            grpBaseStation.Enabled = True
                            btnDisconnectBase.Enabled = True
                            'Find Button pressed is  set to true
                            FindBasePressed = True
                            Find_COM_Port_On_Button_Push = True
                            SerialPortStatus.Text = "A COM Port was found and the Wireless Base is now active.............."
                            ConnectionStatus.BackColor = Color.LightGreen
                            grpGlobalOutput.Enabled = True
                            btnChangeChannel.Enabled = True
                            Exit Sub


                        Else
                            'close the port and continue searching for active ports

                            serialCOMDiscover.Close()

                        End If

                    Catch ex As Exception


                    End Try
                Next
                'if a active com port was not found then disable disconnect base port and change status
                If Find_COM_Port_On_Button_Push = False Then
                    ' Reached only when no port has matched in this scan or any earlier one, since
                    ' nothing here clears Find_COM_Port_On_Button_Push.
                    btnDisconnectBase.Enabled = False
                    'Reset the Status Labels
                    SerialPortStatus.Text = "No active Wireless Base was found on PC. Please have a Wireless Base Unit attached."
                    ConnectionStatus.BackColor = Color.Red

                    Dim result As MsgBoxResult = MessageBox.Show("No active Wireless Base was found on PC. Please have a Wireless Base Unit attached." & vbCrLf & vbCrLf & _
                                                                                           " If problem persists please reset the base configuration", "Wireless Base Communication Issues", MessageBoxButtons.RetryCancel)
                    'this block will listen to the user on when to quit scanning or try again for the base
                    If result = MsgBoxResult.Retry Then
                        'Disconnect the base station
                        DiscoverIndicatorCOMPort()
                        'Clearing out Serial ports 16 serial ports
                        serialCOMDiscover.Write("<#C" & OriginaBaseRFChannel)
                        ' Remove_Pass_Thru is always written as its first five bytes, so every use
                        ' relies on it holding at least five.
                        serialCOMDiscover.Write(Remove_Pass_Thru, 0, 5)

                        serialCOMDiscover.Write(Send_Return_Normal_Mode)
                        serialCOMDiscover.Write("<W")
                        'Enter the device into her normal mode
                        btnFindButton_Click(Nothing, Nothing)

                    Else
                        ''Exit the program if no Base present
                        Me.Close()
                    End If


                End If
            Catch ex As Exception

                MessageBox.Show("There was a problem locating the Wireless Base COM Port." & vbCrLf & vbCrLf & _
                                     "1. Please have a Wireless Base Unit attached." & vbCrLf & vbCrLf & _
                                         "2. Make Sure no other programs are referencing the COM port." & vbCrLf & vbCrLf & _
                                        "3. Make sure the correct Wireless Base drivers have been installed." & vbCrLf, "COM Port Warning", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                DiscoverIndicatorCOMPort()
                Exit Sub
            End Try

        End If
    End Sub

    Private Sub btnAssociateGauge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAssociateGauge.Click
        Dim ChannelChangeNeeded As Boolean = False
        value = 0
        'This block of code is used to configure the Wireless Radio on the Mobile Module.
        'This block of code determines if a Legacy or Deluxe radio
        Try
            ' The mobile's PAN ID alone picks the 900 MHz path. It is checked before the base
            ' serial, so any base whose mobile reports this PAN ID takes that path.
            If MobilePanID = "3249" Then
                _900MhZGage = True
                Config_900MHz_Radio()


                'Block of code is used to configure the SN-33333-00 radios
            ElseIf Wireless_MC_USB_Base_Serial.StartsWith("MC-USB") Or Wireless_MC_USB_Base_Serial.StartsWith("MC-MIB") Or Wireless_MC_USB_Base_Serial.StartsWith("MC-UR2") Or Wireless_MC_USB_Base_Serial.StartsWith("MC-2R2") Then
                ' These base serial prefixes select the MobileCollect USB sequence. Every other
                ' base takes the legacy sequence in the Else branch.
                SerialPortCOMControl_MC_USB()

                Gauge_Associated = True
                serialCOMDiscover.DiscardInBuffer()
                serialCOMDiscover.DiscardOutBuffer()
                SetupParameters.Build_Configuration_Message_Structure_MC_USB()
                Application.DoEvents()
                ' The progress bar is set eleven times, from 0 in steps of 10, ending at 100. Its
                ' Maximum must be at least 100, and one more step would pass 100 and throw into
                ' the Catch.
                progressbar.Value = value
                value += 10

                ' The pass-through write below sends exactly 86 bytes of HexValues, so this
                ' conversion must leave at least that many.
                SetupParameters.MC_USB_Convert_To_Byte()

                'It is important to understand the original condition of the radios prefore you beginnning your sequence

                'Start off in the setup mode
                'You wait for the radio to go into setup mode

                'Then Change PAN ID of the MM to the BaseStation Pan ID
                serialCOMDiscover.Write(Send_PAN_ID_Change)
                Application.DoEvents()
                progressbar.Value = value
                value += 10

                ' Only two bytes go out: the module's own PAN ID, high byte then low byte.
                serialCOMDiscover.Write(Send_MM_PAN_ID_Original_HEX, 0, 2)
                Application.DoEvents()
                progressbar.Value = value
                value += 10

                'Put radio back into verbosemode
                serialCOMDiscover.Write(Send_Verbose_Message)

                ' Channels compare as text, so "5" and "05" count as different. When they differ
                ' the base moves to the module's channel, and the flag records it.
                If BaseRFChannel <> MobileRFChannel Then
                    serialCOMDiscover.Write("<#C" & MobileRFChannel)
                    ChannelChangeNeeded = True
                Else
                    serialCOMDiscover.Write("<#C" & lblBaseRFChannel.Text)
                End If


                Application.DoEvents()
                progressbar.Value = value
                value += 10
                System.Threading.Thread.Sleep(400)

                'pasthroughMode
                'hit the passthroughmode
                serialCOMDiscover.Write(MC_USB_33333)
                Application.DoEvents()
                progressbar.Value = value
                value += 10


                'Now send the MM the upload data
                serialCOMDiscover.Write(HexValues.ToArray, 0, 86)
                Application.DoEvents()
                progressbar.Value = value
                value += 10
                'This delay is to ensure that the message is transmitted to the wireless module
                Thread.Sleep(2000)
                'This delay is used to make sure the configuration information is saved in the radio 
                System.Threading.Thread.Sleep(400)
                ' By now the module has had 2.4 seconds (2000 + 400 ms) to receive and store the
                ' 86-byte block. The base then always goes back to its own channel, whether or not
                ' it moved above.
                Application.DoEvents()
                progressbar.Value = value
                value += 10
                'Revert back the ChannelChanges if needed
                serialCOMDiscover.Write("<#C" & lblBaseRFChannel.Text)

                'Send original Base Station PAN ID on Base
                'simulates button press on gauge
                serialCOMDiscover.Write(Send_PAN_ID_Change)
                Application.DoEvents()
                progressbar.Value = value
                value += 10
                serialCOMDiscover.Write(Send_PAN_ID_Original_HEX, 0, 2)
                Application.DoEvents()
                progressbar.Value = value
                value += 10

                'simulate Gauge Button press on Mobile Module 
                'send actual Mobile Module PAN ID 

                serialCOMDiscover.Write(MC_EVDARIA_Wireless_Indicator_StartID)
                ' Each indicator message is the start ID, the module ID, then a three-byte finish.
                ' It is sent twice, once with each finish code.
                serialCOMDiscover.Write(MC_EVDARIA_Wireless_Indicator_Module_ID)
                serialCOMDiscover.Write(MC_EVDARIA_Wireless_Indicator_FinishID1, 0, 3)

                serialCOMDiscover.Write(MC_EVDARIA_Wireless_Indicator_StartID)
                serialCOMDiscover.Write(MC_EVDARIA_Wireless_Indicator_Module_ID)
                serialCOMDiscover.Write(MC_EVDARIA_Wireless_Indicator_FinishID2, 0, 3)
                'Sleep to ensure that the reading is done correctly before you change RF channel back
                'Return RF Channel back to base operations
                Thread.Sleep(400)
                serialCOMDiscover.Write(Send_Return_Normal_Mode)
                Application.DoEvents()
                progressbar.Value = value
                value += 10

                'Return the Mobile Module back into the normal mode
                serialCOMDiscover.Write(Send_Enter_Setup_Mode)
                Application.DoEvents()
                progressbar.Value = value
                value += 10

                Update_Grid_After_Association()


                progressbar.Value = 0
                value = 0
                HexValues.Clear()
                MC_USB_Configuration_Data_Array.Clear()
                MC_USB_Configuration_Data_Array.Clear()
                MC_USB_Configuration_Data_Array.Clear()
                MC_USB_Configuration_Data_Array.Clear()
                ' Both branches send the same pair, so the base always returns to its own channel
                ' and then to channel 14.
                If ChannelChangeNeeded = True Then

                    serialCOMDiscover.Write("<#C" & lblBaseRFChannel.Text)
                    serialCOMDiscover.Write(Send_UpdateDetection_channel) 'Set it to wireless Detection Mode
                Else
                    serialCOMDiscover.Write("<#C" & lblBaseRFChannel.Text)
                    serialCOMDiscover.Write(Send_UpdateDetection_channel) 'Set it to wireless Detection Mode

                End If

            Else
                'This block of code is used to configure older legacy radios with module ID from 74224 and higher
                Gauge_Associated = True
                serialCOMDiscover.DiscardInBuffer()
                serialCOMDiscover.DiscardOutBuffer()
                SetupParameters.Build_Configuration_Data_structure()


                'Step 2 .The structure must be converted to an array of bytes
                SetupParameters.convert_To_Byte()


                'Thread sleep to allow the radio to go into setup mode
                Thread.Sleep(400)
                'Step 3 PER the MM documentation place the radio into PassThrough Mode
                serialCOMDiscover.Write(Send_PAN_ID_Change)

                'Now change back the ID. Then place her into Hex Value s
                serialCOMDiscover.Write(Send_MM_PAN_ID_Original_HEX, 0, 2)
                'Sending the wireless setup Options to the MM
                Thread.Sleep(400)

                'Step 5 hit the passthroughmode Then Send the Gage ID 
                serialCOMDiscover.Write(Send_Pass_Thru)
                ' The whole block goes out: 82 bytes for the usual addresses, one more for each
                ' further 0x11 or 0x13 entry (a channel of 17 or 19, or such a checksum).
                serialCOMDiscover.Write(HexValues.ToArray, 0, HexValues.Count)

                'Step 6 exit pass through mode and enter setupmode
                Thread.Sleep(400)
                serialCOMDiscover.Write(Remove_Pass_Thru, 0, 5)
                Thread.Sleep(400)

                serialCOMDiscover.Write(Send_Enter_Setup_Mode)


                'Step 7 sets the Base Station Into the verbose mode
                serialCOMDiscover.Write(Send_Verbose_Message)

                'Step 8 We hit the Gage Button
                'Change PAN ID for upload transmit in verbose mode
                serialCOMDiscover.Write(Send_PAN_ID_Change)
                serialCOMDiscover.Write(Send_PAN_ID_Original_HEX, 0, 2)
                Thread.Sleep(400)
                serialCOMDiscover.Write(MC_EVDARIA_Wireless_Indicator_StartID)
                ' The legacy path sends MM_ModelNumber, read from field 13 of the module reply, as
                ' the module ID.
                serialCOMDiscover.Write(MM_ModelNumber)
                serialCOMDiscover.Write(MC_EVDARIA_Wireless_Indicator_FinishID1, 0, 3)
                serialCOMDiscover.Write(MC_EVDARIA_Wireless_Indicator_StartID)
                serialCOMDiscover.Write(MM_ModelNumber)
                serialCOMDiscover.Write(MC_EVDARIA_Wireless_Indicator_FinishID2, 0, 3)

                'Step 9 change the Mobile Module back into normal mode
                serialCOMDiscover.Write(Send_Return_Normal_Mode)
                serialCOMDiscover.Write(Send_Enter_Setup_Mode)

                serialCOMDiscover.DiscardInBuffer()
                serialCOMDiscover.DiscardOutBuffer()

                Button_Push_Associte_W_Gage = False


            End If
            ' Cleared on every path that finishes without an exception, including the 900 MHz one.
            Button_Push_Associte_W_Gage = False

        Catch ex As Exception
            ' On any failure the port leaves pass-through and returns to setup mode, unless the
            ' port is closed or unavailable and these writes fail too. The configuration buffers
            ' and progress are reset so the next attempt starts empty, the gauge is not counted
            ' as associated, and the user is told.
            Gauge_Associated = False
            Try
                serialCOMDiscover.Write(Remove_Pass_Thru, 0, 5)
                Thread.Sleep(400)
                serialCOMDiscover.Write(Send_Enter_Setup_Mode)
            Catch
            End Try
            MC_USB_Configuration_Data_Array.Clear()
            progressbar.Value = 0
            value = 0
            HexValues.Clear()
            MessageBox.Show("The Wireless Gauge could not be associated with the current base station. Please check the Wireless Base connection and select the Association Gauge Button again.", "Association Failed", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try

    End Sub

    Private Sub Associate_NEW_Gage()

        'This block of code is used to simply add a new gage to the MM 

        Try
            ' Unlike the button handler, this returns right after the 900 MHz setup and does not
            ' set _900MhZGage.
            If MobilePanID = "3249" Then
                Config_900MHz_Radio()
                Exit Sub
            End If

            Gauge_Associated = True
            serialCOMDiscover.DiscardInBuffer()
            serialCOMDiscover.DiscardOutBuffer()
            SetupParameters.Build_Configuration_Data_structure()


            'Step 2 .The structure must be converted to an array of bytes
            SetupParameters.convert_To_Byte()


            'Thread sleep to allow the radio to go into setup mode
            Thread.Sleep(400)
            'Step 3 PER the MM documentation place the radio into PassThrough Mode
            serialCOMDiscover.Write(Send_PAN_ID_Change)

            'Step 4 simulate button pushing .. which transmits MM ID to the Base. Thien change PAN ID
            serialCOMDiscover.Write(Send_PAN_ID_Change_HEX, 0, 2)

            'Sending the wireless setup Options to the MM
            Thread.Sleep(400)

            'Step 5 hit the passthroughmode Then Send the Gage ID 
            serialCOMDiscover.Write(Send_Pass_Thru)
            ' The whole block goes out, escapes and checksum included. The PAN ID written before
            ' this is Send_PAN_ID_Change_HEX, not the module's own.
            serialCOMDiscover.Write(HexValues.ToArray, 0, HexValues.Count)

            'Step 6 exit pass through mode and enter setupmode
            Thread.Sleep(400)
            serialCOMDiscover.Write(Remove_Pass_Thru, 0, 5)
            Thread.Sleep(400)

            serialCOMDiscover.Write(Send_Enter_Setup_Mode)

            'Now change them back after simulating setup mode
            serialCOMDiscover.Write(Send_PAN_ID_Change)
            ' The base's original PAN ID is restored before the module is returned to normal mode.
            serialCOMDiscover.Write(Send_PAN_ID_Original_HEX, 0, 2)
            Thread.Sleep(400)
            'Step 7 change the Mobile Module back into normal mode
            serialCOMDiscover.Write(Send_Return_Normal_Mode)
            serialCOMDiscover.Write(Send_Enter_Setup_Mode)

            serialCOMDiscover.DiscardInBuffer()
            serialCOMDiscover.DiscardOutBuffer()

        Catch ex As Exception
            ' A failed association leaves the gauge off the closing list.
            Gauge_Associated = False
            Try
                serialCOMDiscover.Write(Remove_Pass_Thru, 0, 5)
                Thread.Sleep(400)
                serialCOMDiscover.Write(Send_Enter_Setup_Mode)
            Catch
            End Try

        End Try

    End Sub

#End Region

End Class
