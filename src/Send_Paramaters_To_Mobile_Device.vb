''' <summary>
''' Builds the byte frames that configure a wireless gauge: one standard radio frame, one 900 MHz
''' frame split across two lists, and one MC_USB frame. Each Build method clears its shared lists,
''' then calls Convert helpers in a fixed order, so the call order is the field order of the frame.
''' Entries are stored as decimal text or numbers, not as bytes. The radio builds end with a
''' checksum of 0xFF minus the sum; convert_To_Byte or convert_To_Byte_900mhz then parse the entries
''' into bytes and escape 17 and 19, while MC_USB_Convert_To_Byte parses without escaping or
''' checksum. All three converters clear and refill the shared HexValues, so it holds only the last
''' conversion run.
''' </summary>
Public Class Send_Paramaters_To_Mobile_Device

    Public MM_Configuration_CheckSum_Value As String
    ''' <summary>
    ''' Creates All the Configuration information for the Wireless EVDARIA Mobile Device Via the Tablet PC
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Build_Configuration_Data_structure()
        ' An exception from any helper, such as an ID shorter than six characters or a network ID
        ' that is not hex, reaches the Catch below after some entries are already in the list, and
        ' is then rethrown.
        Try

            ' Clearing first keeps the entry indexes fixed. Convert_CheckSUM_Values starts summing
            ' at index 3, which is only the right entry when the header entries are the first ones
            ' in the list.
            MM_Configuration_Data_Array.Clear()
            Dim szBuf1 As String

            'Sync Bytes:
            szBuf1 = Chr(&H7E)
            ' Chr followed by Asc gives back the code 126, and assigning it to a String stores the
            ' decimal text "126". Every entry in the list is decimal text or a number, and
            ' convert_To_Byte later turns each one into a byte with Byte.Parse.
            szBuf1 = Asc(szBuf1)
            MM_Configuration_Data_Array.Add(szBuf1)


            szBuf1 = Chr(&H0)
            szBuf1 = Asc(szBuf1)
            MM_Configuration_Data_Array.Add(szBuf1) ' Sync BYTE ONLY USED IN INTERFACE BOARD

            'Message Type command
            szBuf1 = Chr(&H4B)
            ' 0x4B is stored as the text "75", the third header entry and the last one that the
            ' checksum skips.
            szBuf1 = Asc(szBuf1)
            MM_Configuration_Data_Array.Add(szBuf1)


            'Length of command
            szBuf1 = Chr(&H0)
            szBuf1 = Asc(szBuf1)
            MM_Configuration_Data_Array.Add(szBuf1)

            szBuf1 = Chr(&H6D)
            szBuf1 = Asc(szBuf1)
            MM_Configuration_Data_Array.Add(szBuf1)

            'Begin Configuration Message

            'GageType

            Convert_UC_Des_addr()


            'Options Request:
            MM_UC_Options = Asc(MM_UC_Options)
            ' On the line above, MM_UC_Options was overwritten with its Asc value, the code of the
            ' first character of its text. A second build therefore applies Asc to that stored
            ' result, not to the value first set.
            MM_Configuration_Data_Array.Add(MM_UC_Options)

            szBuf1 = Chr(&H6D)
            szBuf1 = Asc(szBuf1)
            ' A second 0x6D entry (109) follows the options entry and comes before the six mobile
            ' ID entries.
            MM_Configuration_Data_Array.Add(szBuf1)

            'MObile Device ID
            Convert_UC_SZMobile_ID()
            ' The six ID entries added above, this single count entry and the eight label entries
            ' all come from the first six characters of MM_ModelNumber, so the ID and the label
            ' carry the same characters.
            Convert_UC_Label_Bytes()
            Convert_UC_Label()


            ' Six base station name entries: "BASE" plus two zeros when _GaugeRemoved is set,
            ' otherwise the first six characters of BaseStationID.
            Convert_szbaseID()

            ' This helper and Convert_PanID both read _GaugeRemoved, so the flag has to be set
            ' before the build starts and must stay the same until it ends.
            Convert_UC_Des_addr_Base()

            Convert_PanID()
            ' The channel is one entry copied from MobileRFChannel. The 900 MHz build calls
            ' Convert_900Mhz_ChanID here instead.
            Convert_ChanID()

            'CHEM-C Commands 123
            MM_Configuration_Data_Array.Add(MM_UC_Read)

            ' Each field is added as one entry. convert_To_Byte later runs Byte.Parse on its text,
            ' so each must read as a decimal value from 0 to 255, or that call throws.
            MM_Configuration_Data_Array.Add(MM_wCont_Rd_Gap_msec)
            MM_Configuration_Data_Array.Add(MM_UC_First_Delay_Read)
            MM_Configuration_Data_Array.Add(MM_UC_wTotal_Number_of_Reads)
            MM_Configuration_Data_Array.Add(MM_UC_wTotal_read_time)


            'CHEM-C Commands 123
            MM_Configuration_Data_Array.Add(MM_UCGage_Cable_ID_setup)


            MM_Configuration_Data_Array.Add(MM_UC_BaudRate_Code)
            MM_Configuration_Data_Array.Add(MM_UC_Comm_Param_code)

            'Serial Terminal Function
            MM_Configuration_Data_Array.Add(MM_UC_UseUMM_Read_button)

            MM_Configuration_Data_Array.Add(MM_UC_AutoTimeOff)


            MM_Configuration_Data_Array.Add(MM_UC_UseMatch_string)

            MM_Configuration_Data_Array.Add(MM_UC_Char_pos_Start)
            MM_Configuration_Data_Array.Add(MM_UC_Char_pos_End)
            MM_Configuration_Data_Array.Add(MM_UC_EOP_Character)
            MM_Configuration_Data_Array.Add(MM_UC_Ctrl_Bits_1)

            ' The read command and then the match string are each added five times. Both loops use
            ' the shared intloop counter.
            Convert_MM_UC_Read_cmd()

            Conver_MM_UC_Match_string()

            ' Adds UC_Futures_Data followed by five zero entries.
            convert_UC_FuturesData()


            ' The checksum has to come last because it sums every entry already in the list from
            ' index 3 on. The finished list holds 79 entries before escaping.
            Convert_CheckSUM_Values()


        Catch ex As Exception
            MessageBox.Show("Requested Serial String was incorrectly sent to the Wireless Gauge")
            ' The list holds only part of the frame and no checksum, so the caller must not
            ' convert or send it: its own Catch takes the radio out of pass-through.
            Throw
        End Try

    End Sub

