' Removes a wireless gauge's association with the base station by writing command and
' configuration bytes to the serial port. This takes two clicks: the first shows instructions and
' the second sends. The click handler picks one of three routes. A MobilePanID of 3249 goes
' through Config_900MHz_Radio, an MC-USB or MC-MIB base serial gets a stepped sequence with a
' progress bar, and any other base gets one pass-through block. Each route that finishes calls
' Remove_Gage, which marks the grid row and clears _GaugeRemoved and the association flags.
' Update_Grid_After_Association re-reads a gauge after association and refreshes its grid row.
Imports System.Threading.Thread
Imports System.IO.Ports
Imports System.Array
Partial Public Class frmSearch
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Compared with 3249 to choose the removal route; Update_Grid_After_Association overwrites it
    ''' with the base's PAN ID.
    ''' </summary>
    Dim MobilePanID As String
    ''' <summary>
    ''' Each Build and convert call on this object comes right before HexValues or HexValues_900mHz
    ''' is written to the port.
    ''' </summary>
    Dim SetupParameters As New Send_Paramaters_To_Mobile_Device
    ''' <summary>
    ''' False means the next click shows the instructions; True means it sends. Success resets it,
    ''' while an exception leaves it True, so a retry click sends straight away.
    ''' </summary>
    Dim Button_Push_Remove_W_from_List As Boolean
    Dim Button_Push_Associte_W_Gage As Boolean
    Private Sub btnRemoveAssociation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' A click while a removal runs (its DoEvents let clicks through) must not start another.
        If _GaugeRemoved = True Then Exit Sub
        Try


            If Button_Push_Remove_W_from_List = False Then
                MessageBox.Show("The Wireless Gauge is currently associated with the current base station. " +
                                "Please follow the steps below to De-associate the selected EVDARIA Wireless Gauge:" + vbCrLf + vbCrLf +
                                "1. Make sure The Wireless Gauge is turned on." + vbCrLf +
                                "2. Send the parameter signal to the Wireless Base by pushing down on the button." + vbCrLf +
                                "3. Wait for the top information portion of the screen to change ." + vbCrLf +
                                "4. Press the Remove Association button in the software to confirm the De-Association of the selected Wireless Gage.",
                                "De-association Steps", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Button_Push_Remove_W_from_List = True
                ' The removal runs on the next click, after the gauge has sent its report.
                Exit Sub

            End If
            ' Ten decrements of 10 below take value from 100 down to 0, so the MC-USB bar reads
            ' 100, 90 and so on down to 10 before it is reset to 0. The 3249 and legacy routes
            ' never move the bar.
            value = 100
            If MobilePanID = "3249" Then
                _900MhZGage = True
                Remove_900Mhz_Radio_Association()
                ' Reset here because Exit Sub skips the reset after End If.
                Button_Push_Remove_W_from_List = False
                Exit Sub


            ElseIf Wireless_MC_USB_Base_Serial.StartsWith("MC-USB") = True Or Wireless_MC_USB_Base_Serial.StartsWith("MC-MIB") Then
                progressbar.Value = 100
                ' Set before any serial work and cleared again by Remove_Gage on success or by the
                ' Catch on failure.
                _GaugeRemoved = True
                SerialPortCOMControl_MC_USB()

                serialCOMDiscover.DiscardInBuffer()
                serialCOMDiscover.DiscardOutBuffer()
                SetupParameters.Build_Configuration_Message_Structure_MC_USB()
                ' Lets the progress bar repaint between blocking steps. Other UI events, including
                ' clicks, can also run here; a click on this button is ignored while _GaugeRemoved is set.
                Application.DoEvents()
                progressbar.Value = value
                value = value - 10

                SetupParameters.MC_USB_Convert_To_Byte()
                Sleep(400)
                Application.DoEvents()
                progressbar.Value = value
                value = value - 10
                serialCOMDiscover.Write(Send_PAN_ID_Change)
                Application.DoEvents()
                progressbar.Value = value
                value = value - 10

                ' Only the first two bytes of this array are sent, here and at each later write of
                ' it.
                serialCOMDiscover.Write(Send_PAN_ID_Original_HEX, 0, 2)
                Application.DoEvents()
                progressbar.Value = value
                value = value - 10
                serialCOMDiscover.Write(Send_Verbose_Message)
                serialCOMDiscover.Write("<#C" + lblBaseRFChannel.Text)
                Sleep(400)
                serialCOMDiscover.Write(MC_USB_33333)

                Application.DoEvents()
                progressbar.Value = value
                value = value - 10

                ' Sends exactly 86 bytes; a HexValues shorter than that makes Write throw, and the
                ' Catch then reports failure. The legacy route sends the whole list instead.
                serialCOMDiscover.Write(HexValues.ToArray, 0, 86)

                Application.DoEvents()
                progressbar.Value = value
                value = value - 10
                ' Together with the next Sleep, this waits 2.4 s after the configuration block
                ' before setup mode is entered.
                Sleep(2000)


                Sleep(400)
                serialCOMDiscover.Write(Send_Enter_Setup_Mode)
                Application.DoEvents()

                progressbar.Value = value
                value = value - 10

                serialCOMDiscover.Write(Send_PAN_ID_Change)
                Application.DoEvents()
                progressbar.Value = value
                value = value - 10
                ' Only for labels beginning with DB: the indicator frame is sent twice with the
                ' module ID, ending first with FinishID1 and then with FinishID2. The legacy route
                ' always sends this frame, using MM_ModelNumber instead.
                If EVDARIA_Wireless_Label.StartsWith("DB") Then
                    serialCOMDiscover.Write(MC_EVDARIA_Wireless_Indicator_StartID)
                    serialCOMDiscover.Write(MC_EVDARIA_Wireless_Indicator_Module_ID)
                    serialCOMDiscover.Write(MC_EVDARIA_Wireless_Indicator_FinishID1, 0, 3)

                    serialCOMDiscover.Write(MC_EVDARIA_Wireless_Indicator_StartID)
                    serialCOMDiscover.Write(MC_EVDARIA_Wireless_Indicator_Module_ID)
                    serialCOMDiscover.Write(MC_EVDARIA_Wireless_Indicator_FinishID2, 0, 3)
                End If
                serialCOMDiscover.Write(Send_PAN_ID_Original_HEX, 0, 2)
                Application.DoEvents()
                progressbar.Value = value
                value = value - 10

                Sleep(400)
                serialCOMDiscover.Write(Send_Return_Normal_Mode)
                Application.DoEvents()
                progressbar.Value = value
                value = value - 10

                serialCOMDiscover.Write(Send_Enter_Setup_Mode)
                serialCOMDiscover.Write(Send_UpdateDetection_channel)
                Button_Push_Remove_W_from_List = False
                WirelessSignal.Text = "The selected EVDARIA Wireless Gauge has been removed from the Wireless Base association ."
                ConnectionStatus.BackColor = Color.LightGreen
                progressbar.Value = 0
                Remove_Gage()
                lblAssociationStatus.Text = ""
                progressbar.Value = 0
                value = 0
            Else

                _GaugeRemoved = True
                serialCOMDiscover.DiscardInBuffer()
                serialCOMDiscover.DiscardOutBuffer()
                SetupParameters.Build_Configuration_Data_structure()
                SetupParameters.convert_To_Byte()
                Sleep(400)
                serialCOMDiscover.Write(Send_PAN_ID_Change)
                serialCOMDiscover.Write(Send_PAN_ID_Original_HEX, 0, 2)
                Sleep(400)
                ' Between Send_Pass_Thru and the five-byte Remove_Pass_Thru, the whole HexValues
                ' list is written in pass-through mode, with a 400 ms pause on each side.
                serialCOMDiscover.Write(Send_Pass_Thru)
                serialCOMDiscover.Write(HexValues.ToArray, 0, HexValues.Count)
                Sleep(400)
                serialCOMDiscover.Write(Remove_Pass_Thru, 0, 5)
                Sleep(400)

                serialCOMDiscover.Write(Send_Enter_Setup_Mode)
                serialCOMDiscover.Write(Send_Verbose_Message)
                Sleep(300)
                serialCOMDiscover.Write(Send_PAN_ID_Change)
                serialCOMDiscover.Write(Send_PAN_ID_Original_HEX, 0, 2)
                serialCOMDiscover.Write(MC_EVDARIA_Wireless_Indicator_StartID)
                serialCOMDiscover.Write(MM_ModelNumber)
                serialCOMDiscover.Write(MC_EVDARIA_Wireless_Indicator_FinishID1, 0, 3)
                serialCOMDiscover.Write(MC_EVDARIA_Wireless_Indicator_StartID)
                serialCOMDiscover.Write(MM_ModelNumber)
                serialCOMDiscover.Write(MC_EVDARIA_Wireless_Indicator_FinishID2, 0, 3)

                Button_Push_Associte_W_Gage = False

                serialCOMDiscover.Write(Send_Return_Normal_Mode)

                serialCOMDiscover.Write(Send_Enter_Setup_Mode)

                Remove_Gage()
                lblAssociationStatus.Text = ""


            End If


            ' Reached after either the MC-USB or the legacy branch, so the next click shows the
            ' instructions again.
            Button_Push_Remove_W_from_List = False
        Catch ex As Exception


            ' Runs for an exception in either branch. It leaves pass-through and returns the base
            ' to setup mode; if the port is closed or unavailable these writes fail too, and the
            ' user is told below.
            Try
                serialCOMDiscover.Write(Remove_Pass_Thru, 0, 5)
                Sleep(400)

                serialCOMDiscover.Write(Send_Enter_Setup_Mode)
            Catch
            End Try
            ' Cleared so the guard at the top does not ignore the retry click.
            _GaugeRemoved = False
            progressbar.Value = 0
            value = 0
            MessageBox.Show("The selected EVDARIA Wireless Gauge was not removed from the Wireless Base association." + vbCrLf + vbCrLf +
                            "Please check the Wireless Base connection and press the Remove Association button again.",
                            "Wireless Utility Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)



        End Try

    End Sub

    ''' <summary>
    ''' Associates a 900 MHz gauge: the radio header list and the configuration list from
    ''' Build_900Mhz_Radio_struture go out in pass-through mode, as the legacy path sends its block.
    ''' </summary>
    Private Sub Config_900MHz_Radio()
        ' Set on entry; when reached through Remove_900Mhz_Radio_Association, Remove_Gage clears
        ' it again once the send completes.
        Gauge_Associated = True
        serialCOMDiscover.DiscardInBuffer()
        serialCOMDiscover.DiscardOutBuffer()
        SetupParameters.Build_900Mhz_Radio_struture()
        SetupParameters.convert_To_Byte_900mhz()
        Sleep(400)
        serialCOMDiscover.Write(Send_Pass_Thru)
        ' The radio header list goes first and the configuration list second, both inside one
        ' pass-through window.
        serialCOMDiscover.Write(HexValues_900mHz.ToArray, 0, HexValues_900mHz.Count)
        serialCOMDiscover.Write(HexValues.ToArray, 0, HexValues.Count)
        Sleep(400)
        serialCOMDiscover.Write(Remove_Pass_Thru, 0, 5)
        Sleep(400)
        serialCOMDiscover.Write(Send_Enter_Setup_Mode)
    End Sub

    ''' <summary>
    ''' Sends the 900 MHz radio the removal configuration, then takes the gauge off the grid.
    ''' </summary>
    Private Sub Remove_900Mhz_Radio_Association()
        _GaugeRemoved = True
        ' If this send throws, Remove_Gage is skipped and the click handler's Catch clears
        ' _GaugeRemoved instead.
        Config_900MHz_Radio()
        Remove_Gage()
    End Sub

    ''' <summary>
    ''' After a removal: the gauge's row shows it unassociated, and the next build is an association again.
    ''' </summary>
    Private Sub Remove_Gage()
        ' Every row whose column 1 equals MM_ModelNumber or whose column 2 equals GageID is
        ' marked, so several rows can change. An empty sheet changes none, but the flags below are
        ' still cleared.
        For Row As Integer = 0 To GridSpread.ActiveSheet.Rows.Count - 1
            If GridSpread.ActiveSheet.GetText(Row, 1) = MM_ModelNumber Or GridSpread.ActiveSheet.GetText(Row, 2) = GageID Then
                GridSpread.ActiveSheet.SetValue(Row, 3, "NO")
                GridSpread.ActiveSheet.Cells(Row, 3).ForeColor = Color.Red
            End If
        Next
        ' Clearing this ends the guard that makes the remove button ignore clicks.
        _GaugeRemoved = False
        Gauge_Associated = False
        _GaugeAssociated = False
    End Sub

    ''' <summary>
    ''' After the MobileCollect USB association the gauge is asked for its parameters again and its row is filled from the reply.
    ''' The block just gave the gauge the base's PAN ID and channel, which UpdateGrid's checks compare.
    ''' </summary>
    Private Sub Update_Grid_After_Association()
        ' Copying the base's PAN ID here also decides the route a later removal click takes,
        ' because MobilePanID is the value that handler tests.
        MobilePanID = BasePanID
        MobileRFChannel = BaseRFChannel
        ReadOutWirelessInformation()
        ' A 500 ms pause between the read request and UpdateGrid.
        Sleep(500)
        UpdateGrid()
    End Sub

End Class
