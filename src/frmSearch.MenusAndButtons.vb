' Finds a wireless base on a serial port, shows its settings, and hands a gauge picked in the grid
' to the EditGages editor. On load, the port and baud lists are filled, serialCOMDiscover is
' created if missing, and the F2 scan is raised. UpdateBaseUnit then parses the base reply held in
' strDataCOM1 and records the original RF channel, which Disconnect, form close and BREAK later
' send back. A grid double-click writes an INFO request, sleeps on the UI thread, reads with
' ReadExisting, and opens the editor once the reply splits into enough carriage-return lines.
Imports System.IO
Imports System.IO.Ports
Imports System.Threading
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Windows.Forms
Imports System.Management

Partial Public Class frmSearch
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set True after an INFO or BREAK request is written; the grid double-click clears it before
    ''' each fresh request and again when no reply arrives in its second branch.
    ''' </summary>
    Public INFOCommandSent As Boolean
    ''' <summary>
    ''' Value appended nine times to ConfigurationByteArray on load.
    ''' </summary>
    Public intarrayindex As Integer
    ''' <summary>
    ''' Reset to 0 on load and when the grid is cleared.
    ''' </summary>
    Public intcurrentrow As Integer
    ''' <summary>
    ''' Running progress-bar position for the second branch of the grid double-click; reset to 0
    ''' when that branch starts, fails its 26-line check, or opens the editor.
    ''' </summary>
    Private value As Integer
    ''' <summary>
    ''' Set True on load only if every step before the one-second wait ran without an exception.
    ''' </summary>
    Private PageLoad As Boolean
    ''' <summary>
    ''' True while a grid double-click is fetching a gauge reply, and False once the editor has been
    ''' opened.
    ''' </summary>
    Public Select_GageInGrid As Boolean
    ''' <summary>
    ''' Edit_Mode_Active and Grid_Selected are both set True on a grid double-click and both cleared
    ''' just before the editor form is shown.
    ''' </summary>
    Public Edit_Mode_Active As Boolean
    Public Grid_Selected As Boolean
    ''' <summary>
    ''' Once True, UpdateBaseUnit keeps the first recorded OriginaBaseRFChannel and does not resend
    ''' the detection-channel command.
    ''' </summary>
    Public Default_Channel_Mode As Boolean
    ''' <summary>
    ''' Gates the channel-restore sequence in FormClosed.
    ''' </summary>
    Private Find_COM_Port_On_Button_Push As Boolean
    ''' <summary>
    ''' Makes UpdateBaseUnit parse the base reply once; it is set only after every field has been
    ''' read, so a failed parse is tried again on the next call.
    ''' </summary>
    Private Wireless_Base_Updated As Boolean
    ''' <summary>
    ''' Checked in the grid double-click when the model-number test fails; the second branch there
    ''' runs only when this text contains the device marker it looks for.
    ''' </summary>
    Public GWHIZDevice As String

    ''' <summary>
    ''' Writes the EXIT word framed with "&lt;@:L" and the current GageID, the same framing used for
    ''' DEFAULT, BREAK and INFO.
    ''' </summary>
    Private Sub ExitModeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        serialCOMDiscover.Write("<@:L" & GageID & "06<EXIT>")
    End Sub

    Private Sub DefaultModeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        serialCOMDiscover.Write("<@:L" & GageID & "09<DEFAULT>")
    End Sub

    Private Sub BreakModeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        serialCOMDiscover.Write("<@:L" & GageID & "07<BREAK>")
    End Sub

    ''' <summary>
    ''' The setup-mode items write the prebuilt Send_Enter_Setup_Mode and Send_Return_Normal_Mode
    ''' commands instead of an address-framed word.
    ''' </summary>
    Private Sub StartSetupModeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        serialCOMDiscover.Write(Send_Enter_Setup_Mode)
    End Sub

    Private Sub ExitSetupModeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        serialCOMDiscover.Write(Send_Return_Normal_Mode)
    End Sub

    Private Sub HelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.Click
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' A new help window is created and shown modelessly on each click, so repeated clicks open
        ' several.
        Dim frmHelp As New frmHelp
        frmHelp.Show()
    End Sub

    ''' <summary>
    ''' Opens the site with the system's default handler.
    ''' </summary>
    Private Sub mnuEVDARIAWebsite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEVDARIAWebsite.Click
        Process.Start("http://www.gaugemaker.example/")
    End Sub

    ''' <summary>
    ''' When Find_COM_Port_On_Button_Push is True, this switches the base back to the channel
    ''' recorded by UpdateBaseUnit. It then writes the first five elements of Remove_Pass_Thru,
    ''' returns the base to normal mode and sends &lt;W. Any write error, such as a closed port, is
    ''' swallowed.
    ''' </summary>
    Private Sub frmSearch_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Try
            If Find_COM_Port_On_Button_Push = True Then
                serialCOMDiscover.Write("<#C" + OriginaBaseRFChannel)
                serialCOMDiscover.Write(Remove_Pass_Thru, 0, 5)
                serialCOMDiscover.Write(Send_Return_Normal_Mode)
                serialCOMDiscover.Write("<W")
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' When Gauge_Associated is True, MM_ModelNumber is written eleven times (intCounter 0 through
    ''' 10) to the fixed wireless-list text file. The file is appended to if it exists and created
    ''' otherwise. There is no Try here, so an I/O failure propagates out of the closing event.
    ''' </summary>
    Private Sub frmSearch_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If Gauge_Associated = True Then

            Dim sw As StreamWriter
            Dim intCounter As Integer

            If (File.Exists("C:\Program Files\EVDARIA Corporation\VELDARIAWirelessList.txt")) Then

                sw = File.AppendText("C:\Program Files\EVDARIA Corporation\VELDARIAWirelessList.txt")

                For intCounter = 0 To 10
                    sw.WriteLine(MM_ModelNumber)
                Next intCounter

            Else

                sw = New StreamWriter("C:\Program Files\EVDARIA Corporation\VELDARIAWirelessList.txt")

                For intCounter = 0 To 10
                    sw.WriteLine(MM_ModelNumber)
                Next intCounter

            End If

            ' One Close serves both branches and flushes the written lines to the file.
            sw.Close()

        End If

    End Sub

    ''' <summary>
    ''' Controls that need a found base start disabled, and DiscoverIndicatorCOMPort runs before
    ''' FindBaseInformation fills the port list from ActiveCOM.
    ''' </summary>
    Private Sub frmSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            intcurrentrow = 0
            btnChangeChannel.Enabled = False
            grpGlobalOutput.Enabled = False

            DiscoverIndicatorCOMPort()

            btnDisconnectBase.Enabled = False
            btnFindButton2.BackColor = Color.DeepSkyBlue

            lblSoftwareVersion.Text = Software_Version
            lblFirmwareVersion.Text = "Empty"

            Me.GridSpread.Enabled = False

            Dim x As Integer
            ' Nine entries (x 0 through 8), each the current intarrayindex, are appended; the list
            ' is not cleared here first, so loading the form again adds nine more.
            For x = 0 To 8
                ConfigurationByteArray.Add((intarrayindex))
            Next x

            PageLoad = True
            ' This blocks the UI thread for one second before the base is queried. Any exception
            ' in this method skips the remaining steps, and the user is told so below.
            Thread.Sleep(1000)
            FindBaseInformation()

        Catch ex As Exception

            MessageBox.Show("The Wireless Interface could not finish starting. Please check the Wireless Base connection and press Find Base.", "Wireless Base Communication Issues", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try

    End Sub

    ''' <summary>
    ''' Fills the port and baud rate lists, then finds the base on the discovered ports as the F2
    ''' scan does.
    ''' </summary>
    Private Sub FindBaseInformation()
        ' The lists must be filled before the scan runs, and a SerialPort is created only when
        ' none exists, so an earlier port object is reused.
        CommunicationProtocol()
        If IsNothing(serialCOMDiscover) Then serialCOMDiscover = New SerialPort
        btnFindButton_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' The Find Base button, the F2 retry and the channel window: scans the ports for the base (F2).
    ''' </summary>
    Friend Sub btnFindButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFindButton2.Click
        ' Routes through the KeyDown handler with a synthetic F2 key, so the button, the load path
        ' and other callers share one scan; sender and e are not used, which lets
        ' FindBaseInformation pass Nothing.
        frmSearch_KeyDown(Me, New KeyEventArgs(Keys.F2))
    End Sub

    ''' <summary>
    ''' A port chosen by hand while none is open is opened, and the base of either kind is detected on it.
    ''' </summary>
    Private Sub cboCOMPort_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCOMPort.SelectedValueChanged
        ' Ignored while a port is open, so changing the selection cannot replace a live
        ' connection; intloop gets the position of the chosen text in ActiveCOM, or -1 when it is
        ' not listed.
        If Not IsNothing(serialCOMDiscover) AndAlso serialCOMDiscover.IsOpen Then Exit Sub
        intloop = ActiveCOM.IndexOf(cboCOMPort.Text)
        SerialPortCOMControl()
        ' If FindBasePressed is still False after SerialPortCOMControl, the port is closed and
        ' SerialPortCOMControl_MC_USB is tried on it.
        If FindBasePressed = False Then
            serialCOMDiscover.Close()
            SerialPortCOMControl_MC_USB()
        End If
    End Sub

    ''' <summary>
    ''' Asks the current gauge for its parameters; UpdateGrid reads the reply.
    ''' </summary>
    Public Sub ReadOutWirelessInformation()
        serialCOMDiscover.Write("<@:L" & GageID & "06<INFO>")
        ' The flag is set only after Write returns, so a failed write leaves it unchanged.
        INFOCommandSent = True
    End Sub

    Private Sub btnGageInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGageInfo.Click
        ' Only UpdateGrid is called; no request is written here.
        UpdateGrid()
    End Sub

    Private Sub btnClearGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearGrid.Click
        ' Every cell value of the active sheet is set to Nothing; the rows and columns themselves
        ' remain.
        For Row As Integer = 0 To GridSpread.ActiveSheet.Rows.Count - 1
            For Column As Integer = 0 To GridSpread.ActiveSheet.ColumnCount - 1
                GridSpread.ActiveSheet.SetValue(Row, Column, Nothing)
            Next
        Next
        ' intcurrentrow returns to 0, as on load.
        intcurrentrow = 0
    End Sub

    Private Sub mnuWUManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWUManual.Click
        ' The manual is looked up beside the executable and opened with its default handler.
        Process.Start(Path.Combine(Application.StartupPath, "UserManual.html"))
    End Sub

    ''' <summary>
    ''' Items are appended, not replaced, so each call adds the ActiveCOM ports and the three rates
    ''' again. The port text is set to "1", and the baud rate is fixed at 9600 with its list
    ''' disabled.
    ''' </summary>
    Private Sub CommunicationProtocol()

        Dim i As Integer

        For i = 0 To ActiveCOM.Count - 1
            Me.cboCOMPort.Items.Add(ActiveCOM.Item(i))
        Next

        Me.cboBaudRate.Items.Add("9600")
        Me.cboBaudRate.Items.Add("57600")
        Me.cboBaudRate.Items.Add("115200")

        Me.cboCOMPort.Text = "1"
        Me.cboBaudRate.Text = "9600"
        Me.cboBaudRate.Enabled = False

    End Sub

    ''' <summary>
    ''' Checks rdoNone, rdo8, rdo1 and rdoHandNone. Each one not already checked fires its
    ''' CheckedChanged handler below, which disables the other choices in its group.
    ''' </summary>
    Private Sub Communication_Protocol_Defaults()

        Me.rdoNone.Checked = True
        Me.rdo8.Checked = True
        Me.rdo1.Checked = True
        Me.rdoHandNone.Checked = True

    End Sub

    ''' <summary>
    ''' Options are disabled only when this one becomes checked; none of these handlers re-enables
    ''' the others when it is unchecked.
    ''' </summary>
    Private Sub rdoNone_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoNone.CheckedChanged
        If Me.rdoNone.Checked = True Then
            Me.rdoEven.Enabled = False
            Me.rdoOdd.Enabled = False
        End If
    End Sub
    Private Sub rdo8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo8.CheckedChanged
        If Me.rdo8.Checked = True Then
            Me.rdo7.Enabled = False
        End If
    End Sub
    Private Sub rdo1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo1.CheckedChanged
        If Me.rdo1.Checked = True Then
            Me.rdo2.Enabled = False
        End If
    End Sub
    Private Sub rdoHandNone_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoHandNone.CheckedChanged
        If Me.rdoHandNone.Checked = True Then
            Me.rdoHardware.Enabled = False
        End If
    End Sub

    Private Sub btnDisconnectBase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisconnectBase.Click

        ' grpBaseStation stays disabled until UpdateBaseUnit parses a base reply again.
        grpBaseStation.Enabled = False

        ' This is the same restore sequence as on form close. It is sent only while the port is
        ' open: Change Channel may already have closed it, and the steps below must still run.
        If serialCOMDiscover.IsOpen = True Then
            serialCOMDiscover.Write("<#C" + OriginaBaseRFChannel)
            serialCOMDiscover.Write(Remove_Pass_Thru, 0, 5)
            serialCOMDiscover.Write(Send_Return_Normal_Mode)
            serialCOMDiscover.Write("<W")
        End If

        ' Setting the port text to NONE does not close the port; that happens below.
        cboCOMPort.Text = "NONE"
        btnFindButton2.Enabled = True
        grpGlobalOutput.Enabled = False

        ' Disconnect stays enabled when the port was already closed, for example after Change
        ' Channel.
        If serialCOMDiscover.IsOpen = True Then
            serialCOMDiscover.Close()
            btnDisconnectBase.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' The port is closed before the channel window is shown, and that window gets this form
    ''' through frmMain; no port is reopened here.
    ''' </summary>
    Private Sub btnChangeChannel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeChannel.Click

        Dim frmChannelUpdate As New frmChannelUpdate
        serialCOMDiscover.Close()
        frmChannelUpdate.frmMain = Me
        frmChannelUpdate.Show()

    End Sub

    Private Sub btnChangeOutputFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeOutputFormat.Click

        Try

            If rdoStandard_GlobalOutput.Checked = True Then

                serialCOMDiscover.Write("<@F00")
                MessageBox.Show("The Global Output has Changed" + vbCrLf + vbCrLf + "The new Wireless Output will be the following: Measurement Reading" + vbCrLf + "This Option is used for Wireless SealGap Gauges", "Updated Global Output", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ElseIf rdoOption1_GlobalOutput.Checked = True Then

                serialCOMDiscover.Write("<@F05")
                MessageBox.Show("The Global Output has Changed" + vbCrLf + vbCrLf + "The new Wireless Output will be the following: Measurement Reading, Gauge Wireless ID, Units, Signal Strength", "Updated Global Output", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ElseIf rdoOption2_GlobalOutput.Checked = True Then

                serialCOMDiscover.Write("<@F06")
                MessageBox.Show("The Global Output has Changed" + vbCrLf + vbCrLf + "The new Wireless Output will be the following: Measurement Reading, Gauge Wireless ID", "Updated Global Output", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Else

                MessageBox.Show("No Option was selected and no change will be sent to the Wireless Base", "Global Output Change", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

        Catch ex As Exception

            MessageBox.Show("The Global Output was not changed. Please check the Wireless Base connection.", "Global Output Change", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try

    End Sub

    Private Sub btnBreakCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBreakCommand.Click

        ' MessageBox.Show returns a DialogResult, held here as Integer; closing the box counts as
        ' Cancel, so only OK sends the reset.
        Dim Result As Integer = MessageBox.Show("Reset Command Confirmation?", "Gage Reset Confirmation.", MessageBoxButtons.OKCancel)

        If Result = DialogResult.Cancel Then
            Exit Sub
        End If
        If Result = DialogResult.OK Then
            ' The base is switched back to the recorded original channel with a one-second pause,
            ' then BREAK goes to GageID. The UI is blocked for 1.5 seconds in all, and no reply is
            ' read here.
            serialCOMDiscover.Write("<#C" + OriginaBaseRFChannel)
            Thread.Sleep(1000)
            serialCOMDiscover.Write("<@:L" & GageID & "07<BREAK>")
            Thread.Sleep(500)
            INFOCommandSent = True
        End If

    End Sub


    ''' <summary>
    ''' Columns 0, 1 and 2 of the clicked row give the model number, the address used in the second
    ''' branch, and GageID. Nothing beyond the status texts happens unless _GaugeAssociated is True.
    ''' </summary>
    Private Sub GridSpread_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles GridSpread.CellDoubleClick

        SerialPortStatus.Text = String.Empty
        WirelessSignal.Text = String.Empty
        Dim ModelNumber As String = GridSpread.ActiveSheet.GetValue(e.Row, 0)
        Dim Gage_Model_Number As String = GridSpread.ActiveSheet.GetValue(e.Row, 1)
        GageID = GridSpread.ActiveSheet.GetValue(e.Row, 2)
        Edit_Mode_Active = True
        Grid_Selected = True

        WirelessSignal.Text = "Wireless Gauge - Command Please Wait....."

        If _GaugeAssociated = True Then

            ' VB's = treats a blank cell (Nothing) as equal to String.Empty, so an empty column 0
            ' ends here before Contains could be called on it.
            If ModelNumber = String.Empty Then

                MessageBox.Show("Not a valid Gauge Model", "Not a Valid Gauge Model", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Else

                ' Or evaluates every test. A match is any model text containing 200, SG or TP, or
                ' starting with 241; for example, 241X matches by its prefix, while X241 does not.
                If ModelNumber.Contains("200") = True Or ModelNumber.Contains("SG") = True Or ModelNumber.Contains("TP") = True Or ModelNumber.StartsWith("241") = True Then

                    Dim Th As Integer

                    strDataCOM1 = String.Empty

                    ' Only bases whose model text contains MC are switched back to the original
                    ' channel before the request.
                    If Wireless_BaseModel.Contains("MC") = True Then
                        serialCOMDiscover.Write("<#C" + OriginaBaseRFChannel)
                    End If

                    Select_GageInGrid = True
                    INFOCommandSent = False
                    ReadOutWirelessInformation()

                    ' A fixed 500 ms wait is all the reply gets; ReadExisting returns whatever has
                    ' arrived by then.
                    Thread.Sleep(500)
                    strDataCOM1 = serialCOMDiscover.ReadExisting()

                    ' Fewer than five characters counts as no reply, so the user is asked to put
                    ' the gauge in setup mode and nothing more is sent.
                    If strDataCOM1 = String.Empty Or strDataCOM1.Length < 5 Then

                        WirelessSignal.Text = "Wireless Gauge - Sent Over an incorrect Gauge String"
                        ConnectionStatus.BackColor = Color.Red
                        MessageBox.Show("Please place the EVDARIA Wireless Gauge in Setup Mode: Hold Button untill LED light flashes", "EVDARIA Wireless -Setup Mode Notice")
                        Exit Sub

                    End If

                    ' Empty entries are dropped, so consecutive carriage returns add no lines. A
                    ' reply that splits into 16 or more lines opens the editor; 15 lines does not.
                    wirelessArray = strDataCOM1.Split(New Char() {ControlChars.Cr}, StringSplitOptions.RemoveEmptyEntries)

                    If wirelessArray.Length > 15 Then
                        ' The port is closed before EditGages opens, and this form is hidden, not
                        ' closed.
                        Dim CalibrateGage As New EditGages
                        serialCOMDiscover.Close()
                        Edit_Mode_Active = False
                        Grid_Selected = False
                        Me.Visible = False
                        CalibrateGage.Show()
                        Select_GageInGrid = False
                    Else

                        ' Up to eleven more INFO requests (Th 0 through 10) are sent 500 ms apart,
                        ' about 5.5 seconds in all, and the first reply with more than 15 lines
                        ' opens the editor. If none does, the method ends with no message and the
                        ' status text still asks the user to wait.
                        For Th = 0 To 10

                            INFOCommandSent = False
                            ReadOutWirelessInformation()

                            Thread.Sleep(500)

                            strDataCOM1 = serialCOMDiscover.ReadExisting()
                            wirelessArray = strDataCOM1.Split(New Char() {ControlChars.Cr}, StringSplitOptions.RemoveEmptyEntries)

                            If wirelessArray.Length > 15 Then


                                Dim CalibrateGage As New EditGages
                                serialCOMDiscover.Close()
                                Edit_Mode_Active = False
                                Grid_Selected = False
                                Me.Visible = False
                                CalibrateGage.Show()
                                Select_GageInGrid = False
                                Exit Sub

                            End If
                        Next

                    End If

                ElseIf GWHIZDevice.Contains("G-WHIZ") Then


                    ' Reached when the model test failed and GWHIZDevice contains the marker; here
                    ' the INFO request is addressed with Gage_Model_Number from column 1 instead
                    ' of GageID.
                    strDataCOM1 = String.Empty

                    ' For MC bases, the channel switch is padded by one second before and half a
                    ' second after.
                    If Wireless_BaseModel.Contains("MC") = True Then
                        Thread.Sleep(1000)
                        serialCOMDiscover.Write("<#C" + OriginaBaseRFChannel)
                        Thread.Sleep(500)
                    End If

                    Select_GageInGrid = True
                    INFOCommandSent = False


                    If GWHIZDevice.Contains("G-WHIZ") Then

                        Dim k As Integer

                        ' Bar trace: 0 before the wait, 10 through 39 across the 30 steps, then
                        ' 40, 50, 60, 70 and 90 when the first read succeeds. Each empty read adds
                        ' 10, so the bar peaks at 100 after one retry, and Value throws if the
                        ' bar's Maximum is lower than that.
                        progressbar.Value = 0
                        value = 0

                        ConnectionStatus.BackColor = Color.LightGreen
                        MessageBox.Show("Make sure G-WHIZ Wireless Gage is in Setup Mode." & vbCrLf & vbCrLf & "Please wait while INFO Command is sent to the Wireless Gages. This may require 30 seconds to process....", "Wireless G-WHIZ Program Screen", MessageBoxButtons.OK)

                        Me.Cursor = Cursors.WaitCursor
                        Application.DoEvents()
                        progressbar.Value = value
                        value = value + 10

                        ' Thirty one-second sleeps give the 30-second wait the message promises;
                        ' DoEvents between them keeps the window painting and still handles user
                        ' input meanwhile.
                        For k = 0 To 29

                            Thread.Sleep(1000)
                            Application.DoEvents()
                            progressbar.Value = value
                            value = value + 1

                        Next

                        Me.Cursor = Cursors.Arrow

                        ' Anything that arrived during the wait is discarded so that earlier
                        ' traffic is not mixed into the read below.
                        serialCOMDiscover.DiscardInBuffer()
                        serialCOMDiscover.DiscardOutBuffer()

                        serialCOMDiscover.Write("<@:L" + Gage_Model_Number + "06<INFO>")

                        Thread.Sleep(500)
                        Me.Cursor = Cursors.Arrow
                        strDataCOM1 = serialCOMDiscover.ReadExisting()

                        Thread.Sleep(1000)
                        Application.DoEvents()
                        progressbar.Value = value
                        value = value + 10

                        ' When the reply is empty, up to two more requests are made, each read
                        ' after 500 ms; after the third empty read the user is told to
                        ' double-click again.
                        If strDataCOM1 = String.Empty Then

                            Me.Cursor = Cursors.WaitCursor
                            serialCOMDiscover.Write("<@:L" + Gage_Model_Number + "06<INFO>")
                            Thread.Sleep(500)
                            Application.DoEvents()
                            progressbar.Value = value
                            value = value + 10
                            Me.Cursor = Cursors.Arrow
                            strDataCOM1 = serialCOMDiscover.ReadExisting()

                            Thread.Sleep(500)


                            If strDataCOM1 = String.Empty Then

                                Me.Cursor = Cursors.WaitCursor
                                serialCOMDiscover.Write("<@:L" + Gage_Model_Number + "06<INFO>")
                                Thread.Sleep(500)
                                Me.Cursor = Cursors.Arrow
                                strDataCOM1 = serialCOMDiscover.ReadExisting()

                            End If

                            If strDataCOM1 = String.Empty Then

                                INFOCommandSent = False
                                MessageBox.Show("Command was not received. Please double click selected cell again.", "Wireless G-WHIZ Program Screen", MessageBoxButtons.OK)
                                Me.Cursor = Cursors.Arrow
                                WirelessSignal.Text = "Wireless Gauge Error - Command was not received. Please double click selected cell again."
                                ConnectionStatus.BackColor = Color.Red
                                Exit Sub
                            End If
                        End If

                        ' The reply must split into exactly 26 non-empty lines; any other count,
                        ' for example 25, stops here with the bar reset and _GWHIZMessageSent set.
                        WirelessArrayGWHIZ = strDataCOM1.Split(New Char() {ControlChars.Cr}, StringSplitOptions.RemoveEmptyEntries)

                        If WirelessArrayGWHIZ.Length <> 26 Then

                            SerialPortStatus.Text = String.Empty
                            WirelessSignal.Text = String.Empty
                            SerialPortStatus.Text = " The Wireless Command was not recognized.G-WHIZ may need to be calibrated. Please double click selected row again."
                            ConnectionStatus.BackColor = Color.Red
                            _GWHIZMessageSent = True
                            progressbar.Value = 0
                            value = 0
                            Exit Sub

                        End If

                        Application.DoEvents()
                        progressbar.Value = value
                        value = value + 10

                        ' After a valid reply, the base gets <W, then a five-second pause, then
                        ' the setup-mode command, before the editor opens.
                        serialCOMDiscover.Write("<W")
                        Thread.Sleep(5000)
                        serialCOMDiscover.Write(Send_Enter_Setup_Mode)
                        INFOCommandSent = True
                        Me.Cursor = Cursors.Arrow

                    End If

                    If strDataCOM1 <> String.Empty Then

                        Application.DoEvents()
                        progressbar.Value = value
                        value = value + 10

                        Me.Cursor = Cursors.WaitCursor
                        WirelessSignal.Text = "Wireless Gauge - Loading Parameters, Please wait......"
                        Me.Cursor = Cursors.WaitCursor

                        Application.DoEvents()
                        progressbar.Value = value
                        value = value + 20
                        Application.DoEvents()
                        progressbar.Value = value

                        Dim EditGages As New EditGages
                        ' The port is closed before the editor opens, as in the first branch.
                        serialCOMDiscover.Close()
                        _GWHIZMessageSent = True
                        Me.Cursor = Cursors.Arrow
                        Edit_Mode_Active = False
                        Grid_Selected = False
                        ' This branch runs only when this same model test failed, so the test is
                        ' False here and this form stays visible behind the editor.
                        If ModelNumber.Contains("200") = True Or ModelNumber.Contains("SG") = True Or ModelNumber.Contains("TP") = True Or ModelNumber.StartsWith("241") = True Then Me.Visible = False
                        progressbar.Value = 0
                        value = 0
                        EditGages.Show()
                        Select_GageInGrid = False


                    Else

                        SerialPortStatus.Text = String.Empty
                        WirelessSignal.Text = String.Empty
                        SerialPortStatus.Text = " The Wireless Command was not recognized. Please double click selected row again."
                        ConnectionStatus.BackColor = Color.Red
                        progressbar.Value = 0
                        value = 0

                    End If

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Reads fixed line positions 3 through 17 of the base reply; each value is the text after the
    ''' last "..", trimmed. A line "Model........AB12 " gives AB12. A line with no ".." loses only
    ''' its first character, because LastIndexOf returns -1 and the cut starts at 1.
    ''' </summary>
    Private Sub UpdateBaseUnit()

        Try
            If Wireless_Base_Updated = False Then

                Dim Base_Serial_Number As String
                Dim Base_Firmware_Date As String
                Dim Base_Model As String
                Dim BaseVerson As String
                Dim Operational_Mode As String

                ' A reply with fewer than 18 lines makes an index fail. The Catch swallows it,
                ' labels already set keep their new values, and Wireless_Base_Updated stays False,
                ' so the next call starts over.
                FindBaseStationArrayInformation = strDataCOM1.Split(New Char() {ControlChars.Cr}, StringSplitOptions.RemoveEmptyEntries)
                grpBaseStation.Enabled = True

                Base_Serial_Number = FindBaseStationArrayInformation(6)
                Base_Serial_Number = Base_Serial_Number.Substring(Base_Serial_Number.LastIndexOf("..") + 2).Trim
                lblbaseserial.Text = Base_Serial_Number

                Base_Model = FindBaseStationArrayInformation(3)
                Base_Model = Base_Model.Substring(Base_Model.LastIndexOf("..") + 2).Trim
                lblBaseModel.Text = Base_Model
                ' Wireless_BaseModel is the text the grid double-click tests for MC before
                ' switching channels.
                Wireless_BaseModel = Base_Model

                BaseVerson = FindBaseStationArrayInformation(4)
                BaseVerson = BaseVerson.Substring(BaseVerson.LastIndexOf("..") + 2).Trim
                lblBaseFirmwareVer.Text = BaseVerson
                BaseStation_Version = BaseVerson

                Base_Firmware_Date = FindBaseStationArrayInformation(5)
                Base_Firmware_Date = Base_Firmware_Date.Substring(Base_Firmware_Date.LastIndexOf("..") + 2).Trim
                lblBaseFirmwareDate.Text = Base_Firmware_Date
                BaseStation_Version_Date = Base_Firmware_Date

                Operational_Mode = FindBaseStationArrayInformation(8)
                Operational_Mode = Operational_Mode.Substring(Operational_Mode.LastIndexOf("..") + 2).Trim
                lblBaseOperationalMode.Text = Operational_Mode

                Dim Base_Description As String
                Base_Description = FindBaseStationArrayInformation(10)
                Base_Description = Base_Description.Substring(Base_Description.LastIndexOf("..") + 2).Trim
                lblBaseDescription.Text = Base_Description

                BaseStationID = FindBaseStationArrayInformation(14)
                BaseStationID = BaseStationID.Substring(BaseStationID.LastIndexOf("..") + 2).Trim
                lblBaseStationID.Text = BaseStationID

                BaseNetworkID = FindBaseStationArrayInformation(15)
                BaseNetworkID = BaseNetworkID.Substring(BaseNetworkID.LastIndexOf("..") + 2).Trim
                Old_Base_NetworkID = BaseNetworkID
                lblBaseNetworkID.Text = BaseNetworkID


                BasePanID = FindBaseStationArrayInformation(16)
                BasePanID = BasePanID.Substring(BasePanID.LastIndexOf("..") + 2).Trim
                lblBasePANID.Text = BasePanID

                ' The first four characters of the PAN ID become two bytes: for 1A2B, "&H1A"
                ' converts to 26 and "&H2B" to 43. A PAN ID shorter than four characters, or
                ' non-hex text, throws and is swallowed by the Catch.
                Base_PAN_ID_HEX_Value1 = "&H" + BasePanID.Substring(0, 2)
                Base_PAN_ID_HEX_Value2 = "&H" + BasePanID.Substring(2, 2)

                Dim byteArray_Pan_ID(1) As Byte
                byteArray_Pan_ID(0) = CByte(Base_PAN_ID_HEX_Value1)
                byteArray_Pan_ID(1) = CByte(Base_PAN_ID_HEX_Value2)
                Send_PAN_ID_Original_HEX = byteArray_Pan_ID


                BaseRFChannel = FindBaseStationArrayInformation(17)
                BaseRFChannel = BaseRFChannel.Substring(BaseRFChannel.LastIndexOf("..") + 2).Trim
                lblBaseRFChannel.Text = BaseRFChannel

                ' Only the first successful pass here records OriginaBaseRFChannel, which
                ' Disconnect, form close, BREAK and MC double-clicks send back, and writes the
                ' detection-channel command; the flag keeps later parses from overwriting it.
                If Default_Channel_Mode = False Then
                    OriginaBaseRFChannel = BaseRFChannel
                    serialCOMDiscover.Write(Send_UpdateDetection_channel)
                    Default_Channel_Mode = True
                End If
                Wireless_Base_Updated = True

            End If

        Catch ex As Exception


        End Try

    End Sub

End Class