#Region "Convert Bytes for the Base Station ID"
    ''' <summary>
    ''' Creates All the Configuration Information for the Base Station Wireless ID (Gauge .. Base)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Convert_UC_Des_addr_Base()

        ' The eight address bytes come from one of three sources, tested in this order: a fixed
        ' text when the gauge is removed, Old_Base_NetworkID when _RemoveAssociation_Base is set,
        ' otherwise the current BaseNetworkID. Every branch writes the chosen text back into the
        ' shared BaseNetworkID.
        If _GaugeRemoved Then
            ' With the gauge removed, the bytes come from this fixed sixteen-digit text instead of
            ' any stored base ID. The shared BaseNetworkID keeps this text after the call.
            BaseNetworkID = "0000000000000000"
            MM_UC_Des_Addr_Base(0) = (Byte.Parse(BaseNetworkID.Substring(0, 2), System.Globalization.NumberStyles.HexNumber))
            MM_UC_Des_Addr_Base(1) = (Byte.Parse(BaseNetworkID.Substring(2, 2), System.Globalization.NumberStyles.HexNumber))
            MM_UC_Des_Addr_Base(2) = (Byte.Parse(BaseNetworkID.Substring(4, 2), System.Globalization.NumberStyles.HexNumber))
            MM_UC_Des_Addr_Base(3) = (Byte.Parse(BaseNetworkID.Substring(6, 2), System.Globalization.NumberStyles.HexNumber))
            MM_UC_Des_Addr_Base(4) = (Byte.Parse(BaseNetworkID.Substring(8, 2), System.Globalization.NumberStyles.HexNumber))
            MM_UC_Des_Addr_Base(5) = (Byte.Parse(BaseNetworkID.Substring(10, 2), System.Globalization.NumberStyles.HexNumber))
            MM_UC_Des_Addr_Base(6) = (Byte.Parse(BaseNetworkID.Substring(12, 2), System.Globalization.NumberStyles.HexNumber))
            MM_UC_Des_Addr_Base(7) = (Byte.Parse(BaseNetworkID.Substring(14, 2), System.Globalization.NumberStyles.HexNumber))

        ElseIf _RemoveAssociation_Base Then
            ' Old_Base_NetworkID is read with its dashes removed and replaces BaseNetworkID, so
            ' any later reader of BaseNetworkID sees the old base's ID.
            BaseNetworkID = Old_Base_NetworkID.Replace("-", "")
            MM_UC_Des_Addr_Base(0) = (Byte.Parse(BaseNetworkID.Substring(0, 2), System.Globalization.NumberStyles.HexNumber))
            MM_UC_Des_Addr_Base(1) = (Byte.Parse(BaseNetworkID.Substring(2, 2), System.Globalization.NumberStyles.HexNumber))
            MM_UC_Des_Addr_Base(2) = (Byte.Parse(BaseNetworkID.Substring(4, 2), System.Globalization.NumberStyles.HexNumber))
            MM_UC_Des_Addr_Base(3) = (Byte.Parse(BaseNetworkID.Substring(6, 2), System.Globalization.NumberStyles.HexNumber))
            MM_UC_Des_Addr_Base(4) = (Byte.Parse(BaseNetworkID.Substring(8, 2), System.Globalization.NumberStyles.HexNumber))
            MM_UC_Des_Addr_Base(5) = (Byte.Parse(BaseNetworkID.Substring(10, 2), System.Globalization.NumberStyles.HexNumber))
            MM_UC_Des_Addr_Base(6) = (Byte.Parse(BaseNetworkID.Substring(12, 2), System.Globalization.NumberStyles.HexNumber))
            MM_UC_Des_Addr_Base(7) = (Byte.Parse(BaseNetworkID.Substring(14, 2), System.Globalization.NumberStyles.HexNumber))
        Else
            ' The dashes are stripped in place, so later callers see the dashless form. Stripping
            ' a second time changes nothing.
            BaseNetworkID = BaseNetworkID.Replace("-", "")

            ' Each pair of hex digits becomes one byte, in text order. For example,
            ' "01-23-45-67-89-AB-CD-EF" gives 0x01, 0x23 and so on up to 0xEF. Fewer than 16
            ' digits makes Substring throw, and a pair that is not hex makes Byte.Parse throw.
            MM_UC_Des_Addr_Base(0) = (Byte.Parse(BaseNetworkID.Substring(0, 2), System.Globalization.NumberStyles.HexNumber))
            MM_UC_Des_Addr_Base(1) = (Byte.Parse(BaseNetworkID.Substring(2, 2), System.Globalization.NumberStyles.HexNumber))
            MM_UC_Des_Addr_Base(2) = (Byte.Parse(BaseNetworkID.Substring(4, 2), System.Globalization.NumberStyles.HexNumber))
            MM_UC_Des_Addr_Base(3) = (Byte.Parse(BaseNetworkID.Substring(6, 2), System.Globalization.NumberStyles.HexNumber))
            MM_UC_Des_Addr_Base(4) = (Byte.Parse(BaseNetworkID.Substring(8, 2), System.Globalization.NumberStyles.HexNumber))
            MM_UC_Des_Addr_Base(5) = (Byte.Parse(BaseNetworkID.Substring(10, 2), System.Globalization.NumberStyles.HexNumber))
            MM_UC_Des_Addr_Base(6) = (Byte.Parse(BaseNetworkID.Substring(12, 2), System.Globalization.NumberStyles.HexNumber))
            MM_UC_Des_Addr_Base(7) = (Byte.Parse(BaseNetworkID.Substring(14, 2), System.Globalization.NumberStyles.HexNumber))

        End If


        Dim x As Integer
        ' The bytes are added most significant pair first. The MC_USB gauge network ID, by
        ' contrast, is reversed before it is sent.
        For x = 0 To 7
            MM_Configuration_Data_Array.Add(MM_UC_Des_Addr_Base(x))
        Next

    End Sub


