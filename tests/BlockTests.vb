Imports Wireless_Interface
Imports Xunit

''' <summary>The byte blocks Send_Paramaters_To_Mobile_Device builds for association and removal.</summary>
Public Class BlockTests

    ''' <summary>
    ''' The program state is reset first, then the gauge and base values that every test here builds
    ''' from are set.
    ''' </summary>
    Private Shared Sub Gauge()
        Ui.FreshProgram()
        MM_NetworkSN = "00-13-A2-00-40-A1-B2-C1" : MM_ModelNumber = "L01234" : MobileRFChannel = "15"
        BaseStationID = "BS0417" : BaseNetworkID = "00-13-A2-00-40-11-7C-2D" : BasePanID = "1A2B"
    End Sub

    <Fact>
    Public Sub TheLegacyBlockEscapes0x11And0x13AndEndsWithItsChecksum()
        Gauge()
        Dim Builder As New Send_Paramaters_To_Mobile_Device
        Builder.Build_Configuration_Data_structure()
        Builder.convert_To_Byte()
        Assert.Equal(79, MM_Configuration_Data_Array.Count)
        ' 82 bytes come from 79 entries, three more. That matches the three 0x7D escape pairs
        ' asserted below: one in the first nine bytes and two in the base network.
        Assert.Equal(82, HexValues.Count)
        Assert.Equal(New Byte() {&H7E, 0, &H4B, 0, &H6D, 0, &H7D, &H33, &HA2}, HexValues.Take(9).ToArray())
        ' The base network 00-13-A2-00-40-11-7C-2D: 0x13 and 0x11 go out as different escape pairs.
        Assert.Equal(New Byte() {0, &H7D, &H33, &HA2, 0, &H40, &H7D, &H31, &H7C, &H2D}, HexValues.Skip(37).Take(10).ToArray())
        ' The checksum covers entries 3 through 77. The last byte sent must be 0xFF minus that
        ' sum, kept to its low byte.
        Dim Sum As Integer = 0
        For i As Integer = 3 To 77
            Sum += CInt(MM_Configuration_Data_Array(i))
        Next
        Assert.Equal(CByte((&HFF - Sum) And &HFF), HexValues.Last())
        ' Base ID, PAN and channel at the offsets the gauge reads them (entries 30, 44, 46).
        Assert.Equal("BS0417", String.Concat(Enumerable.Range(30, 6).Select(Function(i) ChrW(CInt(MM_Configuration_Data_Array(i))))))
        ' The PAN 1A2B is stored as 0x1A = 26 and 0x2B = 43, followed by the channel 15 from
        ' MobileRFChannel.
        Assert.Equal({26, 43, 15}, {CInt(MM_Configuration_Data_Array(44)), CInt(MM_Configuration_Data_Array(45)), CInt(MM_Configuration_Data_Array(46))})
    End Sub

    <Fact>
    Public Sub ALegacyBlockThatCannotBeBuiltIsNotHandedOn()
        Gauge()
        ' A four-character ID, where the gauge setup uses six, makes the build throw and show the
        ' serial-string message.
        BaseStationID = "BS04"
        Dim Builder As New Send_Paramaters_To_Mobile_Device
        Ui.Run(Sub()
                   Using Boxes As New Dialogs()
                       Assert.ThrowsAny(Of Exception)(Sub() Builder.Build_Configuration_Data_structure())
                       Assert.True(Boxes.Saw("Requested Serial String was incorrectly sent"))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub TheRemovalBlockSendsNoBaseAndTheDefaultPan()
        Gauge()
        ' Marking the gauge removed swaps the base ID for BASE, zeroes the eight network entries
        ' 36 to 43 and sends FF FF as the PAN.
        _GaugeRemoved = True
        Dim Builder As New Send_Paramaters_To_Mobile_Device
        Builder.Build_Configuration_Data_structure()
        Builder.convert_To_Byte()
        Assert.Equal(80, HexValues.Count)
        Assert.Equal("BASE", String.Concat(Enumerable.Range(30, 4).Select(Function(i) ChrW(CInt(MM_Configuration_Data_Array(i))))))
        Assert.True(Enumerable.Range(36, 8).All(Function(i) CInt(MM_Configuration_Data_Array(i)) = 0))
        Assert.Equal({&HFF, &HFF}, {CInt(MM_Configuration_Data_Array(44)), CInt(MM_Configuration_Data_Array(45))})
    End Sub

    <Fact>
    Public Sub TheUsbBlockSendsTheGaugePanAndNetworkLowByteFirst()
        Gauge()
        WGageDesciption_Text = "EVDARIA Mobile Module"
        ' Only indexes 13, 14, 15 and 18 of the 20 gauge lines and 20 to 23 of the 26 base lines
        ' carry values. The rest are placeholders.
        wirelessArray = Enumerable.Repeat("x.. 0", 20).ToArray()
        wirelessArray(13) = "Module ID.....L01234" : wirelessArray(14) = "Model.....SG-700"
        wirelessArray(15) = "Network SN.....00-13-A2-00-40-A1-B2-C1" : wirelessArray(18) = "PAN ID.....2C3D"
        FindBaseStationArrayInformation = Enumerable.Repeat("x.. 0", 26).ToArray()
        FindBaseStationArrayInformation(20) = "Base ID.....BS0417" : FindBaseStationArrayInformation(21) = "Network.....00-13-A2-00-40-11-7C-2D"
        FindBaseStationArrayInformation(22) = "PAN.....1A2B" : FindBaseStationArrayInformation(23) = "Channel.....15"
        Dim Builder As New Send_Paramaters_To_Mobile_Device
        Builder.Build_Configuration_Message_Structure_MC_USB()
        Builder.MC_USB_Convert_To_Byte()
        Assert.Equal(86, HexValues.Count)
        ' After the first three bytes, the gauge PAN 2C3D goes out as 0x3D, 0x2C, and the network
        ' ending B2-C1 goes out as 0xC1, 0xB2, low byte first.
        Assert.Equal(New Byte() {97, 0, 101, &H3D, &H2C, &HC1, &HB2}, HexValues.Take(7).ToArray())
        ' The base PAN 1A2B is sent high byte first, as 0x1A, 0x2B, and then the channel 15.
        Assert.Equal(New Byte() {&H1A, &H2B, 15}, HexValues.Skip(47).Take(3).ToArray())
    End Sub

End Class
