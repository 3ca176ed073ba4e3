Imports System.IO.Ports

''' <summary>
''' The program's shared state: the serial port the gauge window and the model screen use, the
''' base station and gauge fields that the main window parses from the replies, the configuration
''' lists that Send_Paramaters_To_Mobile_Device builds, and the fixed commands written to the base.
''' </summary>
Public Module Module1

#Region "Serial port and replies"
    Public serialCOMDiscover As SerialPort
    Public Selected_COM_Port As String
    Public ActiveCOM As New ArrayList
    Public IndicatorCOMPort As String
    Public USB_Mobile_Connect As Boolean
    Public strDataCOM1 As String = String.Empty
    Public FindBaseStationArrayInformation() As String
    Public wirelessArray() As String
    Public tempArray() As String
    Public tempArray_BATT() As String
    Public WirelessArrayGWHIZ() As String
    Public MC_Remove_AssociationInformation() As String
    Public TempChartArray() As String
    Public ConfigurationByteArray As New ArrayList
    Public intloop As Integer
    Public result As MsgBoxResult
    Public strMessage As String
    Public Software_Version As String = My.Application.Info.Version.ToString
    Public Const vbAck As String = ChrW(6)
#End Region

#Region "Base station"
    Public Wireless_BaseModel As String = String.Empty
    Public Wireless_MC_USB_Base_Serial As String = String.Empty
    Public BaseStation_Version As String
    Public BaseStation_Version_Date As String
    Public BaseStationID As String
    Public BaseNetworkID As String
    Public Old_Base_NetworkID As String
    Public BasePanID As String
    Public BaseRFChannel As String
    Public OriginaBaseRFChannel As String
    Public RF_Selected As String
    Public Base_PAN_ID_HEX_Value1 As String
    Public Base_PAN_ID_HEX_Value2 As String
    Public Send_PAN_ID_Original_HEX() As Byte
    Public FindBasePressed As Boolean
    Public WirelessBase_RF_CH_Changed As Boolean
    Public Changed_Channel As Boolean
    Public Channel_Switching As Boolean
    Public ReAlignWirelessRF As Boolean
    Public Hot_Key_Pushed As Boolean
    Public frmDiags As frmDiagnostic
    ''' <summary>A removed gauge that is not 900 MHz gets this PAN ID: none, so it matches no base.</summary>
    Public DefaultBasePANID As String = "FFFF"
    Public DefaultBaseStationID As String = "BASE"
#End Region

#Region "Gauge"
    Public GageID As String
    Public GageID_Discovery As Boolean
    Public EVDARIA_Wireless_Label As String
    Public EVDARIA_Wireless_Indicator_Model As String
    Public EVDARIA_Wireless_Indicator_Serial_Number As String
    Public WGageDesciption_Text As String
    Public Current_Wireless_Module_ID As String
    Public SerialNumber As String
    Public SerialNumber_Parse As String
    Public MM_ModelNumber As String
    Public MM_NetworkSN As String
    Public MM_Base_BaseID As String
    Public MM_Base_NetworkSN As String
    Public MM_MobileModuleLabel As String
    Public MM_PanID As String
    Public MM_PAN_ID_HEX_Value1 As String
    Public MM_PAN_ID_HEX_Value2 As String
    Public Send_MM_PAN_ID_Original_HEX() As Byte
    Public MobileRFChannel As String = String.Empty
    Public Send_Old_channel As String
    Public GridGageAssociation As String
    Public WirelessInfoRetries As Integer
    Public Rec_Correct_Lenght_Data As Boolean
    Public Gauge_Associated As Boolean
    Public _GaugeAssociated As Boolean
    Public Wireless_Gage_Associated As Boolean
    Public _GaugeRemoved As Boolean
    Public _RemoveAssociation_Base As Boolean
    Public _900MhZGage As Boolean
    Public _GaugeUpdated As Boolean
    Public _Updated_Gauge As Boolean
    Public _GWHIZMessageSent As Boolean
    Public _MessageUpload As Boolean
    Public Cal_Completed As Boolean
#End Region