#End Region 'Convert Bytes for the Base Station ID

    ''' <summary>
    ''' Creates All the Configuration Informtion for the EVDARIA_Wireless GWhiz Meter (Base Station .. GWhiz)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Convert_UC_Des_addr()


        ' MM_NetworkSN is rewritten without dashes in the shared field, so
        ' Convert_UC_Des_addr_900Mhz and Convert_baseNetworkSN read the same dashless text.
        MM_NetworkSN = MM_NetworkSN.Replace("-", "")

        ' The gauge address is decoded the same way as the base address. These eight bytes follow
        ' the five header entries directly.
        MM_UC_Des_addr_Wireless(0) = (Byte.Parse(MM_NetworkSN.Substring(0, 2), System.Globalization.NumberStyles.HexNumber))
        MM_UC_Des_addr_Wireless(1) = (Byte.Parse(MM_NetworkSN.Substring(2, 2), System.Globalization.NumberStyles.HexNumber))
        MM_UC_Des_addr_Wireless(2) = (Byte.Parse(MM_NetworkSN.Substring(4, 2), System.Globalization.NumberStyles.HexNumber))
        MM_UC_Des_addr_Wireless(3) = (Byte.Parse(MM_NetworkSN.Substring(6, 2), System.Globalization.NumberStyles.HexNumber))
        MM_UC_Des_addr_Wireless(4) = (Byte.Parse(MM_NetworkSN.Substring(8, 2), System.Globalization.NumberStyles.HexNumber))
        MM_UC_Des_addr_Wireless(5) = (Byte.Parse(MM_NetworkSN.Substring(10, 2), System.Globalization.NumberStyles.HexNumber))
        MM_UC_Des_addr_Wireless(6) = (Byte.Parse(MM_NetworkSN.Substring(12, 2), System.Globalization.NumberStyles.HexNumber))
        MM_UC_Des_addr_Wireless(7) = (Byte.Parse(MM_NetworkSN.Substring(14, 2), System.Globalization.NumberStyles.HexNumber))
        Dim x As Integer
        For x = 0 To 7
            MM_Configuration_Data_Array.Add(MM_UC_Des_addr_Wireless(x))
        Next

    End Sub

    ''' <summary>
    ''' Takes the first six characters of MM_ModelNumber and adds their UTF-16 codes as six entries.
    ''' A shorter model number makes c(n) throw IndexOutOfRangeException, and any characters after
    ''' the sixth are dropped.
    ''' </summary>
    Private Sub Convert_UC_SZMobile_ID()
        Dim c() As Char
        Dim i As Integer
        c = MM_ModelNumber.ToCharArray

        MM_UC_SZMobile_ID(0) = AscW(c(0))
        MM_UC_SZMobile_ID(1) = AscW(c(1))
        MM_UC_SZMobile_ID(2) = AscW(c(2))
        MM_UC_SZMobile_ID(3) = AscW(c(3))
        MM_UC_SZMobile_ID(4) = AscW(c(4))
        MM_UC_SZMobile_ID(5) = AscW(c(5))


        For i = 0 To 5
            MM_Configuration_Data_Array.Add(MM_UC_SZMobile_ID(i))
        Next
    End Sub

#Region "Convert Labels"

    ''' <summary>
    ''' Convert Label of the GWhiz Meter and Send to the Mobile Device 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Convert_UC_Label()
        Dim c() As Char
        Dim i As Integer
        ' Reads the same six characters as Convert_UC_SZMobile_ID, so the label entries repeat the
        ' ID entries and then add two zeros to make eight.
        c = MM_ModelNumber.ToCharArray

        MM_UC_Label(0) = AscW(c(0))
        MM_UC_Label(1) = AscW(c(1))
        MM_UC_Label(2) = AscW(c(2))
        MM_UC_Label(3) = AscW(c(3))
        MM_UC_Label(4) = AscW(c(4))
        MM_UC_Label(5) = AscW(c(5))

        ' The two zero entries pad the six characters up to the eight-entry label field.
        MM_UC_Label(6) = 0
        MM_UC_Label(7) = 0

        For i = 0 To 7
            MM_Configuration_Data_Array.Add(MM_UC_Label(i))
        Next
    End Sub


    ''' <summary>
    ''' Convert and add the bytes count to Array list for sending to the XML File
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Convert_UC_Label_Bytes()

        ' Adds a single entry for MM_UC_Label_Bytes. Both radio builds place it between the ID and
        ' the label.
        MM_Configuration_Data_Array.Add(MM_UC_Label_Bytes)
    End Sub
#End Region 'Convert Labels

    ''' <summary>
    ''' Used to Convert and build the Base Station ID Information
    ''' The Base Station Name is floowed With the Serial Number of the Base
    ''' ie. Base_00001
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Convert_szbaseID()
        Dim c() As Char
        Dim i As Integer
        ' With the gauge removed, DefaultBaseStationID is overwritten with "BASE" as a side
        ' effect, and only its four characters are used. Otherwise BaseStationID must have at
        ' least six characters.
        If _GaugeRemoved Then

            DefaultBaseStationID = "BASE"
            c = DefaultBaseStationID.ToCharArray

            _szBase_ID(0) = AscW(c(0))
            _szBase_ID(1) = AscW(c(1))
            _szBase_ID(2) = AscW(c(2))
            _szBase_ID(3) = AscW(c(3))
            _szBase_ID(4) = 0
            _szBase_ID(5) = 0

        Else
            c = BaseStationID.ToCharArray
            _szBase_ID(0) = AscW(c(0))
            _szBase_ID(1) = AscW(c(1))
            _szBase_ID(2) = AscW(c(2))
            _szBase_ID(3) = AscW(c(3))
            _szBase_ID(4) = AscW(c(4))
            _szBase_ID(5) = AscW(c(5))
        End If


        For i = 0 To 5
            MM_Configuration_Data_Array.Add(_szBase_ID(i))
        Next
    End Sub

#Region "Wireless Gauge Info"
    Private Sub Convert_baseNetworkSN()

        ' Fills _UC_Base_NW_Addr from the dashless MM_NetworkSN but adds nothing to
        ' MM_Configuration_Data_Array, so it does not change any frame built here.
        MM_NetworkSN = MM_NetworkSN.Replace("-", "")
        _UC_Base_NW_Addr(0) = (Byte.Parse(MM_NetworkSN.Substring(0, 2), System.Globalization.NumberStyles.HexNumber))
        _UC_Base_NW_Addr(1) = (Byte.Parse(MM_NetworkSN.Substring(1, 2), System.Globalization.NumberStyles.HexNumber))
        _UC_Base_NW_Addr(2) = (Byte.Parse(MM_NetworkSN.Substring(2, 2), System.Globalization.NumberStyles.HexNumber))
        _UC_Base_NW_Addr(3) = (Byte.Parse(MM_NetworkSN.Substring(3, 2), System.Globalization.NumberStyles.HexNumber))
        _UC_Base_NW_Addr(4) = (Byte.Parse(MM_NetworkSN.Substring(4, 2), System.Globalization.NumberStyles.HexNumber))
        _UC_Base_NW_Addr(5) = (Byte.Parse(MM_NetworkSN.Substring(5, 2), System.Globalization.NumberStyles.HexNumber))
        _UC_Base_NW_Addr(6) = (Byte.Parse(MM_NetworkSN.Substring(6, 2), System.Globalization.NumberStyles.HexNumber))
        _UC_Base_NW_Addr(7) = (Byte.Parse(MM_NetworkSN.Substring(7, 2), System.Globalization.NumberStyles.HexNumber))


    End Sub

    Private Sub Convert_PanID()

        ' The PAN ID becomes two bytes taken from the first four hex digits of its text, in text
        ' order, so "1A2B" gives 0x1A then 0x2B. DefaultBasePANID is used only when a non-900 MHz
        ' gauge is removed. The text is not stripped of dashes, so it must start with four hex
        ' digits.
        If _GaugeRemoved Then

            If _900MhZGage Then
                _UC_Pan_ID(0) = (Byte.Parse(BasePanID.Substring(0, 2), System.Globalization.NumberStyles.HexNumber))
                _UC_Pan_ID(1) = (Byte.Parse(BasePanID.Substring(2, 2), System.Globalization.NumberStyles.HexNumber))

            Else
                _UC_Pan_ID(0) = (Byte.Parse(DefaultBasePANID.Substring(0, 2), System.Globalization.NumberStyles.HexNumber))
                _UC_Pan_ID(1) = (Byte.Parse(DefaultBasePANID.Substring(2, 2), System.Globalization.NumberStyles.HexNumber))


            End If
        Else
            _UC_Pan_ID(0) = (Byte.Parse(BasePanID.Substring(0, 2), System.Globalization.NumberStyles.HexNumber))
            _UC_Pan_ID(1) = (Byte.Parse(BasePanID.Substring(2, 2), System.Globalization.NumberStyles.HexNumber))
        End If


        Dim i As Integer
        For i = 0 To 1
            MM_Configuration_Data_Array.Add(_UC_Pan_ID(i))
        Next
    End Sub


    Private Sub Convert_ChanID()
        ' Only one channel entry is added. convert_To_Byte later needs it to read as a decimal
        ' value from 0 to 255.
        _UC_Chan_ID(0) = MobileRFChannel
        MM_Configuration_Data_Array.Add(_UC_Chan_ID(0))

    End Sub



    Public Sub Convert_MM_UC_Read_cmd()
        intloop = 0
        ' This is a fixed five-entry field that holds the same MM_UC_Read_cmd value five times.
        ' intloop is the program-wide counter from Module1, shared with other loops.
        While intloop <= 4

            MM_Configuration_Data_Array.Add(MM_UC_Read_cmd)
            intloop = intloop + 1
        End While
    End Sub


    Public Sub Conver_MM_UC_Match_string()
        ' Works like Convert_MM_UC_Read_cmd: MM_UC_Match_string is added five times, and the
        ' shared intloop ends at 5.
        intloop = 0
        While intloop <= 4

            MM_Configuration_Data_Array.Add(MM_UC_Match_string)
            intloop = intloop + 1
        End While

    End Sub

    ''' <summary>
    ''' This Mehtod is to Handle The COntrol of The Relay
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub convert_UC_FuturesData()
        ' UC_Futures_Data is added once, ahead of five zero entries. MM_UC_Futures_Data is reset
        ' to zero on every call, so nothing stored there earlier reaches the frame.
        MM_Configuration_Data_Array.Add(UC_Futures_Data)


        'Features
        'BreakOut Box
        'Maxim Analog Device
        'Maxim Digital Potentiometer
        'Sleep/Wake
        'Alarms
        MM_UC_Futures_Data(0) = 0
        MM_UC_Futures_Data(1) = 0
        MM_UC_Futures_Data(2) = 0
        MM_UC_Futures_Data(3) = 0
        MM_UC_Futures_Data(4) = 0
        For Intg As Integer = 0 To 4
            MM_Configuration_Data_Array.Add(MM_UC_Futures_Data(Intg))
        Next
    End Sub


#End Region 'Wireless Gauge Info

    ''' <summary>
    ''' The checksum is 0xFF minus the sum of the entries from the fourth one to the end, reduced to
    ''' its low byte. The sum skips the 126, 0 and 75 header entries and includes everything after
    ''' them.
    ''' </summary>
    Public Sub Convert_CheckSUM_Values()
        Const MM_UC_Checksum_Start_Index As Integer = 3
        Dim y As Integer
        Dim lngsum As Long
        Dim values As String
        Dim strvalues As String
        For y = MM_UC_Checksum_Start_Index To MM_Configuration_Data_Array.Count - 1

            ' Each entry is read as text, so a Byte 109 becomes "109". Hex treats that text as a
            ' decimal number and gives "6D", and CDbl("&H6D") reads it back as 109. The net effect
            ' adds the entry's numeric value.
            strvalues = MM_Configuration_Data_Array(y)
            values = Hex(strvalues)

            'Convert each Byte value of the message to Hex values and add them together this will be used for CHecksum
            lngsum += CDbl("&H" + values)   ' This Converts all the values to HEX values in the Array 
        Next

        ' Example: a sum of 0x234 gives 0xFF - 0x234 = -0x135. ToString("X") prints that negative
        ' Long as the 16-digit two's complement FFFFFFFFFFFFFECB. Removing the first 14 digits
        ' leaves "CB", which equals 0xFF - 0x34.
        lngsum = &HFF - lngsum
        strvalues = lngsum.ToString("X")
        ' This step expects all 16 digits, which ToString("X") only gives for a negative result,
        ' that is, when the sum is above 0xFF. A smaller sum prints at most two digits, and
        ' Remove(0, 14) then throws ArgumentOutOfRangeException.
        strvalues = strvalues.Remove(0, 14)
        _UC_Data_checkSum = (Byte.Parse(strvalues.Substring(0, 2), System.Globalization.NumberStyles.HexNumber))
        ' The checksum covers the entries before escaping. If it equals 17 or 19 itself,
        ' convert_To_Byte escapes it like any other entry.
        MM_Configuration_Data_Array.Add(_UC_Data_checkSum)
    End Sub

    ''' <summary>
    ''' This is to Convert String CheckSum Values to Byte values.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub convert_To_Byte()

        ' HexValues is also filled by convert_To_Byte_900mhz and MC_USB_Convert_To_Byte, so
        ' clearing it first leaves only this call's bytes.
        HexValues.Clear()
        For b As Integer = 0 To MM_Configuration_Data_Array.Count - 1
            Dim element As String = MM_Configuration_Data_Array.Item(b)
            ' Matching is done on decimal text, so Byte entries are compared after conversion to
            ' text: a Byte 0x13 becomes "19" and 0x11 becomes "17". Each is replaced by the pair
            ' MM_UC_Escape_Byte then the value Xor MM_UC_Extra_Byte (0x13 -> 7D 33, 0x11 -> 7D 31),
            ' so the receiver can tell them apart. The output list grows by one byte per match.
            Select Case element

                Case "19"

                    HexValues.Add(MM_UC_Escape_Byte)
                    HexValues.Add(CByte(19 Xor MM_UC_Extra_Byte))

                Case "17"
                    HexValues.Add(MM_UC_Escape_Byte)
                    HexValues.Add(CByte(17 Xor MM_UC_Extra_Byte))
                Case Else
                    ' Every other entry is parsed as decimal text. An entry that does not read as
                    ' 0 to 255 makes Byte.Parse throw, and nothing in this method catches it.
                    HexValues.Add(Byte.Parse(MM_Configuration_Data_Array.Item(b)))

            End Select
        Next


    End Sub


