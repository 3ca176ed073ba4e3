Imports System.IO.Ports
Imports System.Threading
Imports System.Management

Partial Public Class frmSearch
    Inherits System.Windows.Forms.Form

    Friend WithEvents rdo7 As System.Windows.Forms.RadioButton
    Friend WithEvents grpParity As System.Windows.Forms.GroupBox
    Friend WithEvents rdoOdd As System.Windows.Forms.RadioButton
    Friend WithEvents rdoEven As System.Windows.Forms.RadioButton
    Friend WithEvents rdoNone As System.Windows.Forms.RadioButton
    Friend WithEvents grpBaudRate As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboBaudRate As System.Windows.Forms.ComboBox
    Friend WithEvents grpBaseStation As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblBaseRFChannel As System.Windows.Forms.Label
    Friend WithEvents lblbaseserial As System.Windows.Forms.Label
    Friend WithEvents lblBasePANID As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents lblBaseModel As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblBaseNetworkID As System.Windows.Forms.Label
    Friend WithEvents lblBaseFirmwareVer As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblBaseStationID As System.Windows.Forms.Label
    Friend WithEvents lblBaseFirmwareDate As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblBaseDescription As System.Windows.Forms.Label
    Friend WithEvents lblBaseOperationalMode As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents btnDisconnectBase As System.Windows.Forms.Button
    Friend WithEvents btnFindButton2 As System.Windows.Forms.Button
    Friend WithEvents lblEVDARIA_Firmware_Version_Date As System.Windows.Forms.Label
    Friend WithEvents lblEVDARIA_Firmware_Version As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnClearGrid As System.Windows.Forms.Button
    Friend WithEvents grpGlobalOutput As System.Windows.Forms.GroupBox
    Friend WithEvents rdoOption1_GlobalOutput As System.Windows.Forms.RadioButton
    Friend WithEvents rdoStandard_GlobalOutput As System.Windows.Forms.RadioButton
    Friend WithEvents rdoOption2_GlobalOutput As System.Windows.Forms.RadioButton
    Friend WithEvents btnChangeOutputFormat As System.Windows.Forms.Button
    Friend WithEvents btnChangeChannel As System.Windows.Forms.Button
    Friend WithEvents mnuEVDARIAWebsite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PnlControls As System.Windows.Forms.Panel
    Friend WithEvents btnGageInfo As System.Windows.Forms.Button
    Friend WithEvents btnBreakCommand As System.Windows.Forms.Button
    Friend WithEvents mnuWUManual As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents serialCOMDiscover As System.IO.Ports.SerialPort

    ''' <summary>
    ''' Returns True only when the port can be opened. A handle of -1 means the open failed, and a
    ''' port already held by another program fails the same way. Any other handle is closed at once,
    ''' so the check does not keep the port.
    ''' </summary>
    Public Function COMAvailable(ByVal COMNum As Integer) As Boolean
        'Return True if the Given COM Port #(1-16) Exists, False if not
        Dim hFileNum As Long
        Dim Security As SECURITY_ATTRIBUTES
        Dim COMName As String

        COMName = "COM" & COMNum : hFileNum = CreateFile(COMName, 0, 3, Security, &H3, 128, 0&)
        If hFileNum = -1 Then COMAvailable = False Else COMAvailable = True : CloseHandle(hFileNum)
    End Function

    ''' <summary>
    ''' Rebuilds ActiveCOM from the WMI device list. Only devices whose name contains "USB Serial
    ''' Port" are kept, each stored as "COM" plus its number.
    ''' </summary>
    Public Sub DiscoverIndicatorCOMPort()

        'A System.Management.ManagementObjectSearcher retrieves a collection of WMI objects based on 
        'the query.
        'Reference:  System.Management Is ***needed*** For this method to work
        'Reference:  System.Collections.ArrayList

        Dim ErrorMsg As String
        Dim answer As MsgBoxResult

        ' Cleared first so that running discovery again, including the retry below, does not add
        ' the same ports twice.
        ActiveCOM.Clear()

        Try


            ' PnP device names carry the port in brackets at the end, e.g. "USB Serial Port
            ' (COM5)", so this filter keeps only devices that own a COM port.
            Dim searcher As New System.Management.ManagementObjectSearcher( _
                "root\cimv2", "SELECT * FROM Win32_PnPEntity WHERE Name LIKE '%(COM%'")

            'Creates a new WMI search object that searches for PnPEntities with "(COM" in
            'their name.

            Dim queryCollection As System.Management.ManagementObjectCollection = searcher.Get()
            'Gets the results from the search performed and places it in an ManagementObjectCollection
            '(queryCollection)

            Dim m As System.Management.ManagementObject 'Declares an object that will contain the contents of the message.

            For Each m In queryCollection 'Parses "queryCollection" for each object found and places each object
                'in "m" in succession
                IndicatorCOMPort = m.GetPropertyValue("Name")
                'For each ManagementObject m in "queryCollection"
                If IndicatorCOMPort.Contains("USB Serial Port") Then

                    ' Set on the first USB match and never reset here, so it stays True after a
                    ' later discovery that finds nothing.
                    USB_Mobile_Connect = True

                    Dim arr() As Object
                    arr = Split(IndicatorCOMPort, " ")


                    If IndicatorCOMPort.Contains("USB") Then

                        ' The last space-separated word is taken, e.g. "(COM5)" becomes "COM5".
                        ' Trimming the letters C, O and M then leaves "5". Trim only strips the
                        ' ends, so the digits stay.
                        IndicatorCOMPort = arr(arr.Length - 1).Trim("("c, ")"c, """"c)
                        IndicatorCOMPort = IndicatorCOMPort.Trim("C"c, "O"c, "M"c)

                    Else

                        IndicatorCOMPort = arr(arr.Length - 1).Trim("("c, ")"c, """"c)
                        IndicatorCOMPort = IndicatorCOMPort.Trim("C"c, "O"c, "M"c)

                    End If


                    ' Restores the prefix, so "5" is stored as "COM5".
                    ActiveCOM.Add("COM" + IndicatorCOMPort)

                End If

            Next m

            ' Frees the WMI resources now rather than at finalization.
            queryCollection.Dispose()
            searcher.Dispose()

        Catch ex As Exception

            ' Any failure of the WMI query lands here. An empty result does not; it just leaves
            ' ActiveCOM empty.
            ErrorMsg = "No COM Ports Discovered:" & vbCrLf & vbCrLf & _
                        "Select [ Yes ] rediscover COM Ports:" & vbCrLf & vbCrLf & _
                        "Select [ No ] To exit" & vbCrLf

            answer = MsgBox(ErrorMsg, MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "")

            If answer = MsgBoxResult.Yes Then

                ' Yes runs discovery again from inside this handler, so each retry adds another
                ' nested call.
                DiscoverIndicatorCOMPort()

            ElseIf answer = MsgBoxResult.No Then

                Me.Close()

            End If


        End Try

    End Sub

    ''' <summary>
    ''' Opens the port named in cboCOMPort at 9600 baud, 8 data bits, no parity, with DTR on. It
    ''' then asks for the base station's details. A reply containing "GageWay Wireless" fills in the
    ''' base details and locks the port and baud choices. Any exception is swallowed, so a wrong or
    ''' busy port leaves the form as it was.
    ''' </summary>
    Public Sub SerialPortCOMControl()

        'Both serialCOMDiscover.DtrEnable = True and serialCOMDiscover.RtsEnable = True actually gets the IndicatorCOMPort
        'talking to
        'the computer!!!!

        Try

            ' The same SerialPort is reused across calls. Setting PortName while it is still open
            ' throws, so it must be closed before calling again.
            If IsNothing(serialCOMDiscover) Then

                serialCOMDiscover = New SerialPort

            End If

            serialCOMDiscover.PortName = cboCOMPort.Text

            serialCOMDiscover.BaudRate = 9600

            serialCOMDiscover.Parity = Parity.None
            serialCOMDiscover.DataBits = 8
            serialCOMDiscover.DtrEnable = True

            serialCOMDiscover.Open()

            SerialPortStatus.Text = "Connection Status:  COM Port Enabled: " & serialCOMDiscover.PortName & " - " & _
                  serialCOMDiscover.BaudRate
            ConnectionStatus.BackColor = Color.LightGreen

            serialCOMDiscover.Write(Send_Enter_Setup_Mode)   'It drains whatever strings remain in the RX buffer of the other IndicatorCOMPort server
            serialCOMDiscover.Write("<*")

            ' ReadExisting does not wait, so only what arrived during this pause is read.
            System.Threading.Thread.Sleep(1000) '"System.Threading.Thread.Sleep(1000)" is needed to allow the strData 
            'to receive the configuration sent by the server.

            strDataCOM1 = serialCOMDiscover.ReadExisting()   'Places the configuration at the leading edge (top) of the SerialPort RX buffer into
            'the strData string

            If strDataCOM1.Contains("GageWay Wireless") Then

                Call UpdateBaseUnit()

                ' intloop must be the index of this port in ActiveCOM. An index out of range
                ' throws after UpdateBaseUnit has already run.
                cboCOMPort.Text = ActiveCOM.Item(intloop)
                cboBaudRate.Text = "9600"

                cboBaudRate.Enabled = False
                cboCOMPort.Enabled = False

                FindBasePressed = True
                Find_COM_Port_On_Button_Push = True

            End If

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Same sequence as SerialPortCOMControl, but it looks for "MobileCollect USB Base" and fills
    ''' the details with UpdateBaseUnit_Mobile_Collect.
    ''' </summary>
    Public Sub SerialPortCOMControl_MC_USB()

        'Both serialCOMDiscover.DtrEnable = True and serialCOMDiscover.RtsEnable = True actually gets the IndicatorCOMPort
        'talking to
        'the computer!!!!

        Try

            If IsNothing(serialCOMDiscover) Then

                serialCOMDiscover = New SerialPort

            End If

            serialCOMDiscover.PortName = cboCOMPort.Text

            serialCOMDiscover.BaudRate = 9600

            serialCOMDiscover.Parity = Parity.None
            serialCOMDiscover.DataBits = 8
            serialCOMDiscover.DtrEnable = True

            serialCOMDiscover.Open()

            SerialPortStatus.Text = "Connection Status:  COM Port Enabled: " & serialCOMDiscover.PortName & " - " & _
                  serialCOMDiscover.BaudRate
            ConnectionStatus.BackColor = Color.LightGreen

            serialCOMDiscover.Write(Send_Enter_Setup_Mode)   'It drains whatever strings remain in the RX buffer of the other IndicatorCOMPort server
            serialCOMDiscover.Write("<*")

            System.Threading.Thread.Sleep(1000) '"System.Threading.Thread.Sleep(1000)" is needed to allow the strData 
            'to receive the configuration sent by the server.

            strDataCOM1 = serialCOMDiscover.ReadExisting()   'Places the configuration at the leading edge (top) of the SerialPort RX buffer into
            'the strData string

            If strDataCOM1.Contains("MobileCollect USB Base") Then

                Call UpdateBaseUnit_Mobile_Collect()

                cboCOMPort.Text = ActiveCOM.Item(intloop)
                cboBaudRate.Text = "9600"

                cboBaudRate.Enabled = False
                cboCOMPort.Enabled = False

                FindBasePressed = True
                Find_COM_Port_On_Button_Push = True

            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Prints only when the dialog returns OK. dlgPrint.Document must already be set.
        If Me.dlgPrint.ShowDialog() = DialogResult.OK Then
            Me.dlgPrint.Document.Print()
        End If
    End Sub

End Class