#Region "Commands written to the base"
    Public Send_Enter_Setup_Mode As String = "<RS"
    Public Send_Return_Normal_Mode As String = "<RN"
    Public Send_UpdateDetection_channel As String = "<#C14"
    ''' <summary>The base's verbose-output command.</summary>
    Public Send_Verbose_Message As String = "<V"
    ''' <summary>Followed by the two PAN ID bytes that the base and gauge switch to.</summary>
    Public Send_PAN_ID_Change As String = "<#P"
    Public Send_PAN_ID_Change_HEX(1) As Byte
    ''' <summary>The legacy pass-through command, ended by the five bytes of Remove_Pass_Thru.</summary>
    Public Send_Pass_Thru As String = "<PT"
    Public Remove_Pass_Thru() As Byte = System.Text.Encoding.ASCII.GetBytes("<PTX>")
    ''' <summary>The pass-through command of the MobileCollect USB base.</summary>
    Public MC_USB_33333 As String = "<33333"
    ''' <summary>A simulated gauge reading is this start, the module ID and a three-byte finish.</summary>
    Public MC_EVDARIA_Wireless_Indicator_StartID As String = "<@:"
    Public MC_EVDARIA_Wireless_Indicator_Module_ID As String
    Public MC_EVDARIA_Wireless_Indicator_FinishID1() As Byte = {&H3E, &HD, &HA}
    Public MC_EVDARIA_Wireless_Indicator_FinishID2() As Byte = {&H3E, &HD, &H0}
#End Region

#Region "Configuration lists built by Send_Paramaters_To_Mobile_Device"
    Public MM_Configuration_Data_Array As New ArrayList
    Public MM_900MHz_configuration_Data_Array As New ArrayList
    Public MC_USB_Configuration_Data_Array As New ArrayList
    Public HexValues As New List(Of Byte)
    Public HexValues_900mHz As New List(Of Byte)
    ''' <summary>0x11 and 0x13 (XON/XOFF) go out as this escape byte and the value Xor the extra byte.</summary>
    Public MM_UC_Escape_Byte As Byte = &H7D
    Public MM_UC_Extra_Byte As Byte = &H20
    Public MM_UC_Des_addr_Wireless(7) As Byte
    Public MM_UC_Des_Addr_Base(7) As Byte
    Public MM_UC_Des_addr_900Mhz(1) As Byte
    Public _UC_Base_NW_Addr(7) As Byte
    Public MM_UC_SZMobile_ID(5) As Byte
    Public MM_UC_Label(7) As Byte
    Public _szBase_ID(5) As Byte
    Public _UC_Pan_ID(1) As Byte
    Public _UC_Chan_ID(0) As String
    Public _UC_Data_checkSum As Byte
    Public MM_UC_Futures_Data(4) As Byte
    ''' <summary>The label goes out as eight bytes: six characters and two zeros.</summary>
    Public MM_UC_Label_Bytes As Byte = 8
    ''' <summary>Option and radius characters; each build replaces them with their codes, as the builder notes.</summary>
    Public MM_UC_Options As String = "0"
    Public MM_UC_Radius As String = "0"
    ''' <summary>The reading and serial settings the gauge module is given; all zero (off), with CR as end of packet.</summary>
    Public MM_UC_Read As Byte
    Public MM_wCont_Rd_Gap_msec As Byte
    Public MM_UC_First_Delay_Read As Byte
    Public MM_UC_wTotal_Number_of_Reads As Byte
    Public MM_UC_wTotal_read_time As Byte
    Public MM_UCGage_Cable_ID_setup As Byte
    Public MM_UC_BaudRate_Code As Byte
    Public MM_UC_Comm_Param_code As Byte
    Public MM_UC_UseUMM_Read_button As Byte
    Public MM_UC_AutoTimeOff As Byte
    Public MM_UC_UseMatch_string As Byte
    Public MM_UC_Char_pos_Start As Byte
    Public MM_UC_Char_pos_End As Byte
    Public MM_UC_EOP_Character As Byte = 13
    Public MM_UC_Ctrl_Bits_1 As Byte
    Public MM_UC_Read_cmd As Byte
    Public MM_UC_Match_string As Byte
    Public UC_Futures_Data As String = "0"
    Public MC__USB_Futures_Data_2 As Integer
    ''' <summary>The MC_USB message header and the G-WHIZ description byte ("g").</summary>
    Public MC_EVDARIA_Wireless_Header As String = "0"
    Public MC_EVDARIA_WirelessGWHIZ_Header As String = "103"
    Public MC_USB__Wireless_Label_Bytes As Byte = 8
    Public MC_USB_EVDARIA_Wireless_ID(5) As Byte
    Public MC_USB_EVDARIA_Wireless_Label(7) As Byte
    Public MC_USB_EVDARIA_Wireless_Network_ID(7) As Byte
    Public MC_USB_EVDARIA_Wireless_Pan_ID(1) As Byte
    Public MC_USB_Futures_Data(3) As Byte
    Public MC_USB_Wireless_Base_ID(5) As Byte
    Public MC_USB_Wireless_Base_Network_ID(7) As Byte
    Public MC_USB_Wireless_BasePan_ID(1) As Byte
    Public MC_USB_Wireless_BaseChannel_ID(0) As String
#End Region

#Region "Windows"
    Public Structure SECURITY_ATTRIBUTES
        Public nLength As Integer
        Public lpSecurityDescriptor As Integer
        Public bInheritHandle As Integer
    End Structure

    Public Declare Function CreateFile Lib "kernel32" Alias "CreateFileA" (ByVal lpFileName As String, ByVal dwDesiredAccess As Integer, ByVal dwShareMode As Integer, ByRef lpSecurityAttributes As SECURITY_ATTRIBUTES, ByVal dwCreationDisposition As Integer, ByVal dwFlagsAndAttributes As Integer, ByVal hTemplateFile As Integer) As Integer
    Public Declare Function CloseHandle Lib "kernel32" (ByVal hObject As Integer) As Integer
#End Region

End Module