#Region "900Mhz Configuration"
    ''' <summary>
    ''' The 900 MHz frame is split over two lists. MM_900MHz_configuration_Data_Array gets the sync,
    ''' length, type and addressing header. MM_Configuration_Data_Array gets a sync, a 109 entry,
    ''' the same payload fields as the standard build, and then the checksum. There is no Try here,
    ''' so a helper's exception reaches the caller with the lists partly filled.
    ''' </summary>
    Public Sub Build_900Mhz_Radio_struture()

        MM_Configuration_Data_Array.Clear()
        MM_900MHz_configuration_Data_Array.Clear()
        Dim UC_Msg_Sync_1 As String
        Dim UC_SOH As String
        Dim UC_Length_Low As String
        Dim UC_Length_High As String

        UC_Msg_Sync_1 = Chr(&H7E)
        UC_Msg_Sync_1 = Asc(UC_Msg_Sync_1)
        MM_Configuration_Data_Array.Add(UC_Msg_Sync_1)
        ' The 126 sync goes into both lists. convert_To_Byte_900mhz skips index 0 of
        ' MM_Configuration_Data_Array, so only HexValues_900mHz carries it.
        MM_900MHz_configuration_Data_Array.Add(UC_Msg_Sync_1)

        UC_SOH = Chr(&H6D)
        UC_SOH = Asc(UC_SOH)
        MM_Configuration_Data_Array.Add(UC_SOH)

        ' Uses the same ID, label, base name, base address and PAN helpers as the standard build,
        ' with the same _GaugeRemoved, _RemoveAssociation_Base and _900MhZGage flags, and appends
        ' the entries in the same order.
        Convert_UC_SZMobile_ID()
        Convert_UC_Label_Bytes()
        Convert_UC_Label()

        Convert_szbaseID()
        Convert_UC_Des_addr_Base()

        Convert_PanID()
        ' The channel here is the fixed value 204, not MobileRFChannel.
        Convert_900Mhz_ChanID()


        MM_Configuration_Data_Array.Add(MM_UC_Read)

        MM_Configuration_Data_Array.Add(MM_wCont_Rd_Gap_msec)
        MM_Configuration_Data_Array.Add(MM_UC_First_Delay_Read)
        MM_Configuration_Data_Array.Add(MM_UC_wTotal_Number_of_Reads)
        MM_Configuration_Data_Array.Add(MM_UC_wTotal_read_time)


        MM_Configuration_Data_Array.Add(MM_UCGage_Cable_ID_setup)

        MM_Configuration_Data_Array.Add(MM_UC_BaudRate_Code)
        MM_Configuration_Data_Array.Add(MM_UC_Comm_Param_code)

        'Serial Terminal Function
        MM_Configuration_Data_Array.Add(MM_UC_UseUMM_Read_button)

        MM_Configuration_Data_Array.Add(MM_UC_AutoTimeOff)


        MM_Configuration_Data_Array.Add(MM_UC_UseMatch_string)

        MM_Configuration_Data_Array.Add(MM_UC_Char_pos_Start)
        MM_Configuration_Data_Array.Add(MM_UC_Char_pos_End)
        MM_Configuration_Data_Array.Add(MM_UC_EOP_Character)
        MM_Configuration_Data_Array.Add(MM_UC_Ctrl_Bits_1)
        Convert_MM_UC_Read_cmd()

        Conver_MM_UC_Match_string()

        convert_UC_FuturesData()


        'Below is the code for the 900Mhz addtional items.

        UC_Length_High = Chr(&H0)
        UC_Length_High = Asc(UC_Length_High)
        MM_900MHz_configuration_Data_Array.Add(UC_Length_High)


        ' 0x4E is 78. That equals the 14 entries this list gets from index 3 on (16, 109, eight
        ' address bytes, 255, 254, radius, options) plus the 64 entries
        ' MM_Configuration_Data_Array holds between its sync and its checksum.
        UC_Length_Low = Chr(&H4E)
        UC_Length_Low = Asc(UC_Length_Low)
        MM_900MHz_configuration_Data_Array.Add(UC_Length_Low)

        'Message Type command
        UC_SOH = Chr(&H10)
        UC_SOH = Asc(UC_SOH)
        ' 0x10 is stored as 16. It and the 109 that follows are the first two entries that the
        ' checksum counts from this list.
        MM_900MHz_configuration_Data_Array.Add(UC_SOH)
        UC_SOH = Chr(&H6D)
        UC_SOH = Asc(UC_SOH)
        MM_900MHz_configuration_Data_Array.Add(UC_SOH)

        ' The eight gauge address bytes come first, followed by the fixed pair 255, 254 from
        ' Convert_UCDest_NW_Addr_900Mhz.
        Convert_UC_Des_addr_900Mhz()
        Convert_UCDest_NW_Addr_900Mhz()

        ' As with Options in the standard build, Radius is overwritten with its Asc value before
        ' it is added, so repeating the build applies Asc to the stored result.
        MM_UC_Radius = Asc(MM_UC_Radius)
        MM_900MHz_configuration_Data_Array.Add(MM_UC_Radius)
        MM_UC_Options = Asc(MM_UC_Options)
        MM_900MHz_configuration_Data_Array.Add(MM_UC_Options)


        ' This has to run last. It sums both lists and appends the checksum to
        ' MM_Configuration_Data_Array, not to the 900 MHz list, so the checksum ends the second
        ' part.
        Convert_900MhzCheckSUM_Values_Configuration()

    End Sub

    Public Sub Convert_UCDest_NW_Addr_900Mhz()
        Dim s1 As String
        Dim s2 As String
        Dim i As Integer
        ' 0xFF and 0xFE pass through Chr and Asc to become 255 and 254. They fill
        ' MM_UC_Des_addr_900Mhz and are appended right after the gauge address.
        s1 = Chr(&HFF)
        s2 = Chr(&HFE)
        s1 = Asc(s1)
        s2 = Asc(s2)
        MM_UC_Des_addr_900Mhz(0) = s1
        MM_UC_Des_addr_900Mhz(1) = s2
        For i = 0 To 1

            MM_900MHz_configuration_Data_Array.Add(MM_UC_Des_addr_900Mhz(i))
        Next
    End Sub
    Private Sub Convert_UC_Des_addr_900Mhz()


        ' Decodes the address the same way as Convert_UC_Des_addr but appends to the 900 MHz list.
        ' It reuses MM_UC_Des_addr_Wireless, so that array holds whichever gauge address was
        ' parsed last.
        MM_NetworkSN = MM_NetworkSN.Replace("-", "")

        MM_UC_Des_addr_Wireless(0) = (Byte.Parse(MM_NetworkSN.Substring(0, 2), System.Globalization.NumberStyles.HexNumber))
        MM_UC_Des_addr_Wireless(1) = (Byte.Parse(MM_NetworkSN.Substring(2, 2), System.Globalization.NumberStyles.HexNumber))
        MM_UC_Des_addr_Wireless(2) = (Byte.Parse(MM_NetworkSN.Substring(4, 2), System.Globalization.NumberStyles.HexNumber))
        MM_UC_Des_addr_Wireless(3) = (Byte.Parse(MM_NetworkSN.Substring(6, 2), System.Globalization.NumberStyles.HexNumber))
        MM_UC_Des_addr_Wireless(4) = (Byte.Parse(MM_NetworkSN.Substring(8, 2), System.Globalization.NumberStyles.HexNumber))
        MM_UC_Des_addr_Wireless(5) = (Byte.Parse(MM_NetworkSN.Substring(10, 2), System.Globalization.NumberStyles.HexNumber))
        MM_UC_Des_addr_Wireless(6) = (Byte.Parse(MM_NetworkSN.Substring(12, 2), System.Globalization.NumberStyles.HexNumber))
        MM_UC_Des_addr_Wireless(7) = (Byte.Parse(MM_NetworkSN.Substring(14, 2), System.Globalization.NumberStyles.HexNumber))
        Dim x As Integer
        For x = 0 To 7
            MM_900MHz_configuration_Data_Array.Add(MM_UC_Des_addr_Wireless(x))
        Next

    End Sub

    ''' <summary>
    ''' Will Calculate the ChanID For the 900Mhz Radio System and Transfer to the Mobile Device
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Convert_900Mhz_ChanID()
        ' Unlike Convert_ChanID, this adds the constant 204 whatever MobileRFChannel holds.
        _UC_Chan_ID(0) = 204
        MM_Configuration_Data_Array.Add(_UC_Chan_ID(0))

    End Sub


    ''' <summary>
    ''' Sums the 900 MHz list from index 3 (after 126 and the two length entries) and
    ''' MM_Configuration_Data_Array from index 1, which are the 78 entries the length field counts.
    ''' It reduces the result the same way as Convert_CheckSUM_Values, so it also expects a sum
    ''' above 0xFF.
    ''' </summary>
    Public Sub Convert_900MhzCheckSUM_Values_Configuration()
        Const MM_UC_Checksum_Start_Index As Integer = 3
        Dim y As Integer
        Dim z As Integer
        Dim lngsum As Long
        Dim values As String
        Dim strvalues As String
        For y = MM_UC_Checksum_Start_Index To MM_900MHz_configuration_Data_Array.Count - 1
            strvalues = MM_900MHz_configuration_Data_Array(y)
            values = Hex(strvalues)
            'Convert each Byte value of the message to Hex values and add them together this will be used for CHecksum
            lngsum += CDbl("&H" + values)   ' This Converts all the values to HEX values in the Array 
        Next

        ' Starting at index 1 skips the second 126 sync, which the length field does not count.
        For z = 1 To MM_Configuration_Data_Array.Count - 1
            strvalues = MM_Configuration_Data_Array(z)
            values = Hex(strvalues)
            'Convert each Byte value of the message to Hex values and add them together this will be used for CHecksum
            lngsum += CDbl("&H" + values)   ' This Converts all the values to HEX values in the Array 
        Next


        lngsum = &HFF - lngsum
        strvalues = lngsum.ToString("X")
        strvalues = strvalues.Remove(0, 14)
        _UC_Data_checkSum = (Byte.Parse(strvalues.Substring(0, 2), System.Globalization.NumberStyles.HexNumber))
        MM_Configuration_Data_Array.Add(_UC_Data_checkSum)
    End Sub
    ''' <summary>
    ''' This is to Convert String CheckSum Values to Byte values.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub convert_To_Byte_900mhz()

        ' Both output lists are cleared and rebuilt with the same 17 and 19 escaping as
        ' convert_To_Byte. The 900 MHz list is converted in full, from index 0.
        HexValues_900mHz.Clear()
        For d As Integer = 0 To MM_900MHz_configuration_Data_Array.Count - 1
            Dim element As String = MM_900MHz_configuration_Data_Array.Item(d)
            Select Case element

                Case "19"

                    HexValues_900mHz.Add(MM_UC_Escape_Byte)
                    HexValues_900mHz.Add(CByte(19 Xor MM_UC_Extra_Byte))

                Case "17"
                    HexValues_900mHz.Add(MM_UC_Escape_Byte)
                    HexValues_900mHz.Add(CByte(17 Xor MM_UC_Extra_Byte))
                Case Else
                    HexValues_900mHz.Add(Byte.Parse(MM_900MHz_configuration_Data_Array.Item(d)))

            End Select
        Next
        HexValues.Clear()
        ' Starting at 1 leaves out the duplicate 126 sync. The checksum at the end of this list is
        ' included and escaped like any other entry.
        For b As Integer = 1 To MM_Configuration_Data_Array.Count - 1
            Dim element As String = MM_Configuration_Data_Array.Item(b)
            Select Case element

                Case "19"

                    HexValues.Add(MM_UC_Escape_Byte)
                    HexValues.Add(CByte(19 Xor MM_UC_Extra_Byte))

                Case "17"
                    HexValues.Add(MM_UC_Escape_Byte)
                    HexValues.Add(CByte(17 Xor MM_UC_Extra_Byte))
                Case Else
                    HexValues.Add(Byte.Parse(MM_Configuration_Data_Array.Item(b)))

            End Select
        Next


    End Sub
#End Region '900MHz Configuration

#Region "Wireless - MC_USB Gauge Info"

    ''' <summary>
    ''' Builds MC_USB_Configuration_Data_Array: "a" (97), MC_EVDARIA_Wireless_Header, a description
    ''' byte, then the fields from MC_USB_WirelessArray_Parse. On any exception it shows a message
    ''' and empties the array, so MC_USB_Convert_To_Byte then yields no bytes.
    ''' </summary>
    Public Sub Build_Configuration_Message_Structure_MC_USB()
        Try
            ' Clearing first means an earlier MC_USB frame never mixes with this one.
            MC_USB_Configuration_Data_Array.Clear()

            Dim UC_Msg_Sync_1 As String
            Dim EVDARIA_Wireless_desc As String

            ' Asc turns "a" into 97, which is stored as text and later parsed by
            ' MC_USB_Convert_To_Byte.
            UC_Msg_Sync_1 = "a"
            UC_Msg_Sync_1 = Asc(UC_Msg_Sync_1)
            MC_USB_Configuration_Data_Array.Add(UC_Msg_Sync_1)

            MC_USB_Configuration_Data_Array.Add(MC_EVDARIA_Wireless_Header)

            EVDARIA_Wireless_desc = "e" 'Header for Wireless EVDARIA Gague
            EVDARIA_Wireless_desc = Asc(EVDARIA_Wireless_desc)

            ' A description byte is added only for the descriptions tested here. Any other
            ' description, including the digital indicator accepted in
            ' Convert_MC_EVDARIA_Gauge_PanID, leaves the header one entry shorter.
            If WGageDesciption_Text = "EVDARIA Mobile Module" Then

                ' CInt turns the text "101", which Asc made from "e", into the number 101 before
                ' it is added.
                EVDARIA_Wireless_desc = CInt(EVDARIA_Wireless_desc)
                MC_USB_Configuration_Data_Array.Add(EVDARIA_Wireless_desc)
            End If

            ' G-WHIZ gauges are matched exactly against four spellings only. For these,
            ' MC_EVDARIA_WirelessGWHIZ_Header is added in place of 101.
            If WGageDesciption_Text = "EVDARIA Corp G-WHIZ" Or WGageDesciption_Text = "EVDARIA CORP G-WHIZ" Or WGageDesciption_Text = "EVDARIA Corporation G-WHIZ" Or WGageDesciption_Text = "EVDARIA CORPORATION G-WHIZ" Then

                EVDARIA_Wireless_desc = MC_EVDARIA_WirelessGWHIZ_Header
                MC_USB_Configuration_Data_Array.Add(EVDARIA_Wireless_desc)
            End If

            ' Every field after the header comes from this call. Any exception it raises,
            ' including an index or parse error, reaches the Catch below.
            MC_USB_WirelessArray_Parse()
        Catch ex As Exception
            MessageBox.Show("Partial Data Received......Please Press EVDARIA Wireless Gage Button Again." + vbCrLf + _
                            vbCrLf + "If the Issue continues please check the following:" + vbCrLf + vbCrLf + "1.Check the Firmware version of the Wireless Base Unit. " + vbCrLf _
                            + "2.Check the Firmware version of the EVDARIA Wireless Gauge.", _
                            "Wireless Utility Error", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Information)
            MC_USB_Configuration_Data_Array.Clear()
        End Try


    End Sub
#Region "VariableSetups"
    ''' <summary>
    ''' These fields hold text taken from the association or base station arrays, with everything up
    ''' to the last ".." removed. They stay set between builds and are read by the Convert_MC_
    ''' helpers.
    ''' </summary>
    Dim old_PAN_ID As String
    Dim EVDARIA_Wireless_Network_ID As String
    Dim EVDARIA_Wireless_ID As String
    Dim EVDARIA_Wireless_Label As String
    Dim MC_USB_Base_ID As String
    Dim MC_USB_Base_Network_ID As String
    Dim MC_USB_Base_PAN_ID As String
    Dim MC_USB_Base_Channel As String

    ''' <summary>
    ''' Adds the gauge part and then the base part. The two branches run the same steps. They differ
    ''' only in reading the gauge fields from MC_Remove_AssociationInformation when the gauge is
    ''' removed and from wirelessArray otherwise. The base fields always come from
    ''' FindBaseStationArrayInformation.
    ''' </summary>
    Private Sub MC_USB_WirelessArray_Parse()


        If _GaugeRemoved Then
            old_PAN_ID = MC_Remove_AssociationInformation(18)
            ' Keeps the trimmed text after the last "..", so "PAN..1A2B " gives "1A2B". Without
            ' "..", LastIndexOf returns -1 and Substring(1) drops only the first character.
            old_PAN_ID = old_PAN_ID.Substring(old_PAN_ID.LastIndexOf("..") + 2).Trim
            Convert_MC_EVDARIA_Gauge_PanID()

            EVDARIA_Wireless_Network_ID = MC_Remove_AssociationInformation(15)
            EVDARIA_Wireless_Network_ID = EVDARIA_Wireless_Network_ID.Substring(EVDARIA_Wireless_Network_ID.LastIndexOf("..") + 2).Trim
            Convert_MC_EVDARIA_Gauge_Network_ID()

            ' After the PAN and network ID come four zero entries, "m" as 109, six ID entries, the
            ' label byte count and eight label entries.
            Convert_MC_Empty_Slots()
            Dim UC_SOH As String
            UC_SOH = "m"
            UC_SOH = Asc(UC_SOH)
            MC_USB_Configuration_Data_Array.Add(UC_SOH)

            EVDARIA_Wireless_ID = MC_Remove_AssociationInformation(13)
            EVDARIA_Wireless_ID = EVDARIA_Wireless_ID.Substring(EVDARIA_Wireless_ID.LastIndexOf("..") + 2).Trim
            ' As a side effect, the trimmed ID is also stored in
            ' MC_EVDARIA_Wireless_Indicator_Module_ID.
            MC_EVDARIA_Wireless_Indicator_Module_ID = EVDARIA_Wireless_ID
            Convert_MC_EVDARIA_Gauge_MobileID()
            Convert_MC_Label_Bytes()

            EVDARIA_Wireless_Label = MC_Remove_AssociationInformation(14)
            EVDARIA_Wireless_Label = EVDARIA_Wireless_Label.Substring(EVDARIA_Wireless_Label.LastIndexOf("..") + 2).Trim

            ' The label has to be set before the base converters run, because they test it with
            ' StartsWith("DB").
            Convert_MC_EVDARIA_Gauge_Label()

            ' The base fields are at indexes 20 to 23 when FindBaseStationArrayInformation has 26
            ' items, and one higher when it has 27. For any other length, no base, padding or
            ' futures entries are added, and the frame ends after the label.
            If FindBaseStationArrayInformation.Length = 26 Then


                MC_USB_Base_ID = FindBaseStationArrayInformation(20)
                MC_USB_Base_ID = MC_USB_Base_ID.Substring(MC_USB_Base_ID.LastIndexOf("..") + 2).Trim
                ' When the gauge is removed, the base ID, network ID and PAN converters replace
                ' the text read here with their own values. Only the channel text is used as read.
                Convert_MC_USB_Base_ID()

                MC_USB_Base_Network_ID = FindBaseStationArrayInformation(21)
                MC_USB_Base_Network_ID = MC_USB_Base_Network_ID.Substring(MC_USB_Base_Network_ID.LastIndexOf("..") + 2).Trim
                Convert_MC_USB_Base_Network_ID()

                MC_USB_Base_PAN_ID = FindBaseStationArrayInformation(22)
                MC_USB_Base_PAN_ID = MC_USB_Base_PAN_ID.Substring(MC_USB_Base_PAN_ID.LastIndexOf("..") + 2).Trim
                Convert_MC_USB_Base_Pan_ID()


                MC_USB_Base_Channel = FindBaseStationArrayInformation(23)
                MC_USB_Base_Channel = MC_USB_Base_Channel.Substring(MC_USB_Base_Channel.LastIndexOf("..") + 2).Trim
                Convert_MC_USB_Base_Channel_ID()

                ' 28 zero entries come next, then the futures entry followed by seven zeros.
                Convert_MC_Empty_Slots_2()


                Convert_MC_FuturesData()

            End If

            If FindBaseStationArrayInformation.Length = 27 Then


                MC_USB_Base_ID = FindBaseStationArrayInformation(21)
                MC_USB_Base_ID = MC_USB_Base_ID.Substring(MC_USB_Base_ID.LastIndexOf("..") + 2).Trim
                Convert_MC_USB_Base_ID()

                MC_USB_Base_Network_ID = FindBaseStationArrayInformation(22)
                MC_USB_Base_Network_ID = MC_USB_Base_Network_ID.Substring(MC_USB_Base_Network_ID.LastIndexOf("..") + 2).Trim
                Convert_MC_USB_Base_Network_ID()

                MC_USB_Base_PAN_ID = FindBaseStationArrayInformation(23)
                MC_USB_Base_PAN_ID = MC_USB_Base_PAN_ID.Substring(MC_USB_Base_PAN_ID.LastIndexOf("..") + 2).Trim
                Convert_MC_USB_Base_Pan_ID()


                MC_USB_Base_Channel = FindBaseStationArrayInformation(24)
                MC_USB_Base_Channel = MC_USB_Base_Channel.Substring(MC_USB_Base_Channel.LastIndexOf("..") + 2).Trim
                Convert_MC_USB_Base_Channel_ID()

                Convert_MC_Empty_Slots_2()


                Convert_MC_FuturesData()

            End If


        Else
            ' Same steps and field order as the branch above, with the gauge fields read from
            ' wirelessArray.
            old_PAN_ID = wirelessArray(18)
            old_PAN_ID = old_PAN_ID.Substring(old_PAN_ID.LastIndexOf("..") + 2).Trim
            Convert_MC_EVDARIA_Gauge_PanID()

            EVDARIA_Wireless_Network_ID = wirelessArray(15)
            EVDARIA_Wireless_Network_ID = EVDARIA_Wireless_Network_ID.Substring(EVDARIA_Wireless_Network_ID.LastIndexOf("..") + 2).Trim
            Convert_MC_EVDARIA_Gauge_Network_ID()

            Convert_MC_Empty_Slots()
            Dim UC_SOH As String
            UC_SOH = "m"
            UC_SOH = Asc(UC_SOH)
            MC_USB_Configuration_Data_Array.Add(UC_SOH)

            EVDARIA_Wireless_ID = wirelessArray(13)
            EVDARIA_Wireless_ID = EVDARIA_Wireless_ID.Substring(EVDARIA_Wireless_ID.LastIndexOf("..") + 2).Trim
            MC_EVDARIA_Wireless_Indicator_Module_ID = EVDARIA_Wireless_ID
            Convert_MC_EVDARIA_Gauge_MobileID()
            Convert_MC_Label_Bytes()

            EVDARIA_Wireless_Label = wirelessArray(14)
            EVDARIA_Wireless_Label = EVDARIA_Wireless_Label.Substring(EVDARIA_Wireless_Label.LastIndexOf("..") + 2).Trim

            Convert_MC_EVDARIA_Gauge_Label()

            ' Same index layout as the removed-gauge branch: 20 to 23 for 26 items.
            If FindBaseStationArrayInformation.Length = 26 Then


                MC_USB_Base_ID = FindBaseStationArrayInformation(20)
                MC_USB_Base_ID = MC_USB_Base_ID.Substring(MC_USB_Base_ID.LastIndexOf("..") + 2).Trim
                Convert_MC_USB_Base_ID()

                MC_USB_Base_Network_ID = FindBaseStationArrayInformation(21)
                MC_USB_Base_Network_ID = MC_USB_Base_Network_ID.Substring(MC_USB_Base_Network_ID.LastIndexOf("..") + 2).Trim
                Convert_MC_USB_Base_Network_ID()

                MC_USB_Base_PAN_ID = FindBaseStationArrayInformation(22)
                MC_USB_Base_PAN_ID = MC_USB_Base_PAN_ID.Substring(MC_USB_Base_PAN_ID.LastIndexOf("..") + 2).Trim
                Convert_MC_USB_Base_Pan_ID()


                MC_USB_Base_Channel = FindBaseStationArrayInformation(23)
                MC_USB_Base_Channel = MC_USB_Base_Channel.Substring(MC_USB_Base_Channel.LastIndexOf("..") + 2).Trim
                Convert_MC_USB_Base_Channel_ID()

                Convert_MC_Empty_Slots_2()


                Convert_MC_FuturesData()

            End If


            ' Same layout, shifted up one index for 27 items.
            If FindBaseStationArrayInformation.Length = 27 Then


                MC_USB_Base_ID = FindBaseStationArrayInformation(21)
                MC_USB_Base_ID = MC_USB_Base_ID.Substring(MC_USB_Base_ID.LastIndexOf("..") + 2).Trim
                Convert_MC_USB_Base_ID()

                MC_USB_Base_Network_ID = FindBaseStationArrayInformation(22)
                MC_USB_Base_Network_ID = MC_USB_Base_Network_ID.Substring(MC_USB_Base_Network_ID.LastIndexOf("..") + 2).Trim
                Convert_MC_USB_Base_Network_ID()

                MC_USB_Base_PAN_ID = FindBaseStationArrayInformation(23)
                MC_USB_Base_PAN_ID = MC_USB_Base_PAN_ID.Substring(MC_USB_Base_PAN_ID.LastIndexOf("..") + 2).Trim
                Convert_MC_USB_Base_Pan_ID()


                MC_USB_Base_Channel = FindBaseStationArrayInformation(24)
                MC_USB_Base_Channel = MC_USB_Base_Channel.Substring(MC_USB_Base_Channel.LastIndexOf("..") + 2).Trim
                Convert_MC_USB_Base_Channel_ID()

                Convert_MC_Empty_Slots_2()


                Convert_MC_FuturesData()

            End If


        End If




    End Sub

#End Region 'VariableSetups

#Region "Functions"

    ''' <summary>
    ''' Six entries come from the first six characters of the trimmed ID. A shorter ID makes c(n)
    ''' throw IndexOutOfRangeException, which the build's Catch handles by emptying the array.
    ''' </summary>
    Private Sub Convert_MC_EVDARIA_Gauge_MobileID()
        Dim c() As Char
        Dim i As Integer
        c = EVDARIA_Wireless_ID.ToCharArray

        MC_USB_EVDARIA_Wireless_ID(0) = AscW(c(0))
        MC_USB_EVDARIA_Wireless_ID(1) = AscW(c(1))
        MC_USB_EVDARIA_Wireless_ID(2) = AscW(c(2))
        MC_USB_EVDARIA_Wireless_ID(3) = AscW(c(3))
        MC_USB_EVDARIA_Wireless_ID(4) = AscW(c(4))
        MC_USB_EVDARIA_Wireless_ID(5) = AscW(c(5))

        For i = 0 To 5
            MC_USB_Configuration_Data_Array.Add(MC_USB_EVDARIA_Wireless_ID(i))
        Next

    End Sub

    ''' <summary>
    ''' The first six label characters are followed by two zero entries. Any characters after the
    ''' sixth are dropped.
    ''' </summary>
    Private Sub Convert_MC_EVDARIA_Gauge_Label()
        Dim c() As Char
        Dim i As Integer
        c = EVDARIA_Wireless_Label.ToCharArray

        MC_USB_EVDARIA_Wireless_Label(0) = AscW(c(0))
        MC_USB_EVDARIA_Wireless_Label(1) = AscW(c(1))
        MC_USB_EVDARIA_Wireless_Label(2) = AscW(c(2))
        MC_USB_EVDARIA_Wireless_Label(3) = AscW(c(3))
        MC_USB_EVDARIA_Wireless_Label(4) = AscW(c(4))
        MC_USB_EVDARIA_Wireless_Label(5) = AscW(c(5))

        MC_USB_EVDARIA_Wireless_Label(6) = 0
        MC_USB_EVDARIA_Wireless_Label(7) = 0

        For i = 0 To 7
            MC_USB_Configuration_Data_Array.Add(MC_USB_EVDARIA_Wireless_Label(i))
        Next

    End Sub

    Private Sub Convert_MC_EVDARIA_Gauge_Network_ID()
        ' This local intloop hides the shared counter, so the loops in this method leave the
        ' program-wide intloop untouched.
        Dim intloop As Integer
        Dim reversedbytes As New ArrayList

        EVDARIA_Wireless_Network_ID = EVDARIA_Wireless_Network_ID.Replace("-", "")

        MC_USB_EVDARIA_Wireless_Network_ID(0) = (Byte.Parse(EVDARIA_Wireless_Network_ID.Substring(0, 2), System.Globalization.NumberStyles.HexNumber))
        MC_USB_EVDARIA_Wireless_Network_ID(1) = (Byte.Parse(EVDARIA_Wireless_Network_ID.Substring(2, 2), System.Globalization.NumberStyles.HexNumber))
        MC_USB_EVDARIA_Wireless_Network_ID(2) = (Byte.Parse(EVDARIA_Wireless_Network_ID.Substring(4, 2), System.Globalization.NumberStyles.HexNumber))
        MC_USB_EVDARIA_Wireless_Network_ID(3) = (Byte.Parse(EVDARIA_Wireless_Network_ID.Substring(6, 2), System.Globalization.NumberStyles.HexNumber))
        MC_USB_EVDARIA_Wireless_Network_ID(4) = (Byte.Parse(EVDARIA_Wireless_Network_ID.Substring(8, 2), System.Globalization.NumberStyles.HexNumber))
        MC_USB_EVDARIA_Wireless_Network_ID(5) = (Byte.Parse(EVDARIA_Wireless_Network_ID.Substring(10, 2), System.Globalization.NumberStyles.HexNumber))
        MC_USB_EVDARIA_Wireless_Network_ID(6) = (Byte.Parse(EVDARIA_Wireless_Network_ID.Substring(12, 2), System.Globalization.NumberStyles.HexNumber))
        MC_USB_EVDARIA_Wireless_Network_ID(7) = (Byte.Parse(EVDARIA_Wireless_Network_ID.Substring(14, 2), System.Globalization.NumberStyles.HexNumber))


        For intloop = 0 To 7
            reversedbytes.Add(MC_USB_EVDARIA_Wireless_Network_ID(intloop))
        Next
        ' Reversing sends the least significant byte first, so "01-23-45-67-89-AB-CD-EF" goes out
        ' as 0xEF, 0xCD and so on down to 0x01. The base network ID is sent in text order.
        reversedbytes.Reverse()


        intloop = 0
        For intloop = 0 To 7
            MC_USB_Configuration_Data_Array.Add(reversedbytes.Item(intloop))

        Next
    End Sub
    ''' <summary>
    ''' These are Empty Slots for the MC_USB Data return Message
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Convert_MC_Empty_Slots()

        MC_USB_Futures_Data(0) = 0
        MC_USB_Futures_Data(1) = 0
        MC_USB_Futures_Data(2) = 0
        MC_USB_Futures_Data(3) = 0


        ' This loop uses the shared intloop, which ends at 4 afterward.
        For intloop = 0 To 3
            MC_USB_Configuration_Data_Array.Add(MC_USB_Futures_Data(intloop))
        Next
    End Sub
    ''' <summary>
    ''' These Are the Label Bytes for the MC_USB Data Return Message
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Convert_MC_Label_Bytes()

        ' Adds a single entry, placed between the six ID entries and the eight label entries.
        MC_USB_Configuration_Data_Array.Add(MC_USB__Wireless_Label_Bytes)
    End Sub



    Private Sub Convert_MC_EVDARIA_Gauge_PanID()
        Dim intloop As Integer
        Dim reversedbytes As New ArrayList
        ' The PAN text is parsed before the description is checked, so even G-WHIZ gauges need
        ' four hex digits at the start of old_PAN_ID.
        MC_USB_EVDARIA_Wireless_Pan_ID(0) = (Byte.Parse(old_PAN_ID.Substring(0, 2), System.Globalization.NumberStyles.HexNumber))
        MC_USB_EVDARIA_Wireless_Pan_ID(1) = (Byte.Parse(old_PAN_ID.Substring(2, 2), System.Globalization.NumberStyles.HexNumber))


        ' For these two descriptions both bytes are sent reversed, so "1A2B" goes out as 0x2B,
        ' then 0x1A.
        If WGageDesciption_Text = "EVDARIA Mobile Module" Or WGageDesciption_Text = "EVDARIA CORP. DIGITAL INDICATOR" Then

            For intloop = 0 To 1
                reversedbytes.Add(MC_USB_EVDARIA_Wireless_Pan_ID(intloop))
            Next
        End If

        If WGageDesciption_Text = "EVDARIA Corp G-WHIZ" Or WGageDesciption_Text = "EVDARIA CORP G-WHIZ" Or WGageDesciption_Text = "EVDARIA Corporation G-WHIZ" Or WGageDesciption_Text = "EVDARIA CORPORATION G-WHIZ" Then

            ' G-WHIZ descriptions replace the parsed bytes with two zero entries.
            MC_USB_EVDARIA_Wireless_Pan_ID(0) = 0
            MC_USB_EVDARIA_Wireless_Pan_ID(1) = 0
            For intloop = 0 To 1
                reversedbytes.Add(MC_USB_EVDARIA_Wireless_Pan_ID(intloop))
            Next
        End If
        reversedbytes.Reverse()


        ' Any other description leaves reversedbytes empty, so Item(0) throws
        ' ArgumentOutOfRangeException and the build's Catch empties the array.
        intloop = 0
        For intloop = 0 To 1
            MC_USB_Configuration_Data_Array.Add(reversedbytes.Item(intloop))
        Next
    End Sub

#Region "MC_USB Base Station Info"

    Private Sub Convert_MC_USB_Base_ID()
        Dim c() As Char
        Dim i As Integer

        If _GaugeRemoved Then
            ' This depends on EVDARIA_Wireless_Label having been set earlier in
            ' MC_USB_WirelessArray_Parse. A label starting with "DB" gets base ID "0000" and any
            ' other label gets "BASE". Either is padded with two zero entries to six.
            If EVDARIA_Wireless_Label.StartsWith("DB") Then
                MC_USB_Base_ID = "0000"
            Else
                MC_USB_Base_ID = "BASE"
            End If

            c = MC_USB_Base_ID.ToCharArray
            MC_USB_Wireless_Base_ID(0) = AscW(c(0))
            MC_USB_Wireless_Base_ID(1) = AscW(c(1))
            MC_USB_Wireless_Base_ID(2) = AscW(c(2))
            MC_USB_Wireless_Base_ID(3) = AscW(c(3))
            MC_USB_Wireless_Base_ID(4) = 0
            MC_USB_Wireless_Base_ID(5) = 0

        Else
            ' Otherwise the first six characters of the base ID text, as read, are used. Shorter
            ' text throws.
            c = MC_USB_Base_ID.ToCharArray
            MC_USB_Wireless_Base_ID(0) = AscW(c(0))
            MC_USB_Wireless_Base_ID(1) = AscW(c(1))
            MC_USB_Wireless_Base_ID(2) = AscW(c(2))
            MC_USB_Wireless_Base_ID(3) = AscW(c(3))
            MC_USB_Wireless_Base_ID(4) = AscW(c(4))
            MC_USB_Wireless_Base_ID(5) = AscW(c(5))

        End If

        For i = 0 To 5
            MC_USB_Configuration_Data_Array.Add(MC_USB_Wireless_Base_ID(i))
        Next

    End Sub

    Private Sub Convert_MC_USB_Base_Network_ID()


        ' With the gauge removed, the fixed sixteen-digit text is used and also overwrites the
        ' shared BaseNetworkID, as in Convert_UC_Des_addr_Base.
        If _GaugeRemoved Then
            BaseNetworkID = "0000000000000000"
            MC_USB_Wireless_Base_Network_ID(0) = (Byte.Parse(BaseNetworkID.Substring(0, 2), System.Globalization.NumberStyles.HexNumber))
            MC_USB_Wireless_Base_Network_ID(1) = (Byte.Parse(BaseNetworkID.Substring(2, 2), System.Globalization.NumberStyles.HexNumber))
            MC_USB_Wireless_Base_Network_ID(2) = (Byte.Parse(BaseNetworkID.Substring(4, 2), System.Globalization.NumberStyles.HexNumber))
            MC_USB_Wireless_Base_Network_ID(3) = (Byte.Parse(BaseNetworkID.Substring(6, 2), System.Globalization.NumberStyles.HexNumber))
            MC_USB_Wireless_Base_Network_ID(4) = (Byte.Parse(BaseNetworkID.Substring(8, 2), System.Globalization.NumberStyles.HexNumber))
            MC_USB_Wireless_Base_Network_ID(5) = (Byte.Parse(BaseNetworkID.Substring(10, 2), System.Globalization.NumberStyles.HexNumber))
            MC_USB_Wireless_Base_Network_ID(6) = (Byte.Parse(BaseNetworkID.Substring(12, 2), System.Globalization.NumberStyles.HexNumber))
            MC_USB_Wireless_Base_Network_ID(7) = (Byte.Parse(BaseNetworkID.Substring(14, 2), System.Globalization.NumberStyles.HexNumber))


        Else
            ' The base network ID is decoded in text order, not reversed like the gauge network
            ' ID.
            MC_USB_Base_Network_ID = MC_USB_Base_Network_ID.Replace("-", "")


            MC_USB_Wireless_Base_Network_ID(0) = (Byte.Parse(MC_USB_Base_Network_ID.Substring(0, 2), System.Globalization.NumberStyles.HexNumber))
            MC_USB_Wireless_Base_Network_ID(1) = (Byte.Parse(MC_USB_Base_Network_ID.Substring(2, 2), System.Globalization.NumberStyles.HexNumber))
            MC_USB_Wireless_Base_Network_ID(2) = (Byte.Parse(MC_USB_Base_Network_ID.Substring(4, 2), System.Globalization.NumberStyles.HexNumber))
            MC_USB_Wireless_Base_Network_ID(3) = (Byte.Parse(MC_USB_Base_Network_ID.Substring(6, 2), System.Globalization.NumberStyles.HexNumber))
            MC_USB_Wireless_Base_Network_ID(4) = (Byte.Parse(MC_USB_Base_Network_ID.Substring(8, 2), System.Globalization.NumberStyles.HexNumber))
            MC_USB_Wireless_Base_Network_ID(5) = (Byte.Parse(MC_USB_Base_Network_ID.Substring(10, 2), System.Globalization.NumberStyles.HexNumber))
            MC_USB_Wireless_Base_Network_ID(6) = (Byte.Parse(MC_USB_Base_Network_ID.Substring(12, 2), System.Globalization.NumberStyles.HexNumber))
            MC_USB_Wireless_Base_Network_ID(7) = (Byte.Parse(MC_USB_Base_Network_ID.Substring(14, 2), System.Globalization.NumberStyles.HexNumber))

        End If

        ' This loop uses the shared intloop, which ends at 8.
        For intloop = 0 To 7
            MC_USB_Configuration_Data_Array.Add(MC_USB_Wireless_Base_Network_ID(intloop))
        Next
    End Sub


    Private Sub Convert_MC_USB_Base_Pan_ID()


        If _GaugeRemoved Then

            ' Like Convert_MC_USB_Base_ID, this is keyed on EVDARIA_Wireless_Label. A "DB" label
            ' sends two zero PAN entries; any other label sends DefaultBasePANID as two hex bytes in
            ' text order.
            If EVDARIA_Wireless_Label.StartsWith("DB") Then
                MC_USB_Wireless_BasePan_ID(0) = 0
                MC_USB_Wireless_BasePan_ID(1) = 0

            Else
                MC_USB_Wireless_BasePan_ID(0) = (Byte.Parse(DefaultBasePANID.Substring(0, 2), System.Globalization.NumberStyles.HexNumber))
                MC_USB_Wireless_BasePan_ID(1) = (Byte.Parse(DefaultBasePANID.Substring(2, 2), System.Globalization.NumberStyles.HexNumber))



            End If


        Else
            ' The base PAN is sent in text order, unlike the gauge PAN, which is reversed.
            MC_USB_Wireless_BasePan_ID(0) = (Byte.Parse(MC_USB_Base_PAN_ID.Substring(0, 2), System.Globalization.NumberStyles.HexNumber))
            MC_USB_Wireless_BasePan_ID(1) = (Byte.Parse(MC_USB_Base_PAN_ID.Substring(2, 2), System.Globalization.NumberStyles.HexNumber))
        End If


        Dim i As Integer
        For i = 0 To 1
            MC_USB_Configuration_Data_Array.Add(MC_USB_Wireless_BasePan_ID(i))
        Next
    End Sub

    Private Sub Convert_MC_USB_Base_Channel_ID()

        ' The channel text is stored as read. MC_USB_Convert_To_Byte later needs it to read as a
        ' decimal value from 0 to 255.
        MC_USB_Wireless_BaseChannel_ID(0) = MC_USB_Base_Channel

        MC_USB_Configuration_Data_Array.Add(MC_USB_Wireless_BaseChannel_ID(0))
    End Sub

    Private Sub Convert_MC_Empty_Slots_2()
        MC_USB_Futures_Data(0) = 0


        ' Adds 28 zero entries. The shared intloop ends at 28.
        For intloop = 0 To 27
            MC_USB_Configuration_Data_Array.Add(MC_USB_Futures_Data(0))
        Next

    End Sub

    Private Sub Convert_MC_FuturesData()

        ' UC_Futures_Data becomes one integer entry, followed by seven zeros, for eight entries in
        ' all.
        MC__USB_Futures_Data_2 = CInt(UC_Futures_Data)
        MC_USB_Configuration_Data_Array.Add(MC__USB_Futures_Data_2)

        MC_USB_Futures_Data(0) = 0

        For i As Integer = 0 To 6
            MC_USB_Configuration_Data_Array.Add(MC_USB_Futures_Data(0))
        Next
    End Sub



#End Region 'MC_USB Base Station Info

#End Region 'Functions

#End Region 'Wireless - MC_USB Gauge Info

#Region "Serial to Byte"
    ''' <summary>
    ''' No escaping and no checksum: each entry is parsed straight from decimal text into HexValues.
    ''' With either description header and 26 or 27 base items, the list has 86 entries, so
    ''' HexValues gets 86 bytes. A value outside 0 to 255 throws here uncaught.
    ''' </summary>
    Public Sub MC_USB_Convert_To_Byte()
        HexValues.Clear()

        For b As Integer = 0 To MC_USB_Configuration_Data_Array.Count - 1
            HexValues.Add(Byte.Parse(MC_USB_Configuration_Data_Array.Item(b)))

        Next
    End Sub


#End Region 'Serial to Byte

End Class
