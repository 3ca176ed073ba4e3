Partial Class frmSearch
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim btnRemoveAssociation As System.Windows.Forms.Button
        Dim mnuAbout As System.Windows.Forms.ToolStripMenuItem
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSearch))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Me.btnDiscover = New System.Windows.Forms.Button
        Me.progressbar = New System.Windows.Forms.ProgressBar
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ConnectionStatus = New System.Windows.Forms.StatusStrip
        Me.SerialPortStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.WirelessSignal = New System.Windows.Forms.ToolStripStatusLabel
        Me.context1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEVDARIAWebsite = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuWUManual = New System.Windows.Forms.ToolStripMenuItem
        Me.GridPanel = New System.Windows.Forms.Panel
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.GrpSoftwareSettings = New System.Windows.Forms.GroupBox
        Me.lblSoftwareVersion = New System.Windows.Forms.Label
        Me.lblFirmwareVersion = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabBaseStation = New System.Windows.Forms.TabControl
        Me.TabBaseSetup = New System.Windows.Forms.TabPage
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnFindButton2 = New System.Windows.Forms.Button
        Me.btnDisconnectBase = New System.Windows.Forms.Button
        Me.grpCommunicationProtocol = New System.Windows.Forms.GroupBox
        Me.grpGlobalOutput = New System.Windows.Forms.GroupBox
        Me.btnChangeOutputFormat = New System.Windows.Forms.Button
        Me.rdoOption2_GlobalOutput = New System.Windows.Forms.RadioButton
        Me.rdoOption1_GlobalOutput = New System.Windows.Forms.RadioButton
        Me.rdoStandard_GlobalOutput = New System.Windows.Forms.RadioButton
        Me.grpCOMPort = New System.Windows.Forms.GroupBox
        Me.cboCOMPort = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.grpHandshaking = New System.Windows.Forms.GroupBox
        Me.rdoHardware = New System.Windows.Forms.RadioButton
        Me.rdoHandNone = New System.Windows.Forms.RadioButton
        Me.grpStopBits = New System.Windows.Forms.GroupBox
        Me.rdo2 = New System.Windows.Forms.RadioButton
        Me.rdo1 = New System.Windows.Forms.RadioButton
        Me.grpDataBits = New System.Windows.Forms.GroupBox
        Me.rdo8 = New System.Windows.Forms.RadioButton
        Me.rdo7 = New System.Windows.Forms.RadioButton
        Me.grpParity = New System.Windows.Forms.GroupBox
        Me.rdoOdd = New System.Windows.Forms.RadioButton
        Me.rdoEven = New System.Windows.Forms.RadioButton
        Me.rdoNone = New System.Windows.Forms.RadioButton
        Me.grpBaudRate = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboBaudRate = New System.Windows.Forms.ComboBox
        Me.grpBaseStation = New System.Windows.Forms.GroupBox
        Me.btnChangeChannel = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblBaseRFChannel = New System.Windows.Forms.Label
        Me.lblbaseserial = New System.Windows.Forms.Label
        Me.lblBasePANID = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.lblBaseModel = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.lblBaseNetworkID = New System.Windows.Forms.Label
        Me.lblBaseFirmwareVer = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.lblBaseStationID = New System.Windows.Forms.Label
        Me.lblBaseFirmwareDate = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.lblBaseDescription = New System.Windows.Forms.Label
        Me.lblBaseOperationalMode = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.TabWirelessSetup = New System.Windows.Forms.TabPage
        Me.PnlControls = New System.Windows.Forms.Panel
        Me.btnBreakCommand = New System.Windows.Forms.Button
        Me.btnGageInfo = New System.Windows.Forms.Button
        Me.btnClearGrid = New System.Windows.Forms.Button
        Me.btnAssociateGauge = New System.Windows.Forms.Button
        Me.lblAssociationStatus = New System.Windows.Forms.Label
        Me.grpWirelessDeviceInformation = New System.Windows.Forms.GroupBox
        Me.lblEVDARIA_Firmware_Version_Date = New System.Windows.Forms.Label
        Me.lblEVDARIA_Firmware_Version = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblBaseNetworkSN = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblMobileFirmwareVersion = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.lblMobileFirmwareDate = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.lblMobileNetworkSN = New System.Windows.Forms.Label
        Me.lbBaseRFChannel = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.lblMobileGageType = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblMobileRFChannel = New System.Windows.Forms.Label
        Me.lblMobileModuleID = New System.Windows.Forms.Label
        Me.lblMobilePanID = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.lbMobileModuleLabel = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.lblMobileTargetBaseID = New System.Windows.Forms.Label
        Me.lblMobileMode = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.lblMobileModelNumber = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.lblMobileSerial = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.GridSpread = New FarPoint.Win.Spread.FpSpread
        Me.GridSpread_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.tmrDiscover = New System.Windows.Forms.Timer(Me.components)
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.dlgPrint = New System.Windows.Forms.PrintDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.WirelessButtons = New System.Windows.Forms.ImageList(Me.components)
        Me.SVFileDlg = New System.Windows.Forms.SaveFileDialog
        btnRemoveAssociation = New System.Windows.Forms.Button
        mnuAbout = New System.Windows.Forms.ToolStripMenuItem
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ConnectionStatus.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GridPanel.SuspendLayout()
        Me.GrpSoftwareSettings.SuspendLayout()
        Me.TabBaseStation.SuspendLayout()
        Me.TabBaseSetup.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.grpCommunicationProtocol.SuspendLayout()
        Me.grpGlobalOutput.SuspendLayout()
        Me.grpCOMPort.SuspendLayout()
        Me.grpHandshaking.SuspendLayout()
        Me.grpStopBits.SuspendLayout()
        Me.grpDataBits.SuspendLayout()
        Me.grpParity.SuspendLayout()
        Me.grpBaudRate.SuspendLayout()
        Me.grpBaseStation.SuspendLayout()
        Me.TabWirelessSetup.SuspendLayout()
        Me.PnlControls.SuspendLayout()
        Me.grpWirelessDeviceInformation.SuspendLayout()
        CType(Me.GridSpread, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridSpread_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnRemoveAssociation
        '
        btnRemoveAssociation.AccessibleDescription = Nothing
        btnRemoveAssociation.AccessibleName = Nothing
        resources.ApplyResources(btnRemoveAssociation, "btnRemoveAssociation")
        btnRemoveAssociation.BackColor = System.Drawing.SystemColors.ActiveCaption
        btnRemoveAssociation.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(btnRemoveAssociation, resources.GetString("btnRemoveAssociation.Error"))
        btnRemoveAssociation.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(btnRemoveAssociation, Nothing)
        Me.HelpProvider1.SetHelpNavigator(btnRemoveAssociation, CType(resources.GetObject("btnRemoveAssociation.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(btnRemoveAssociation, Nothing)
        Me.ErrorProvider1.SetIconAlignment(btnRemoveAssociation, CType(resources.GetObject("btnRemoveAssociation.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(btnRemoveAssociation, CType(resources.GetObject("btnRemoveAssociation.IconPadding"), Integer))
        btnRemoveAssociation.Name = "btnRemoveAssociation"
        Me.HelpProvider1.SetShowHelp(btnRemoveAssociation, CType(resources.GetObject("btnRemoveAssociation.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(btnRemoveAssociation, resources.GetString("btnRemoveAssociation.ToolTip"))
        btnRemoveAssociation.UseVisualStyleBackColor = False
        AddHandler btnRemoveAssociation.Click, AddressOf Me.btnRemoveAssociation_Click
        '
        'mnuAbout
        '
        mnuAbout.AccessibleDescription = Nothing
        mnuAbout.AccessibleName = Nothing
        resources.ApplyResources(mnuAbout, "mnuAbout")
        mnuAbout.BackgroundImage = Nothing
        mnuAbout.Name = "mnuAbout"
        mnuAbout.ShortcutKeyDisplayString = Nothing
        AddHandler mnuAbout.Click, AddressOf Me.mnuAbout_Click
        '
        'btnDiscover
        '
        Me.btnDiscover.AccessibleDescription = Nothing
        Me.btnDiscover.AccessibleName = Nothing
        resources.ApplyResources(Me.btnDiscover, "btnDiscover")
        Me.btnDiscover.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.btnDiscover, resources.GetString("btnDiscover.Error"))
        Me.btnDiscover.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.btnDiscover, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.btnDiscover, CType(resources.GetObject("btnDiscover.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.btnDiscover, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.btnDiscover, CType(resources.GetObject("btnDiscover.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.btnDiscover, CType(resources.GetObject("btnDiscover.IconPadding"), Integer))
        Me.btnDiscover.Name = "btnDiscover"
        Me.HelpProvider1.SetShowHelp(Me.btnDiscover, CType(resources.GetObject("btnDiscover.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnDiscover, resources.GetString("btnDiscover.ToolTip"))
        Me.btnDiscover.UseVisualStyleBackColor = True
        '
        'progressbar
        '
        Me.progressbar.AccessibleDescription = Nothing
        Me.progressbar.AccessibleName = Nothing
        resources.ApplyResources(Me.progressbar, "progressbar")
        Me.progressbar.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.progressbar, resources.GetString("progressbar.Error"))
        Me.progressbar.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.progressbar, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.progressbar, CType(resources.GetObject("progressbar.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.progressbar, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.progressbar, CType(resources.GetObject("progressbar.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.progressbar, CType(resources.GetObject("progressbar.IconPadding"), Integer))
        Me.progressbar.Name = "progressbar"
        Me.HelpProvider1.SetShowHelp(Me.progressbar, CType(resources.GetObject("progressbar.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.progressbar, resources.GetString("progressbar.ToolTip"))
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        resources.ApplyResources(Me.ErrorProvider1, "ErrorProvider1")
        '
        'ConnectionStatus
        '
        Me.ConnectionStatus.AccessibleDescription = Nothing
        Me.ConnectionStatus.AccessibleName = Nothing
        resources.ApplyResources(Me.ConnectionStatus, "ConnectionStatus")
        Me.ConnectionStatus.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.ConnectionStatus, resources.GetString("ConnectionStatus.Error"))
        Me.ConnectionStatus.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.ConnectionStatus, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.ConnectionStatus, CType(resources.GetObject("ConnectionStatus.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.ConnectionStatus, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.ConnectionStatus, CType(resources.GetObject("ConnectionStatus.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.ConnectionStatus, CType(resources.GetObject("ConnectionStatus.IconPadding"), Integer))
        Me.ConnectionStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SerialPortStatus, Me.WirelessSignal})
        Me.ConnectionStatus.Name = "ConnectionStatus"
        Me.HelpProvider1.SetShowHelp(Me.ConnectionStatus, CType(resources.GetObject("ConnectionStatus.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.ConnectionStatus, resources.GetString("ConnectionStatus.ToolTip"))
        '
        'SerialPortStatus
        '
        Me.SerialPortStatus.AccessibleDescription = Nothing
        Me.SerialPortStatus.AccessibleName = Nothing
        resources.ApplyResources(Me.SerialPortStatus, "SerialPortStatus")
        Me.SerialPortStatus.BackgroundImage = Nothing
        Me.SerialPortStatus.Name = "SerialPortStatus"
        '
        'WirelessSignal
        '
        Me.WirelessSignal.AccessibleDescription = Nothing
        Me.WirelessSignal.AccessibleName = Nothing
        resources.ApplyResources(Me.WirelessSignal, "WirelessSignal")
        Me.WirelessSignal.BackgroundImage = Nothing
        Me.WirelessSignal.Name = "WirelessSignal"
        '
        'context1
        '
        Me.context1.AccessibleDescription = Nothing
        Me.context1.AccessibleName = Nothing
        resources.ApplyResources(Me.context1, "context1")
        Me.context1.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.context1, resources.GetString("context1.Error"))
        Me.context1.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.context1, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.context1, CType(resources.GetObject("context1.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.context1, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.context1, CType(resources.GetObject("context1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.context1, CType(resources.GetObject("context1.IconPadding"), Integer))
        Me.context1.Name = "context1"
        Me.HelpProvider1.SetShowHelp(Me.context1, CType(resources.GetObject("context1.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.context1, resources.GetString("context1.ToolTip"))
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AccessibleDescription = Nothing
        Me.MenuStrip1.AccessibleName = Nothing
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.MenuStrip1, resources.GetString("MenuStrip1.Error"))
        Me.MenuStrip1.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.MenuStrip1, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.MenuStrip1, CType(resources.GetObject("MenuStrip1.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.MenuStrip1, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.MenuStrip1, CType(resources.GetObject("MenuStrip1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.MenuStrip1, CType(resources.GetObject("MenuStrip1.IconPadding"), Integer))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.HelpProvider1.SetShowHelp(Me.MenuStrip1, CType(resources.GetObject("MenuStrip1.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.MenuStrip1, resources.GetString("MenuStrip1.ToolTip"))
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.AccessibleDescription = Nothing
        Me.HelpToolStripMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.HelpToolStripMenuItem, "HelpToolStripMenuItem")
        Me.HelpToolStripMenuItem.BackgroundImage = Nothing
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEVDARIAWebsite, Me.mnuWUManual, mnuAbout})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'mnuEVDARIAWebsite
        '
        Me.mnuEVDARIAWebsite.AccessibleDescription = Nothing
        Me.mnuEVDARIAWebsite.AccessibleName = Nothing
        resources.ApplyResources(Me.mnuEVDARIAWebsite, "mnuEVDARIAWebsite")
        Me.mnuEVDARIAWebsite.BackgroundImage = Nothing
        Me.mnuEVDARIAWebsite.Name = "mnuEVDARIAWebsite"
        Me.mnuEVDARIAWebsite.ShortcutKeyDisplayString = Nothing
        '
        'mnuWUManual
        '
        Me.mnuWUManual.AccessibleDescription = Nothing
        Me.mnuWUManual.AccessibleName = Nothing
        resources.ApplyResources(Me.mnuWUManual, "mnuWUManual")
        Me.mnuWUManual.BackgroundImage = Nothing
        Me.mnuWUManual.Name = "mnuWUManual"
        Me.mnuWUManual.ShortcutKeyDisplayString = Nothing
        '
        'GridPanel
        '
        Me.GridPanel.AccessibleDescription = Nothing
        Me.GridPanel.AccessibleName = Nothing
        resources.ApplyResources(Me.GridPanel, "GridPanel")
        Me.GridPanel.BackgroundImage = Nothing
        Me.GridPanel.Controls.Add(Me.ToolStrip1)
        Me.GridPanel.Controls.Add(Me.MenuStrip1)
        Me.ErrorProvider1.SetError(Me.GridPanel, resources.GetString("GridPanel.Error"))
        Me.GridPanel.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.GridPanel, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.GridPanel, CType(resources.GetObject("GridPanel.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.GridPanel, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.GridPanel, CType(resources.GetObject("GridPanel.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.GridPanel, CType(resources.GetObject("GridPanel.IconPadding"), Integer))
        Me.GridPanel.Name = "GridPanel"
        Me.HelpProvider1.SetShowHelp(Me.GridPanel, CType(resources.GetObject("GridPanel.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.GridPanel, resources.GetString("GridPanel.ToolTip"))
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AccessibleDescription = Nothing
        Me.ToolStrip1.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.ToolStrip1, resources.GetString("ToolStrip1.Error"))
        Me.ToolStrip1.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.ToolStrip1, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.ToolStrip1, CType(resources.GetObject("ToolStrip1.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.ToolStrip1, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.ToolStrip1, CType(resources.GetObject("ToolStrip1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.ToolStrip1, CType(resources.GetObject("ToolStrip1.IconPadding"), Integer))
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.HelpProvider1.SetShowHelp(Me.ToolStrip1, CType(resources.GetObject("ToolStrip1.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.ToolStrip1, resources.GetString("ToolStrip1.ToolTip"))
        '
        'GrpSoftwareSettings
        '
        Me.GrpSoftwareSettings.AccessibleDescription = Nothing
        Me.GrpSoftwareSettings.AccessibleName = Nothing
        resources.ApplyResources(Me.GrpSoftwareSettings, "GrpSoftwareSettings")
        Me.GrpSoftwareSettings.BackgroundImage = Nothing
        Me.GrpSoftwareSettings.Controls.Add(Me.lblSoftwareVersion)
        Me.GrpSoftwareSettings.Controls.Add(Me.lblFirmwareVersion)
        Me.GrpSoftwareSettings.Controls.Add(Me.Label2)
        Me.GrpSoftwareSettings.Controls.Add(Me.Label1)
        Me.ErrorProvider1.SetError(Me.GrpSoftwareSettings, resources.GetString("GrpSoftwareSettings.Error"))
        Me.GrpSoftwareSettings.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.GrpSoftwareSettings, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.GrpSoftwareSettings, CType(resources.GetObject("GrpSoftwareSettings.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.GrpSoftwareSettings, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.GrpSoftwareSettings, CType(resources.GetObject("GrpSoftwareSettings.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.GrpSoftwareSettings, CType(resources.GetObject("GrpSoftwareSettings.IconPadding"), Integer))
        Me.GrpSoftwareSettings.Name = "GrpSoftwareSettings"
        Me.HelpProvider1.SetShowHelp(Me.GrpSoftwareSettings, CType(resources.GetObject("GrpSoftwareSettings.ShowHelp"), Boolean))
        Me.GrpSoftwareSettings.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GrpSoftwareSettings, resources.GetString("GrpSoftwareSettings.ToolTip"))
        '
        'lblSoftwareVersion
        '
        Me.lblSoftwareVersion.AccessibleDescription = Nothing
        Me.lblSoftwareVersion.AccessibleName = Nothing
        resources.ApplyResources(Me.lblSoftwareVersion, "lblSoftwareVersion")
        Me.ErrorProvider1.SetError(Me.lblSoftwareVersion, resources.GetString("lblSoftwareVersion.Error"))
        Me.lblSoftwareVersion.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.lblSoftwareVersion, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.lblSoftwareVersion, CType(resources.GetObject("lblSoftwareVersion.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.lblSoftwareVersion, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.lblSoftwareVersion, CType(resources.GetObject("lblSoftwareVersion.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblSoftwareVersion, CType(resources.GetObject("lblSoftwareVersion.IconPadding"), Integer))
        Me.lblSoftwareVersion.Name = "lblSoftwareVersion"
        Me.HelpProvider1.SetShowHelp(Me.lblSoftwareVersion, CType(resources.GetObject("lblSoftwareVersion.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.lblSoftwareVersion, resources.GetString("lblSoftwareVersion.ToolTip"))
        '
        'lblFirmwareVersion
        '
        Me.lblFirmwareVersion.AccessibleDescription = Nothing
        Me.lblFirmwareVersion.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFirmwareVersion, "lblFirmwareVersion")
        Me.ErrorProvider1.SetError(Me.lblFirmwareVersion, resources.GetString("lblFirmwareVersion.Error"))
        Me.lblFirmwareVersion.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.lblFirmwareVersion, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.lblFirmwareVersion, CType(resources.GetObject("lblFirmwareVersion.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.lblFirmwareVersion, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.lblFirmwareVersion, CType(resources.GetObject("lblFirmwareVersion.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblFirmwareVersion, CType(resources.GetObject("lblFirmwareVersion.IconPadding"), Integer))
        Me.lblFirmwareVersion.Name = "lblFirmwareVersion"
        Me.HelpProvider1.SetShowHelp(Me.lblFirmwareVersion, CType(resources.GetObject("lblFirmwareVersion.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.lblFirmwareVersion, resources.GetString("lblFirmwareVersion.ToolTip"))
        '
        'Label2
        '
        Me.Label2.AccessibleDescription = Nothing
        Me.Label2.AccessibleName = Nothing
        resources.ApplyResources(Me.Label2, "Label2")
        Me.ErrorProvider1.SetError(Me.Label2, resources.GetString("Label2.Error"))
        Me.Label2.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.Label2, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.Label2, CType(resources.GetObject("Label2.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.Label2, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.Label2, CType(resources.GetObject("Label2.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label2, CType(resources.GetObject("Label2.IconPadding"), Integer))
        Me.Label2.Name = "Label2"
        Me.HelpProvider1.SetShowHelp(Me.Label2, CType(resources.GetObject("Label2.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Label2, resources.GetString("Label2.ToolTip"))
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = Nothing
        Me.Label1.AccessibleName = Nothing
        resources.ApplyResources(Me.Label1, "Label1")
        Me.ErrorProvider1.SetError(Me.Label1, resources.GetString("Label1.Error"))
        Me.Label1.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.Label1, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.Label1, CType(resources.GetObject("Label1.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.Label1, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.Label1, CType(resources.GetObject("Label1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label1, CType(resources.GetObject("Label1.IconPadding"), Integer))
        Me.Label1.Name = "Label1"
        Me.HelpProvider1.SetShowHelp(Me.Label1, CType(resources.GetObject("Label1.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Label1, resources.GetString("Label1.ToolTip"))
        '
        'TabBaseStation
        '
        Me.TabBaseStation.AccessibleDescription = Nothing
        Me.TabBaseStation.AccessibleName = Nothing
        resources.ApplyResources(Me.TabBaseStation, "TabBaseStation")
        Me.TabBaseStation.BackgroundImage = Nothing
        Me.TabBaseStation.Controls.Add(Me.TabBaseSetup)
        Me.TabBaseStation.Controls.Add(Me.TabWirelessSetup)
        Me.ErrorProvider1.SetError(Me.TabBaseStation, resources.GetString("TabBaseStation.Error"))
        Me.TabBaseStation.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.TabBaseStation, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.TabBaseStation, CType(resources.GetObject("TabBaseStation.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.TabBaseStation, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.TabBaseStation, CType(resources.GetObject("TabBaseStation.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.TabBaseStation, CType(resources.GetObject("TabBaseStation.IconPadding"), Integer))
        Me.TabBaseStation.Name = "TabBaseStation"
        Me.TabBaseStation.SelectedIndex = 0
        Me.HelpProvider1.SetShowHelp(Me.TabBaseStation, CType(resources.GetObject("TabBaseStation.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.TabBaseStation, resources.GetString("TabBaseStation.ToolTip"))
        '
        'TabBaseSetup
        '
        Me.TabBaseSetup.AccessibleDescription = Nothing
        Me.TabBaseSetup.AccessibleName = Nothing
        resources.ApplyResources(Me.TabBaseSetup, "TabBaseSetup")
        Me.TabBaseSetup.BackgroundImage = Nothing
        Me.TabBaseSetup.Controls.Add(Me.Panel1)
        Me.TabBaseSetup.Controls.Add(Me.grpCommunicationProtocol)
        Me.TabBaseSetup.Controls.Add(Me.grpBaseStation)
        Me.TabBaseSetup.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.TabBaseSetup, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.TabBaseSetup, CType(resources.GetObject("TabBaseSetup.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.TabBaseSetup, Nothing)
        Me.TabBaseSetup.Name = "TabBaseSetup"
        Me.HelpProvider1.SetShowHelp(Me.TabBaseSetup, CType(resources.GetObject("TabBaseSetup.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.TabBaseSetup, resources.GetString("TabBaseSetup.ToolTip"))
        Me.TabBaseSetup.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.AccessibleDescription = Nothing
        Me.Panel1.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel1.BackgroundImage = Nothing
        Me.Panel1.Controls.Add(Me.btnFindButton2)
        Me.Panel1.Controls.Add(Me.btnDisconnectBase)
        Me.ErrorProvider1.SetError(Me.Panel1, resources.GetString("Panel1.Error"))
        Me.Panel1.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.Panel1, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.Panel1, CType(resources.GetObject("Panel1.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.Panel1, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.Panel1, CType(resources.GetObject("Panel1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Panel1, CType(resources.GetObject("Panel1.IconPadding"), Integer))
        Me.Panel1.Name = "Panel1"
        Me.HelpProvider1.SetShowHelp(Me.Panel1, CType(resources.GetObject("Panel1.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Panel1, resources.GetString("Panel1.ToolTip"))
        '
        'btnFindButton2
        '
        Me.btnFindButton2.AccessibleDescription = Nothing
        Me.btnFindButton2.AccessibleName = Nothing
        resources.ApplyResources(Me.btnFindButton2, "btnFindButton2")
        Me.btnFindButton2.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.btnFindButton2.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.btnFindButton2, resources.GetString("btnFindButton2.Error"))
        Me.btnFindButton2.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.btnFindButton2, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.btnFindButton2, CType(resources.GetObject("btnFindButton2.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.btnFindButton2, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.btnFindButton2, CType(resources.GetObject("btnFindButton2.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.btnFindButton2, CType(resources.GetObject("btnFindButton2.IconPadding"), Integer))
        Me.btnFindButton2.Name = "btnFindButton2"
        Me.HelpProvider1.SetShowHelp(Me.btnFindButton2, CType(resources.GetObject("btnFindButton2.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnFindButton2, resources.GetString("btnFindButton2.ToolTip"))
        Me.btnFindButton2.UseVisualStyleBackColor = False
        '
        'btnDisconnectBase
        '
        Me.btnDisconnectBase.AccessibleDescription = Nothing
        Me.btnDisconnectBase.AccessibleName = Nothing
        resources.ApplyResources(Me.btnDisconnectBase, "btnDisconnectBase")
        Me.btnDisconnectBase.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.btnDisconnectBase.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.btnDisconnectBase, resources.GetString("btnDisconnectBase.Error"))
        Me.btnDisconnectBase.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.btnDisconnectBase, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.btnDisconnectBase, CType(resources.GetObject("btnDisconnectBase.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.btnDisconnectBase, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.btnDisconnectBase, CType(resources.GetObject("btnDisconnectBase.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.btnDisconnectBase, CType(resources.GetObject("btnDisconnectBase.IconPadding"), Integer))
        Me.btnDisconnectBase.Name = "btnDisconnectBase"
        Me.HelpProvider1.SetShowHelp(Me.btnDisconnectBase, CType(resources.GetObject("btnDisconnectBase.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnDisconnectBase, resources.GetString("btnDisconnectBase.ToolTip"))
        Me.btnDisconnectBase.UseVisualStyleBackColor = False
        '
        'grpCommunicationProtocol
        '
        Me.grpCommunicationProtocol.AccessibleDescription = Nothing
        Me.grpCommunicationProtocol.AccessibleName = Nothing
        resources.ApplyResources(Me.grpCommunicationProtocol, "grpCommunicationProtocol")
        Me.grpCommunicationProtocol.BackgroundImage = Nothing
        Me.grpCommunicationProtocol.Controls.Add(Me.grpGlobalOutput)
        Me.grpCommunicationProtocol.Controls.Add(Me.grpCOMPort)
        Me.grpCommunicationProtocol.Controls.Add(Me.grpHandshaking)
        Me.grpCommunicationProtocol.Controls.Add(Me.grpStopBits)
        Me.grpCommunicationProtocol.Controls.Add(Me.grpDataBits)
        Me.grpCommunicationProtocol.Controls.Add(Me.grpParity)
        Me.grpCommunicationProtocol.Controls.Add(Me.grpBaudRate)
        Me.ErrorProvider1.SetError(Me.grpCommunicationProtocol, resources.GetString("grpCommunicationProtocol.Error"))
        Me.grpCommunicationProtocol.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.grpCommunicationProtocol, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.grpCommunicationProtocol, CType(resources.GetObject("grpCommunicationProtocol.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.grpCommunicationProtocol, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.grpCommunicationProtocol, CType(resources.GetObject("grpCommunicationProtocol.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.grpCommunicationProtocol, CType(resources.GetObject("grpCommunicationProtocol.IconPadding"), Integer))
        Me.grpCommunicationProtocol.Name = "grpCommunicationProtocol"
        Me.HelpProvider1.SetShowHelp(Me.grpCommunicationProtocol, CType(resources.GetObject("grpCommunicationProtocol.ShowHelp"), Boolean))
        Me.grpCommunicationProtocol.TabStop = False
        Me.ToolTip1.SetToolTip(Me.grpCommunicationProtocol, resources.GetString("grpCommunicationProtocol.ToolTip"))
        '
        'grpGlobalOutput
        '
        Me.grpGlobalOutput.AccessibleDescription = Nothing
        Me.grpGlobalOutput.AccessibleName = Nothing
        resources.ApplyResources(Me.grpGlobalOutput, "grpGlobalOutput")
        Me.grpGlobalOutput.BackgroundImage = Nothing
        Me.grpGlobalOutput.Controls.Add(Me.btnChangeOutputFormat)
        Me.grpGlobalOutput.Controls.Add(Me.rdoOption2_GlobalOutput)
        Me.grpGlobalOutput.Controls.Add(Me.rdoOption1_GlobalOutput)
        Me.grpGlobalOutput.Controls.Add(Me.rdoStandard_GlobalOutput)
        Me.ErrorProvider1.SetError(Me.grpGlobalOutput, resources.GetString("grpGlobalOutput.Error"))
        Me.grpGlobalOutput.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.grpGlobalOutput, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.grpGlobalOutput, CType(resources.GetObject("grpGlobalOutput.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.grpGlobalOutput, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.grpGlobalOutput, CType(resources.GetObject("grpGlobalOutput.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.grpGlobalOutput, CType(resources.GetObject("grpGlobalOutput.IconPadding"), Integer))
        Me.grpGlobalOutput.Name = "grpGlobalOutput"
        Me.HelpProvider1.SetShowHelp(Me.grpGlobalOutput, CType(resources.GetObject("grpGlobalOutput.ShowHelp"), Boolean))
        Me.grpGlobalOutput.TabStop = False
        Me.ToolTip1.SetToolTip(Me.grpGlobalOutput, resources.GetString("grpGlobalOutput.ToolTip"))
        '
        'btnChangeOutputFormat
        '
        Me.btnChangeOutputFormat.AccessibleDescription = Nothing
        Me.btnChangeOutputFormat.AccessibleName = Nothing
        resources.ApplyResources(Me.btnChangeOutputFormat, "btnChangeOutputFormat")
        Me.btnChangeOutputFormat.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.btnChangeOutputFormat, resources.GetString("btnChangeOutputFormat.Error"))
        Me.btnChangeOutputFormat.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.btnChangeOutputFormat, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.btnChangeOutputFormat, CType(resources.GetObject("btnChangeOutputFormat.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.btnChangeOutputFormat, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.btnChangeOutputFormat, CType(resources.GetObject("btnChangeOutputFormat.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.btnChangeOutputFormat, CType(resources.GetObject("btnChangeOutputFormat.IconPadding"), Integer))
        Me.btnChangeOutputFormat.Name = "btnChangeOutputFormat"
        Me.HelpProvider1.SetShowHelp(Me.btnChangeOutputFormat, CType(resources.GetObject("btnChangeOutputFormat.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnChangeOutputFormat, resources.GetString("btnChangeOutputFormat.ToolTip"))
        Me.btnChangeOutputFormat.UseVisualStyleBackColor = True
        '
        'rdoOption2_GlobalOutput
        '
        Me.rdoOption2_GlobalOutput.AccessibleDescription = Nothing
        Me.rdoOption2_GlobalOutput.AccessibleName = Nothing
        resources.ApplyResources(Me.rdoOption2_GlobalOutput, "rdoOption2_GlobalOutput")
        Me.rdoOption2_GlobalOutput.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.rdoOption2_GlobalOutput, resources.GetString("rdoOption2_GlobalOutput.Error"))
        Me.rdoOption2_GlobalOutput.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.rdoOption2_GlobalOutput, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.rdoOption2_GlobalOutput, CType(resources.GetObject("rdoOption2_GlobalOutput.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.rdoOption2_GlobalOutput, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.rdoOption2_GlobalOutput, CType(resources.GetObject("rdoOption2_GlobalOutput.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.rdoOption2_GlobalOutput, CType(resources.GetObject("rdoOption2_GlobalOutput.IconPadding"), Integer))
        Me.rdoOption2_GlobalOutput.Name = "rdoOption2_GlobalOutput"
        Me.HelpProvider1.SetShowHelp(Me.rdoOption2_GlobalOutput, CType(resources.GetObject("rdoOption2_GlobalOutput.ShowHelp"), Boolean))
        Me.rdoOption2_GlobalOutput.TabStop = True
        Me.ToolTip1.SetToolTip(Me.rdoOption2_GlobalOutput, resources.GetString("rdoOption2_GlobalOutput.ToolTip"))
        Me.rdoOption2_GlobalOutput.UseVisualStyleBackColor = True
        '
        'rdoOption1_GlobalOutput
        '
        Me.rdoOption1_GlobalOutput.AccessibleDescription = Nothing
        Me.rdoOption1_GlobalOutput.AccessibleName = Nothing
        resources.ApplyResources(Me.rdoOption1_GlobalOutput, "rdoOption1_GlobalOutput")
        Me.rdoOption1_GlobalOutput.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.rdoOption1_GlobalOutput, resources.GetString("rdoOption1_GlobalOutput.Error"))
        Me.rdoOption1_GlobalOutput.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.rdoOption1_GlobalOutput, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.rdoOption1_GlobalOutput, CType(resources.GetObject("rdoOption1_GlobalOutput.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.rdoOption1_GlobalOutput, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.rdoOption1_GlobalOutput, CType(resources.GetObject("rdoOption1_GlobalOutput.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.rdoOption1_GlobalOutput, CType(resources.GetObject("rdoOption1_GlobalOutput.IconPadding"), Integer))
        Me.rdoOption1_GlobalOutput.Name = "rdoOption1_GlobalOutput"
        Me.HelpProvider1.SetShowHelp(Me.rdoOption1_GlobalOutput, CType(resources.GetObject("rdoOption1_GlobalOutput.ShowHelp"), Boolean))
        Me.rdoOption1_GlobalOutput.TabStop = True
        Me.ToolTip1.SetToolTip(Me.rdoOption1_GlobalOutput, resources.GetString("rdoOption1_GlobalOutput.ToolTip"))
        Me.rdoOption1_GlobalOutput.UseVisualStyleBackColor = True
        '
        'rdoStandard_GlobalOutput
        '
        Me.rdoStandard_GlobalOutput.AccessibleDescription = Nothing
        Me.rdoStandard_GlobalOutput.AccessibleName = Nothing
        resources.ApplyResources(Me.rdoStandard_GlobalOutput, "rdoStandard_GlobalOutput")
        Me.rdoStandard_GlobalOutput.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.rdoStandard_GlobalOutput, resources.GetString("rdoStandard_GlobalOutput.Error"))
        Me.rdoStandard_GlobalOutput.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.rdoStandard_GlobalOutput, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.rdoStandard_GlobalOutput, CType(resources.GetObject("rdoStandard_GlobalOutput.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.rdoStandard_GlobalOutput, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.rdoStandard_GlobalOutput, CType(resources.GetObject("rdoStandard_GlobalOutput.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.rdoStandard_GlobalOutput, CType(resources.GetObject("rdoStandard_GlobalOutput.IconPadding"), Integer))
        Me.rdoStandard_GlobalOutput.Name = "rdoStandard_GlobalOutput"
        Me.HelpProvider1.SetShowHelp(Me.rdoStandard_GlobalOutput, CType(resources.GetObject("rdoStandard_GlobalOutput.ShowHelp"), Boolean))
        Me.rdoStandard_GlobalOutput.TabStop = True
        Me.ToolTip1.SetToolTip(Me.rdoStandard_GlobalOutput, resources.GetString("rdoStandard_GlobalOutput.ToolTip"))
        Me.rdoStandard_GlobalOutput.UseVisualStyleBackColor = True
        '
        'grpCOMPort
        '
        Me.grpCOMPort.AccessibleDescription = Nothing
        Me.grpCOMPort.AccessibleName = Nothing
        resources.ApplyResources(Me.grpCOMPort, "grpCOMPort")
        Me.grpCOMPort.BackgroundImage = Nothing
        Me.grpCOMPort.Controls.Add(Me.cboCOMPort)
        Me.grpCOMPort.Controls.Add(Me.Label6)
        Me.ErrorProvider1.SetError(Me.grpCOMPort, resources.GetString("grpCOMPort.Error"))
        Me.grpCOMPort.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.grpCOMPort, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.grpCOMPort, CType(resources.GetObject("grpCOMPort.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.grpCOMPort, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.grpCOMPort, CType(resources.GetObject("grpCOMPort.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.grpCOMPort, CType(resources.GetObject("grpCOMPort.IconPadding"), Integer))
        Me.grpCOMPort.Name = "grpCOMPort"
        Me.HelpProvider1.SetShowHelp(Me.grpCOMPort, CType(resources.GetObject("grpCOMPort.ShowHelp"), Boolean))
        Me.grpCOMPort.TabStop = False
        Me.ToolTip1.SetToolTip(Me.grpCOMPort, resources.GetString("grpCOMPort.ToolTip"))
        '
        'cboCOMPort
        '
        Me.cboCOMPort.AccessibleDescription = Nothing
        Me.cboCOMPort.AccessibleName = Nothing
        resources.ApplyResources(Me.cboCOMPort, "cboCOMPort")
        Me.cboCOMPort.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.cboCOMPort, resources.GetString("cboCOMPort.Error"))
        Me.cboCOMPort.Font = Nothing
        Me.cboCOMPort.FormattingEnabled = True
        Me.HelpProvider1.SetHelpKeyword(Me.cboCOMPort, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.cboCOMPort, CType(resources.GetObject("cboCOMPort.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.cboCOMPort, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.cboCOMPort, CType(resources.GetObject("cboCOMPort.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.cboCOMPort, CType(resources.GetObject("cboCOMPort.IconPadding"), Integer))
        Me.cboCOMPort.Name = "cboCOMPort"
        Me.HelpProvider1.SetShowHelp(Me.cboCOMPort, CType(resources.GetObject("cboCOMPort.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.cboCOMPort, resources.GetString("cboCOMPort.ToolTip"))
        '
        'Label6
        '
        Me.Label6.AccessibleDescription = Nothing
        Me.Label6.AccessibleName = Nothing
        resources.ApplyResources(Me.Label6, "Label6")
        Me.ErrorProvider1.SetError(Me.Label6, resources.GetString("Label6.Error"))
        Me.Label6.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.Label6, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.Label6, CType(resources.GetObject("Label6.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.Label6, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.Label6, CType(resources.GetObject("Label6.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label6, CType(resources.GetObject("Label6.IconPadding"), Integer))
        Me.Label6.Name = "Label6"
        Me.HelpProvider1.SetShowHelp(Me.Label6, CType(resources.GetObject("Label6.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Label6, resources.GetString("Label6.ToolTip"))
        '
        'grpHandshaking
        '
        Me.grpHandshaking.AccessibleDescription = Nothing
        Me.grpHandshaking.AccessibleName = Nothing
        resources.ApplyResources(Me.grpHandshaking, "grpHandshaking")
        Me.grpHandshaking.BackgroundImage = Nothing
        Me.grpHandshaking.Controls.Add(Me.rdoHardware)
        Me.grpHandshaking.Controls.Add(Me.rdoHandNone)
        Me.ErrorProvider1.SetError(Me.grpHandshaking, resources.GetString("grpHandshaking.Error"))
        Me.grpHandshaking.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.grpHandshaking, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.grpHandshaking, CType(resources.GetObject("grpHandshaking.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.grpHandshaking, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.grpHandshaking, CType(resources.GetObject("grpHandshaking.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.grpHandshaking, CType(resources.GetObject("grpHandshaking.IconPadding"), Integer))
        Me.grpHandshaking.Name = "grpHandshaking"
        Me.HelpProvider1.SetShowHelp(Me.grpHandshaking, CType(resources.GetObject("grpHandshaking.ShowHelp"), Boolean))
        Me.grpHandshaking.TabStop = False
        Me.ToolTip1.SetToolTip(Me.grpHandshaking, resources.GetString("grpHandshaking.ToolTip"))
        '
        'rdoHardware
        '
        Me.rdoHardware.AccessibleDescription = Nothing
        Me.rdoHardware.AccessibleName = Nothing
        resources.ApplyResources(Me.rdoHardware, "rdoHardware")
        Me.rdoHardware.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.rdoHardware, resources.GetString("rdoHardware.Error"))
        Me.rdoHardware.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.rdoHardware, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.rdoHardware, CType(resources.GetObject("rdoHardware.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.rdoHardware, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.rdoHardware, CType(resources.GetObject("rdoHardware.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.rdoHardware, CType(resources.GetObject("rdoHardware.IconPadding"), Integer))
        Me.rdoHardware.Name = "rdoHardware"
        Me.HelpProvider1.SetShowHelp(Me.rdoHardware, CType(resources.GetObject("rdoHardware.ShowHelp"), Boolean))
        Me.rdoHardware.TabStop = True
        Me.ToolTip1.SetToolTip(Me.rdoHardware, resources.GetString("rdoHardware.ToolTip"))
        Me.rdoHardware.UseVisualStyleBackColor = True
        '
        'rdoHandNone
        '
        Me.rdoHandNone.AccessibleDescription = Nothing
        Me.rdoHandNone.AccessibleName = Nothing
        resources.ApplyResources(Me.rdoHandNone, "rdoHandNone")
        Me.rdoHandNone.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.rdoHandNone, resources.GetString("rdoHandNone.Error"))
        Me.rdoHandNone.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.rdoHandNone, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.rdoHandNone, CType(resources.GetObject("rdoHandNone.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.rdoHandNone, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.rdoHandNone, CType(resources.GetObject("rdoHandNone.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.rdoHandNone, CType(resources.GetObject("rdoHandNone.IconPadding"), Integer))
        Me.rdoHandNone.Name = "rdoHandNone"
        Me.HelpProvider1.SetShowHelp(Me.rdoHandNone, CType(resources.GetObject("rdoHandNone.ShowHelp"), Boolean))
        Me.rdoHandNone.TabStop = True
        Me.ToolTip1.SetToolTip(Me.rdoHandNone, resources.GetString("rdoHandNone.ToolTip"))
        Me.rdoHandNone.UseVisualStyleBackColor = True
        '
        'grpStopBits
        '
        Me.grpStopBits.AccessibleDescription = Nothing
        Me.grpStopBits.AccessibleName = Nothing
        resources.ApplyResources(Me.grpStopBits, "grpStopBits")
        Me.grpStopBits.BackgroundImage = Nothing
        Me.grpStopBits.Controls.Add(Me.rdo2)
        Me.grpStopBits.Controls.Add(Me.rdo1)
        Me.ErrorProvider1.SetError(Me.grpStopBits, resources.GetString("grpStopBits.Error"))
        Me.grpStopBits.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.grpStopBits, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.grpStopBits, CType(resources.GetObject("grpStopBits.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.grpStopBits, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.grpStopBits, CType(resources.GetObject("grpStopBits.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.grpStopBits, CType(resources.GetObject("grpStopBits.IconPadding"), Integer))
        Me.grpStopBits.Name = "grpStopBits"
        Me.HelpProvider1.SetShowHelp(Me.grpStopBits, CType(resources.GetObject("grpStopBits.ShowHelp"), Boolean))
        Me.grpStopBits.TabStop = False
        Me.ToolTip1.SetToolTip(Me.grpStopBits, resources.GetString("grpStopBits.ToolTip"))
        '
        'rdo2
        '
        Me.rdo2.AccessibleDescription = Nothing
        Me.rdo2.AccessibleName = Nothing
        resources.ApplyResources(Me.rdo2, "rdo2")
        Me.rdo2.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.rdo2, resources.GetString("rdo2.Error"))
        Me.rdo2.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.rdo2, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.rdo2, CType(resources.GetObject("rdo2.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.rdo2, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.rdo2, CType(resources.GetObject("rdo2.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.rdo2, CType(resources.GetObject("rdo2.IconPadding"), Integer))
        Me.rdo2.Name = "rdo2"
        Me.HelpProvider1.SetShowHelp(Me.rdo2, CType(resources.GetObject("rdo2.ShowHelp"), Boolean))
        Me.rdo2.TabStop = True
        Me.ToolTip1.SetToolTip(Me.rdo2, resources.GetString("rdo2.ToolTip"))
        Me.rdo2.UseVisualStyleBackColor = True
        '
        'rdo1
        '
        Me.rdo1.AccessibleDescription = Nothing
        Me.rdo1.AccessibleName = Nothing
        resources.ApplyResources(Me.rdo1, "rdo1")
        Me.rdo1.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.rdo1, resources.GetString("rdo1.Error"))
        Me.rdo1.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.rdo1, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.rdo1, CType(resources.GetObject("rdo1.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.rdo1, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.rdo1, CType(resources.GetObject("rdo1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.rdo1, CType(resources.GetObject("rdo1.IconPadding"), Integer))
        Me.rdo1.Name = "rdo1"
        Me.HelpProvider1.SetShowHelp(Me.rdo1, CType(resources.GetObject("rdo1.ShowHelp"), Boolean))
        Me.rdo1.TabStop = True
        Me.ToolTip1.SetToolTip(Me.rdo1, resources.GetString("rdo1.ToolTip"))
        Me.rdo1.UseVisualStyleBackColor = True
        '
        'grpDataBits
        '
        Me.grpDataBits.AccessibleDescription = Nothing
        Me.grpDataBits.AccessibleName = Nothing
        resources.ApplyResources(Me.grpDataBits, "grpDataBits")
        Me.grpDataBits.BackgroundImage = Nothing
        Me.grpDataBits.Controls.Add(Me.rdo8)
        Me.grpDataBits.Controls.Add(Me.rdo7)
        Me.ErrorProvider1.SetError(Me.grpDataBits, resources.GetString("grpDataBits.Error"))
        Me.grpDataBits.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.grpDataBits, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.grpDataBits, CType(resources.GetObject("grpDataBits.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.grpDataBits, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.grpDataBits, CType(resources.GetObject("grpDataBits.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.grpDataBits, CType(resources.GetObject("grpDataBits.IconPadding"), Integer))
        Me.grpDataBits.Name = "grpDataBits"
        Me.HelpProvider1.SetShowHelp(Me.grpDataBits, CType(resources.GetObject("grpDataBits.ShowHelp"), Boolean))
        Me.grpDataBits.TabStop = False
        Me.ToolTip1.SetToolTip(Me.grpDataBits, resources.GetString("grpDataBits.ToolTip"))
        '
        'rdo8
        '
        Me.rdo8.AccessibleDescription = Nothing
        Me.rdo8.AccessibleName = Nothing
        resources.ApplyResources(Me.rdo8, "rdo8")
        Me.rdo8.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.rdo8, resources.GetString("rdo8.Error"))
        Me.rdo8.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.rdo8, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.rdo8, CType(resources.GetObject("rdo8.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.rdo8, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.rdo8, CType(resources.GetObject("rdo8.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.rdo8, CType(resources.GetObject("rdo8.IconPadding"), Integer))
        Me.rdo8.Name = "rdo8"
        Me.HelpProvider1.SetShowHelp(Me.rdo8, CType(resources.GetObject("rdo8.ShowHelp"), Boolean))
        Me.rdo8.TabStop = True
        Me.ToolTip1.SetToolTip(Me.rdo8, resources.GetString("rdo8.ToolTip"))
        Me.rdo8.UseVisualStyleBackColor = True
        '
        'rdo7
        '
        Me.rdo7.AccessibleDescription = Nothing
        Me.rdo7.AccessibleName = Nothing
        resources.ApplyResources(Me.rdo7, "rdo7")
        Me.rdo7.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.rdo7, resources.GetString("rdo7.Error"))
        Me.rdo7.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.rdo7, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.rdo7, CType(resources.GetObject("rdo7.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.rdo7, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.rdo7, CType(resources.GetObject("rdo7.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.rdo7, CType(resources.GetObject("rdo7.IconPadding"), Integer))
        Me.rdo7.Name = "rdo7"
        Me.HelpProvider1.SetShowHelp(Me.rdo7, CType(resources.GetObject("rdo7.ShowHelp"), Boolean))
        Me.rdo7.TabStop = True
        Me.ToolTip1.SetToolTip(Me.rdo7, resources.GetString("rdo7.ToolTip"))
        Me.rdo7.UseVisualStyleBackColor = True
        '
        'grpParity
        '
        Me.grpParity.AccessibleDescription = Nothing
        Me.grpParity.AccessibleName = Nothing
        resources.ApplyResources(Me.grpParity, "grpParity")
        Me.grpParity.BackgroundImage = Nothing
        Me.grpParity.Controls.Add(Me.rdoOdd)
        Me.grpParity.Controls.Add(Me.rdoEven)
        Me.grpParity.Controls.Add(Me.rdoNone)
        Me.ErrorProvider1.SetError(Me.grpParity, resources.GetString("grpParity.Error"))
        Me.grpParity.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.grpParity, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.grpParity, CType(resources.GetObject("grpParity.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.grpParity, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.grpParity, CType(resources.GetObject("grpParity.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.grpParity, CType(resources.GetObject("grpParity.IconPadding"), Integer))
        Me.grpParity.Name = "grpParity"
        Me.HelpProvider1.SetShowHelp(Me.grpParity, CType(resources.GetObject("grpParity.ShowHelp"), Boolean))
        Me.grpParity.TabStop = False
        Me.ToolTip1.SetToolTip(Me.grpParity, resources.GetString("grpParity.ToolTip"))
        '
        'rdoOdd
        '
        Me.rdoOdd.AccessibleDescription = Nothing
        Me.rdoOdd.AccessibleName = Nothing
        resources.ApplyResources(Me.rdoOdd, "rdoOdd")
        Me.rdoOdd.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.rdoOdd, resources.GetString("rdoOdd.Error"))
        Me.rdoOdd.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.rdoOdd, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.rdoOdd, CType(resources.GetObject("rdoOdd.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.rdoOdd, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.rdoOdd, CType(resources.GetObject("rdoOdd.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.rdoOdd, CType(resources.GetObject("rdoOdd.IconPadding"), Integer))
        Me.rdoOdd.Name = "rdoOdd"
        Me.HelpProvider1.SetShowHelp(Me.rdoOdd, CType(resources.GetObject("rdoOdd.ShowHelp"), Boolean))
        Me.rdoOdd.TabStop = True
        Me.ToolTip1.SetToolTip(Me.rdoOdd, resources.GetString("rdoOdd.ToolTip"))
        Me.rdoOdd.UseVisualStyleBackColor = True
        '
        'rdoEven
        '
        Me.rdoEven.AccessibleDescription = Nothing
        Me.rdoEven.AccessibleName = Nothing
        resources.ApplyResources(Me.rdoEven, "rdoEven")
        Me.rdoEven.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.rdoEven, resources.GetString("rdoEven.Error"))
        Me.rdoEven.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.rdoEven, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.rdoEven, CType(resources.GetObject("rdoEven.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.rdoEven, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.rdoEven, CType(resources.GetObject("rdoEven.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.rdoEven, CType(resources.GetObject("rdoEven.IconPadding"), Integer))
        Me.rdoEven.Name = "rdoEven"
        Me.HelpProvider1.SetShowHelp(Me.rdoEven, CType(resources.GetObject("rdoEven.ShowHelp"), Boolean))
        Me.rdoEven.TabStop = True
        Me.ToolTip1.SetToolTip(Me.rdoEven, resources.GetString("rdoEven.ToolTip"))
        Me.rdoEven.UseVisualStyleBackColor = True
        '
        'rdoNone
        '
        Me.rdoNone.AccessibleDescription = Nothing
        Me.rdoNone.AccessibleName = Nothing
        resources.ApplyResources(Me.rdoNone, "rdoNone")
        Me.rdoNone.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.rdoNone, resources.GetString("rdoNone.Error"))
        Me.rdoNone.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.rdoNone, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.rdoNone, CType(resources.GetObject("rdoNone.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.rdoNone, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.rdoNone, CType(resources.GetObject("rdoNone.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.rdoNone, CType(resources.GetObject("rdoNone.IconPadding"), Integer))
        Me.rdoNone.Name = "rdoNone"
        Me.HelpProvider1.SetShowHelp(Me.rdoNone, CType(resources.GetObject("rdoNone.ShowHelp"), Boolean))
        Me.rdoNone.TabStop = True
        Me.ToolTip1.SetToolTip(Me.rdoNone, resources.GetString("rdoNone.ToolTip"))
        Me.rdoNone.UseVisualStyleBackColor = True
        '
        'grpBaudRate
        '
        Me.grpBaudRate.AccessibleDescription = Nothing
        Me.grpBaudRate.AccessibleName = Nothing
        resources.ApplyResources(Me.grpBaudRate, "grpBaudRate")
        Me.grpBaudRate.BackgroundImage = Nothing
        Me.grpBaudRate.Controls.Add(Me.Label4)
        Me.grpBaudRate.Controls.Add(Me.cboBaudRate)
        Me.ErrorProvider1.SetError(Me.grpBaudRate, resources.GetString("grpBaudRate.Error"))
        Me.grpBaudRate.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.grpBaudRate, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.grpBaudRate, CType(resources.GetObject("grpBaudRate.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.grpBaudRate, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.grpBaudRate, CType(resources.GetObject("grpBaudRate.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.grpBaudRate, CType(resources.GetObject("grpBaudRate.IconPadding"), Integer))
        Me.grpBaudRate.Name = "grpBaudRate"
        Me.HelpProvider1.SetShowHelp(Me.grpBaudRate, CType(resources.GetObject("grpBaudRate.ShowHelp"), Boolean))
        Me.grpBaudRate.TabStop = False
        Me.ToolTip1.SetToolTip(Me.grpBaudRate, resources.GetString("grpBaudRate.ToolTip"))
        '
        'Label4
        '
        Me.Label4.AccessibleDescription = Nothing
        Me.Label4.AccessibleName = Nothing
        resources.ApplyResources(Me.Label4, "Label4")
        Me.ErrorProvider1.SetError(Me.Label4, resources.GetString("Label4.Error"))
        Me.Label4.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.Label4, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.Label4, CType(resources.GetObject("Label4.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.Label4, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.Label4, CType(resources.GetObject("Label4.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label4, CType(resources.GetObject("Label4.IconPadding"), Integer))
        Me.Label4.Name = "Label4"
        Me.HelpProvider1.SetShowHelp(Me.Label4, CType(resources.GetObject("Label4.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Label4, resources.GetString("Label4.ToolTip"))
        '
        'cboBaudRate
        '
        Me.cboBaudRate.AccessibleDescription = Nothing
        Me.cboBaudRate.AccessibleName = Nothing
        resources.ApplyResources(Me.cboBaudRate, "cboBaudRate")
        Me.cboBaudRate.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.cboBaudRate, resources.GetString("cboBaudRate.Error"))
        Me.cboBaudRate.Font = Nothing
        Me.cboBaudRate.FormattingEnabled = True
        Me.HelpProvider1.SetHelpKeyword(Me.cboBaudRate, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.cboBaudRate, CType(resources.GetObject("cboBaudRate.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.cboBaudRate, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.cboBaudRate, CType(resources.GetObject("cboBaudRate.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.cboBaudRate, CType(resources.GetObject("cboBaudRate.IconPadding"), Integer))
        Me.cboBaudRate.Name = "cboBaudRate"
        Me.HelpProvider1.SetShowHelp(Me.cboBaudRate, CType(resources.GetObject("cboBaudRate.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.cboBaudRate, resources.GetString("cboBaudRate.ToolTip"))
        '
        'grpBaseStation
        '
        Me.grpBaseStation.AccessibleDescription = Nothing
        Me.grpBaseStation.AccessibleName = Nothing
        resources.ApplyResources(Me.grpBaseStation, "grpBaseStation")
        Me.grpBaseStation.BackgroundImage = Nothing
        Me.grpBaseStation.Controls.Add(Me.btnChangeChannel)
        Me.grpBaseStation.Controls.Add(Me.Label5)
        Me.grpBaseStation.Controls.Add(Me.lblBaseRFChannel)
        Me.grpBaseStation.Controls.Add(Me.lblbaseserial)
        Me.grpBaseStation.Controls.Add(Me.lblBasePANID)
        Me.grpBaseStation.Controls.Add(Me.Label9)
        Me.grpBaseStation.Controls.Add(Me.Label24)
        Me.grpBaseStation.Controls.Add(Me.lblBaseModel)
        Me.grpBaseStation.Controls.Add(Me.Label23)
        Me.grpBaseStation.Controls.Add(Me.Label11)
        Me.grpBaseStation.Controls.Add(Me.lblBaseNetworkID)
        Me.grpBaseStation.Controls.Add(Me.lblBaseFirmwareVer)
        Me.grpBaseStation.Controls.Add(Me.Label21)
        Me.grpBaseStation.Controls.Add(Me.Label13)
        Me.grpBaseStation.Controls.Add(Me.lblBaseStationID)
        Me.grpBaseStation.Controls.Add(Me.lblBaseFirmwareDate)
        Me.grpBaseStation.Controls.Add(Me.Label19)
        Me.grpBaseStation.Controls.Add(Me.Label15)
        Me.grpBaseStation.Controls.Add(Me.lblBaseDescription)
        Me.grpBaseStation.Controls.Add(Me.lblBaseOperationalMode)
        Me.grpBaseStation.Controls.Add(Me.Label17)
        Me.ErrorProvider1.SetError(Me.grpBaseStation, resources.GetString("grpBaseStation.Error"))
        Me.grpBaseStation.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.grpBaseStation, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.grpBaseStation, CType(resources.GetObject("grpBaseStation.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.grpBaseStation, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.grpBaseStation, CType(resources.GetObject("grpBaseStation.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.grpBaseStation, CType(resources.GetObject("grpBaseStation.IconPadding"), Integer))
        Me.grpBaseStation.Name = "grpBaseStation"
        Me.HelpProvider1.SetShowHelp(Me.grpBaseStation, CType(resources.GetObject("grpBaseStation.ShowHelp"), Boolean))
        Me.grpBaseStation.TabStop = False
        Me.ToolTip1.SetToolTip(Me.grpBaseStation, resources.GetString("grpBaseStation.ToolTip"))
        '
        'btnChangeChannel
        '
        Me.btnChangeChannel.AccessibleDescription = Nothing
        Me.btnChangeChannel.AccessibleName = Nothing
        resources.ApplyResources(Me.btnChangeChannel, "btnChangeChannel")
        Me.btnChangeChannel.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.btnChangeChannel, resources.GetString("btnChangeChannel.Error"))
        Me.btnChangeChannel.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.btnChangeChannel, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.btnChangeChannel, CType(resources.GetObject("btnChangeChannel.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.btnChangeChannel, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.btnChangeChannel, CType(resources.GetObject("btnChangeChannel.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.btnChangeChannel, CType(resources.GetObject("btnChangeChannel.IconPadding"), Integer))
        Me.btnChangeChannel.Name = "btnChangeChannel"
        Me.HelpProvider1.SetShowHelp(Me.btnChangeChannel, CType(resources.GetObject("btnChangeChannel.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnChangeChannel, resources.GetString("btnChangeChannel.ToolTip"))
        Me.btnChangeChannel.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AccessibleDescription = Nothing
        Me.Label5.AccessibleName = Nothing
        resources.ApplyResources(Me.Label5, "Label5")
        Me.ErrorProvider1.SetError(Me.Label5, resources.GetString("Label5.Error"))
        Me.Label5.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.Label5, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.Label5, CType(resources.GetObject("Label5.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.Label5, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.Label5, CType(resources.GetObject("Label5.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label5, CType(resources.GetObject("Label5.IconPadding"), Integer))
        Me.Label5.Name = "Label5"
        Me.HelpProvider1.SetShowHelp(Me.Label5, CType(resources.GetObject("Label5.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Label5, resources.GetString("Label5.ToolTip"))
        '
        'lblBaseRFChannel
        '
        Me.lblBaseRFChannel.AccessibleDescription = Nothing
        Me.lblBaseRFChannel.AccessibleName = Nothing
        resources.ApplyResources(Me.lblBaseRFChannel, "lblBaseRFChannel")
        Me.ErrorProvider1.SetError(Me.lblBaseRFChannel, resources.GetString("lblBaseRFChannel.Error"))
        Me.lblBaseRFChannel.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.lblBaseRFChannel, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.lblBaseRFChannel, CType(resources.GetObject("lblBaseRFChannel.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.lblBaseRFChannel, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.lblBaseRFChannel, CType(resources.GetObject("lblBaseRFChannel.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblBaseRFChannel, CType(resources.GetObject("lblBaseRFChannel.IconPadding"), Integer))
        Me.lblBaseRFChannel.Name = "lblBaseRFChannel"
        Me.HelpProvider1.SetShowHelp(Me.lblBaseRFChannel, CType(resources.GetObject("lblBaseRFChannel.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.lblBaseRFChannel, resources.GetString("lblBaseRFChannel.ToolTip"))
        '
        'lblbaseserial
        '
        Me.lblbaseserial.AccessibleDescription = Nothing
        Me.lblbaseserial.AccessibleName = Nothing
        resources.ApplyResources(Me.lblbaseserial, "lblbaseserial")
        Me.ErrorProvider1.SetError(Me.lblbaseserial, resources.GetString("lblbaseserial.Error"))
        Me.lblbaseserial.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.lblbaseserial, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.lblbaseserial, CType(resources.GetObject("lblbaseserial.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.lblbaseserial, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.lblbaseserial, CType(resources.GetObject("lblbaseserial.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblbaseserial, CType(resources.GetObject("lblbaseserial.IconPadding"), Integer))
        Me.lblbaseserial.Name = "lblbaseserial"
        Me.HelpProvider1.SetShowHelp(Me.lblbaseserial, CType(resources.GetObject("lblbaseserial.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.lblbaseserial, resources.GetString("lblbaseserial.ToolTip"))
        '
        'lblBasePANID
        '
        Me.lblBasePANID.AccessibleDescription = Nothing
        Me.lblBasePANID.AccessibleName = Nothing
        resources.ApplyResources(Me.lblBasePANID, "lblBasePANID")
        Me.ErrorProvider1.SetError(Me.lblBasePANID, resources.GetString("lblBasePANID.Error"))
        Me.lblBasePANID.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.lblBasePANID, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.lblBasePANID, CType(resources.GetObject("lblBasePANID.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.lblBasePANID, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.lblBasePANID, CType(resources.GetObject("lblBasePANID.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblBasePANID, CType(resources.GetObject("lblBasePANID.IconPadding"), Integer))
        Me.lblBasePANID.Name = "lblBasePANID"
        Me.HelpProvider1.SetShowHelp(Me.lblBasePANID, CType(resources.GetObject("lblBasePANID.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.lblBasePANID, resources.GetString("lblBasePANID.ToolTip"))
        '
        'Label9
        '
        Me.Label9.AccessibleDescription = Nothing
        Me.Label9.AccessibleName = Nothing
        resources.ApplyResources(Me.Label9, "Label9")
        Me.ErrorProvider1.SetError(Me.Label9, resources.GetString("Label9.Error"))
        Me.Label9.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.Label9, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.Label9, CType(resources.GetObject("Label9.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.Label9, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.Label9, CType(resources.GetObject("Label9.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label9, CType(resources.GetObject("Label9.IconPadding"), Integer))
        Me.Label9.Name = "Label9"
        Me.HelpProvider1.SetShowHelp(Me.Label9, CType(resources.GetObject("Label9.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Label9, resources.GetString("Label9.ToolTip"))
        '
        'Label24
        '
        Me.Label24.AccessibleDescription = Nothing
        Me.Label24.AccessibleName = Nothing
        resources.ApplyResources(Me.Label24, "Label24")
        Me.ErrorProvider1.SetError(Me.Label24, resources.GetString("Label24.Error"))
        Me.Label24.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.Label24, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.Label24, CType(resources.GetObject("Label24.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.Label24, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.Label24, CType(resources.GetObject("Label24.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label24, CType(resources.GetObject("Label24.IconPadding"), Integer))
        Me.Label24.Name = "Label24"
        Me.HelpProvider1.SetShowHelp(Me.Label24, CType(resources.GetObject("Label24.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Label24, resources.GetString("Label24.ToolTip"))
        '
        'lblBaseModel
        '
        Me.lblBaseModel.AccessibleDescription = Nothing
        Me.lblBaseModel.AccessibleName = Nothing
        resources.ApplyResources(Me.lblBaseModel, "lblBaseModel")
        Me.ErrorProvider1.SetError(Me.lblBaseModel, resources.GetString("lblBaseModel.Error"))
        Me.lblBaseModel.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.lblBaseModel, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.lblBaseModel, CType(resources.GetObject("lblBaseModel.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.lblBaseModel, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.lblBaseModel, CType(resources.GetObject("lblBaseModel.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblBaseModel, CType(resources.GetObject("lblBaseModel.IconPadding"), Integer))
        Me.lblBaseModel.Name = "lblBaseModel"
        Me.HelpProvider1.SetShowHelp(Me.lblBaseModel, CType(resources.GetObject("lblBaseModel.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.lblBaseModel, resources.GetString("lblBaseModel.ToolTip"))
        '
        'Label23
        '
        Me.Label23.AccessibleDescription = Nothing
        Me.Label23.AccessibleName = Nothing
        resources.ApplyResources(Me.Label23, "Label23")
        Me.ErrorProvider1.SetError(Me.Label23, resources.GetString("Label23.Error"))
        Me.Label23.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.Label23, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.Label23, CType(resources.GetObject("Label23.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.Label23, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.Label23, CType(resources.GetObject("Label23.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label23, CType(resources.GetObject("Label23.IconPadding"), Integer))
        Me.Label23.Name = "Label23"
        Me.HelpProvider1.SetShowHelp(Me.Label23, CType(resources.GetObject("Label23.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Label23, resources.GetString("Label23.ToolTip"))
        '
        'Label11
        '
        Me.Label11.AccessibleDescription = Nothing
        Me.Label11.AccessibleName = Nothing
        resources.ApplyResources(Me.Label11, "Label11")
        Me.ErrorProvider1.SetError(Me.Label11, resources.GetString("Label11.Error"))
        Me.Label11.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.Label11, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.Label11, CType(resources.GetObject("Label11.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.Label11, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.Label11, CType(resources.GetObject("Label11.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label11, CType(resources.GetObject("Label11.IconPadding"), Integer))
        Me.Label11.Name = "Label11"
        Me.HelpProvider1.SetShowHelp(Me.Label11, CType(resources.GetObject("Label11.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Label11, resources.GetString("Label11.ToolTip"))
        '
        'lblBaseNetworkID
        '
        Me.lblBaseNetworkID.AccessibleDescription = Nothing
        Me.lblBaseNetworkID.AccessibleName = Nothing
        resources.ApplyResources(Me.lblBaseNetworkID, "lblBaseNetworkID")
        Me.ErrorProvider1.SetError(Me.lblBaseNetworkID, resources.GetString("lblBaseNetworkID.Error"))
        Me.lblBaseNetworkID.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.lblBaseNetworkID, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.lblBaseNetworkID, CType(resources.GetObject("lblBaseNetworkID.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.lblBaseNetworkID, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.lblBaseNetworkID, CType(resources.GetObject("lblBaseNetworkID.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblBaseNetworkID, CType(resources.GetObject("lblBaseNetworkID.IconPadding"), Integer))
        Me.lblBaseNetworkID.Name = "lblBaseNetworkID"
        Me.HelpProvider1.SetShowHelp(Me.lblBaseNetworkID, CType(resources.GetObject("lblBaseNetworkID.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.lblBaseNetworkID, resources.GetString("lblBaseNetworkID.ToolTip"))
        '
        'lblBaseFirmwareVer
        '
        Me.lblBaseFirmwareVer.AccessibleDescription = Nothing
        Me.lblBaseFirmwareVer.AccessibleName = Nothing
        resources.ApplyResources(Me.lblBaseFirmwareVer, "lblBaseFirmwareVer")
        Me.ErrorProvider1.SetError(Me.lblBaseFirmwareVer, resources.GetString("lblBaseFirmwareVer.Error"))
        Me.lblBaseFirmwareVer.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.lblBaseFirmwareVer, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.lblBaseFirmwareVer, CType(resources.GetObject("lblBaseFirmwareVer.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.lblBaseFirmwareVer, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.lblBaseFirmwareVer, CType(resources.GetObject("lblBaseFirmwareVer.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblBaseFirmwareVer, CType(resources.GetObject("lblBaseFirmwareVer.IconPadding"), Integer))
        Me.lblBaseFirmwareVer.Name = "lblBaseFirmwareVer"
        Me.HelpProvider1.SetShowHelp(Me.lblBaseFirmwareVer, CType(resources.GetObject("lblBaseFirmwareVer.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.lblBaseFirmwareVer, resources.GetString("lblBaseFirmwareVer.ToolTip"))
        '
        'Label21
        '
        Me.Label21.AccessibleDescription = Nothing
        Me.Label21.AccessibleName = Nothing
        resources.ApplyResources(Me.Label21, "Label21")
        Me.ErrorProvider1.SetError(Me.Label21, resources.GetString("Label21.Error"))
        Me.Label21.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.Label21, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.Label21, CType(resources.GetObject("Label21.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.Label21, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.Label21, CType(resources.GetObject("Label21.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label21, CType(resources.GetObject("Label21.IconPadding"), Integer))
        Me.Label21.Name = "Label21"
        Me.HelpProvider1.SetShowHelp(Me.Label21, CType(resources.GetObject("Label21.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Label21, resources.GetString("Label21.ToolTip"))
        '
        'Label13
        '
        Me.Label13.AccessibleDescription = Nothing
        Me.Label13.AccessibleName = Nothing
        resources.ApplyResources(Me.Label13, "Label13")
        Me.ErrorProvider1.SetError(Me.Label13, resources.GetString("Label13.Error"))
        Me.Label13.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.Label13, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.Label13, CType(resources.GetObject("Label13.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.Label13, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.Label13, CType(resources.GetObject("Label13.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label13, CType(resources.GetObject("Label13.IconPadding"), Integer))
        Me.Label13.Name = "Label13"
        Me.HelpProvider1.SetShowHelp(Me.Label13, CType(resources.GetObject("Label13.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Label13, resources.GetString("Label13.ToolTip"))
        '
        'lblBaseStationID
        '
        Me.lblBaseStationID.AccessibleDescription = Nothing
        Me.lblBaseStationID.AccessibleName = Nothing
        resources.ApplyResources(Me.lblBaseStationID, "lblBaseStationID")
        Me.ErrorProvider1.SetError(Me.lblBaseStationID, resources.GetString("lblBaseStationID.Error"))
        Me.lblBaseStationID.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.lblBaseStationID, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.lblBaseStationID, CType(resources.GetObject("lblBaseStationID.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.lblBaseStationID, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.lblBaseStationID, CType(resources.GetObject("lblBaseStationID.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblBaseStationID, CType(resources.GetObject("lblBaseStationID.IconPadding"), Integer))
        Me.lblBaseStationID.Name = "lblBaseStationID"
        Me.HelpProvider1.SetShowHelp(Me.lblBaseStationID, CType(resources.GetObject("lblBaseStationID.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.lblBaseStationID, resources.GetString("lblBaseStationID.ToolTip"))
        '
        'lblBaseFirmwareDate
        '
        Me.lblBaseFirmwareDate.AccessibleDescription = Nothing
        Me.lblBaseFirmwareDate.AccessibleName = Nothing
        resources.ApplyResources(Me.lblBaseFirmwareDate, "lblBaseFirmwareDate")
        Me.ErrorProvider1.SetError(Me.lblBaseFirmwareDate, resources.GetString("lblBaseFirmwareDate.Error"))
        Me.lblBaseFirmwareDate.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.lblBaseFirmwareDate, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.lblBaseFirmwareDate, CType(resources.GetObject("lblBaseFirmwareDate.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.lblBaseFirmwareDate, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.lblBaseFirmwareDate, CType(resources.GetObject("lblBaseFirmwareDate.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblBaseFirmwareDate, CType(resources.GetObject("lblBaseFirmwareDate.IconPadding"), Integer))
        Me.lblBaseFirmwareDate.Name = "lblBaseFirmwareDate"
        Me.HelpProvider1.SetShowHelp(Me.lblBaseFirmwareDate, CType(resources.GetObject("lblBaseFirmwareDate.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.lblBaseFirmwareDate, resources.GetString("lblBaseFirmwareDate.ToolTip"))
        '
        'Label19
        '
        Me.Label19.AccessibleDescription = Nothing
        Me.Label19.AccessibleName = Nothing
        resources.ApplyResources(Me.Label19, "Label19")
        Me.ErrorProvider1.SetError(Me.Label19, resources.GetString("Label19.Error"))
        Me.Label19.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.Label19, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.Label19, CType(resources.GetObject("Label19.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.Label19, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.Label19, CType(resources.GetObject("Label19.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label19, CType(resources.GetObject("Label19.IconPadding"), Integer))
        Me.Label19.Name = "Label19"
        Me.HelpProvider1.SetShowHelp(Me.Label19, CType(resources.GetObject("Label19.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Label19, resources.GetString("Label19.ToolTip"))
        '
        'Label15
        '
        Me.Label15.AccessibleDescription = Nothing
        Me.Label15.AccessibleName = Nothing
        resources.ApplyResources(Me.Label15, "Label15")
        Me.ErrorProvider1.SetError(Me.Label15, resources.GetString("Label15.Error"))
        Me.Label15.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.Label15, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.Label15, CType(resources.GetObject("Label15.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.Label15, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.Label15, CType(resources.GetObject("Label15.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label15, CType(resources.GetObject("Label15.IconPadding"), Integer))
        Me.Label15.Name = "Label15"
        Me.HelpProvider1.SetShowHelp(Me.Label15, CType(resources.GetObject("Label15.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Label15, resources.GetString("Label15.ToolTip"))
        '
        'lblBaseDescription
        '
        Me.lblBaseDescription.AccessibleDescription = Nothing
        Me.lblBaseDescription.AccessibleName = Nothing
        resources.ApplyResources(Me.lblBaseDescription, "lblBaseDescription")
        Me.ErrorProvider1.SetError(Me.lblBaseDescription, resources.GetString("lblBaseDescription.Error"))
        Me.lblBaseDescription.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.lblBaseDescription, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.lblBaseDescription, CType(resources.GetObject("lblBaseDescription.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.lblBaseDescription, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.lblBaseDescription, CType(resources.GetObject("lblBaseDescription.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblBaseDescription, CType(resources.GetObject("lblBaseDescription.IconPadding"), Integer))
        Me.lblBaseDescription.Name = "lblBaseDescription"
        Me.HelpProvider1.SetShowHelp(Me.lblBaseDescription, CType(resources.GetObject("lblBaseDescription.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.lblBaseDescription, resources.GetString("lblBaseDescription.ToolTip"))
        '
        'lblBaseOperationalMode
        '
        Me.lblBaseOperationalMode.AccessibleDescription = Nothing
        Me.lblBaseOperationalMode.AccessibleName = Nothing
        resources.ApplyResources(Me.lblBaseOperationalMode, "lblBaseOperationalMode")
        Me.ErrorProvider1.SetError(Me.lblBaseOperationalMode, resources.GetString("lblBaseOperationalMode.Error"))
        Me.lblBaseOperationalMode.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.lblBaseOperationalMode, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.lblBaseOperationalMode, CType(resources.GetObject("lblBaseOperationalMode.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.lblBaseOperationalMode, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.lblBaseOperationalMode, CType(resources.GetObject("lblBaseOperationalMode.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblBaseOperationalMode, CType(resources.GetObject("lblBaseOperationalMode.IconPadding"), Integer))
        Me.lblBaseOperationalMode.Name = "lblBaseOperationalMode"
        Me.HelpProvider1.SetShowHelp(Me.lblBaseOperationalMode, CType(resources.GetObject("lblBaseOperationalMode.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.lblBaseOperationalMode, resources.GetString("lblBaseOperationalMode.ToolTip"))
        '
        'Label17
        '
        Me.Label17.AccessibleDescription = Nothing
        Me.Label17.AccessibleName = Nothing
        resources.ApplyResources(Me.Label17, "Label17")
        Me.ErrorProvider1.SetError(Me.Label17, resources.GetString("Label17.Error"))
        Me.Label17.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.Label17, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.Label17, CType(resources.GetObject("Label17.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.Label17, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.Label17, CType(resources.GetObject("Label17.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label17, CType(resources.GetObject("Label17.IconPadding"), Integer))
        Me.Label17.Name = "Label17"
        Me.HelpProvider1.SetShowHelp(Me.Label17, CType(resources.GetObject("Label17.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Label17, resources.GetString("Label17.ToolTip"))
        '
        'TabWirelessSetup
        '
        Me.TabWirelessSetup.AccessibleDescription = Nothing
        Me.TabWirelessSetup.AccessibleName = Nothing
        resources.ApplyResources(Me.TabWirelessSetup, "TabWirelessSetup")
        Me.TabWirelessSetup.BackColor = System.Drawing.Color.Transparent
        Me.TabWirelessSetup.BackgroundImage = Nothing
        Me.TabWirelessSetup.Controls.Add(Me.PnlControls)
        Me.TabWirelessSetup.Controls.Add(Me.lblAssociationStatus)
        Me.TabWirelessSetup.Controls.Add(Me.grpWirelessDeviceInformation)
        Me.TabWirelessSetup.Controls.Add(Me.GridSpread)
        Me.TabWirelessSetup.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.TabWirelessSetup, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.TabWirelessSetup, CType(resources.GetObject("TabWirelessSetup.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.TabWirelessSetup, Nothing)
        Me.TabWirelessSetup.Name = "TabWirelessSetup"
        Me.HelpProvider1.SetShowHelp(Me.TabWirelessSetup, CType(resources.GetObject("TabWirelessSetup.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.TabWirelessSetup, resources.GetString("TabWirelessSetup.ToolTip"))
        '
        'PnlControls
        '
        Me.PnlControls.AccessibleDescription = Nothing
        Me.PnlControls.AccessibleName = Nothing
        resources.ApplyResources(Me.PnlControls, "PnlControls")
        Me.PnlControls.BackColor = System.Drawing.SystemColors.ControlDark
        Me.PnlControls.BackgroundImage = Nothing
        Me.PnlControls.Controls.Add(Me.btnBreakCommand)
        Me.PnlControls.Controls.Add(Me.btnGageInfo)
        Me.PnlControls.Controls.Add(btnRemoveAssociation)
        Me.PnlControls.Controls.Add(Me.btnClearGrid)
        Me.PnlControls.Controls.Add(Me.btnAssociateGauge)
        Me.ErrorProvider1.SetError(Me.PnlControls, resources.GetString("PnlControls.Error"))
        Me.PnlControls.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.PnlControls, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.PnlControls, CType(resources.GetObject("PnlControls.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.PnlControls, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.PnlControls, CType(resources.GetObject("PnlControls.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.PnlControls, CType(resources.GetObject("PnlControls.IconPadding"), Integer))
        Me.PnlControls.Name = "PnlControls"
        Me.HelpProvider1.SetShowHelp(Me.PnlControls, CType(resources.GetObject("PnlControls.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.PnlControls, resources.GetString("PnlControls.ToolTip"))
        '
        'btnBreakCommand
        '
        Me.btnBreakCommand.AccessibleDescription = Nothing
        Me.btnBreakCommand.AccessibleName = Nothing
        resources.ApplyResources(Me.btnBreakCommand, "btnBreakCommand")
        Me.btnBreakCommand.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.btnBreakCommand.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.btnBreakCommand, resources.GetString("btnBreakCommand.Error"))
        Me.btnBreakCommand.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.btnBreakCommand, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.btnBreakCommand, CType(resources.GetObject("btnBreakCommand.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.btnBreakCommand, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.btnBreakCommand, CType(resources.GetObject("btnBreakCommand.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.btnBreakCommand, CType(resources.GetObject("btnBreakCommand.IconPadding"), Integer))
        Me.btnBreakCommand.Name = "btnBreakCommand"
        Me.HelpProvider1.SetShowHelp(Me.btnBreakCommand, CType(resources.GetObject("btnBreakCommand.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnBreakCommand, resources.GetString("btnBreakCommand.ToolTip"))
        Me.btnBreakCommand.UseVisualStyleBackColor = False
        '
        'btnGageInfo
        '
        Me.btnGageInfo.AccessibleDescription = Nothing
        Me.btnGageInfo.AccessibleName = Nothing
        resources.ApplyResources(Me.btnGageInfo, "btnGageInfo")
        Me.btnGageInfo.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.btnGageInfo.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.btnGageInfo, resources.GetString("btnGageInfo.Error"))
        Me.btnGageInfo.Font = Nothing
        Me.btnGageInfo.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.HelpProvider1.SetHelpKeyword(Me.btnGageInfo, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.btnGageInfo, CType(resources.GetObject("btnGageInfo.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.btnGageInfo, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.btnGageInfo, CType(resources.GetObject("btnGageInfo.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.btnGageInfo, CType(resources.GetObject("btnGageInfo.IconPadding"), Integer))
        Me.btnGageInfo.Name = "btnGageInfo"
        Me.HelpProvider1.SetShowHelp(Me.btnGageInfo, CType(resources.GetObject("btnGageInfo.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnGageInfo, resources.GetString("btnGageInfo.ToolTip"))
        Me.btnGageInfo.UseVisualStyleBackColor = False
        '
        'btnClearGrid
        '
        Me.btnClearGrid.AccessibleDescription = Nothing
        Me.btnClearGrid.AccessibleName = Nothing
        resources.ApplyResources(Me.btnClearGrid, "btnClearGrid")
        Me.btnClearGrid.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.btnClearGrid.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.btnClearGrid, resources.GetString("btnClearGrid.Error"))
        Me.btnClearGrid.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.btnClearGrid, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.btnClearGrid, CType(resources.GetObject("btnClearGrid.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.btnClearGrid, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.btnClearGrid, CType(resources.GetObject("btnClearGrid.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.btnClearGrid, CType(resources.GetObject("btnClearGrid.IconPadding"), Integer))
        Me.btnClearGrid.Name = "btnClearGrid"
        Me.HelpProvider1.SetShowHelp(Me.btnClearGrid, CType(resources.GetObject("btnClearGrid.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnClearGrid, resources.GetString("btnClearGrid.ToolTip"))
        Me.btnClearGrid.UseVisualStyleBackColor = False
        '
        'btnAssociateGauge
        '
        Me.btnAssociateGauge.AccessibleDescription = Nothing
        Me.btnAssociateGauge.AccessibleName = Nothing
        resources.ApplyResources(Me.btnAssociateGauge, "btnAssociateGauge")
        Me.btnAssociateGauge.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.btnAssociateGauge.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.btnAssociateGauge, resources.GetString("btnAssociateGauge.Error"))
        Me.btnAssociateGauge.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.btnAssociateGauge, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.btnAssociateGauge, CType(resources.GetObject("btnAssociateGauge.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.btnAssociateGauge, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.btnAssociateGauge, CType(resources.GetObject("btnAssociateGauge.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.btnAssociateGauge, CType(resources.GetObject("btnAssociateGauge.IconPadding"), Integer))
        Me.btnAssociateGauge.Name = "btnAssociateGauge"
        Me.HelpProvider1.SetShowHelp(Me.btnAssociateGauge, CType(resources.GetObject("btnAssociateGauge.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnAssociateGauge, resources.GetString("btnAssociateGauge.ToolTip"))
        Me.btnAssociateGauge.UseVisualStyleBackColor = False
        '
        'lblAssociationStatus
        '
        Me.lblAssociationStatus.AccessibleDescription = Nothing
        Me.lblAssociationStatus.AccessibleName = Nothing
        resources.ApplyResources(Me.lblAssociationStatus, "lblAssociationStatus")
        Me.ErrorProvider1.SetError(Me.lblAssociationStatus, resources.GetString("lblAssociationStatus.Error"))
        Me.lblAssociationStatus.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.lblAssociationStatus, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.lblAssociationStatus, CType(resources.GetObject("lblAssociationStatus.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.lblAssociationStatus, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.lblAssociationStatus, CType(resources.GetObject("lblAssociationStatus.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblAssociationStatus, CType(resources.GetObject("lblAssociationStatus.IconPadding"), Integer))
        Me.lblAssociationStatus.Name = "lblAssociationStatus"
        Me.HelpProvider1.SetShowHelp(Me.lblAssociationStatus, CType(resources.GetObject("lblAssociationStatus.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.lblAssociationStatus, resources.GetString("lblAssociationStatus.ToolTip"))
        '
        'grpWirelessDeviceInformation
        '
        Me.grpWirelessDeviceInformation.AccessibleDescription = Nothing
        Me.grpWirelessDeviceInformation.AccessibleName = Nothing
        resources.ApplyResources(Me.grpWirelessDeviceInformation, "grpWirelessDeviceInformation")
        Me.grpWirelessDeviceInformation.BackgroundImage = Nothing
        Me.grpWirelessDeviceInformation.Controls.Add(Me.lblEVDARIA_Firmware_Version_Date)
        Me.grpWirelessDeviceInformation.Controls.Add(Me.lblEVDARIA_Firmware_Version)
        Me.grpWirelessDeviceInformation.Controls.Add(Me.Label16)
        Me.grpWirelessDeviceInformation.Controls.Add(Me.Label10)
        Me.grpWirelessDeviceInformation.Controls.Add(Me.lblBaseNetworkSN)
        Me.grpWirelessDeviceInformation.Controls.Add(Me.Label8)
        Me.grpWirelessDeviceInformation.Controls.Add(Me.Label7)
        Me.grpWirelessDeviceInformation.Controls.Add(Me.lblMobileFirmwareVersion)
        Me.grpWirelessDeviceInformation.Controls.Add(Me.Label27)
        Me.grpWirelessDeviceInformation.Controls.Add(Me.lblMobileFirmwareDate)
        Me.grpWirelessDeviceInformation.Controls.Add(Me.Label31)
        Me.grpWirelessDeviceInformation.Controls.Add(Me.lblMobileNetworkSN)
        Me.grpWirelessDeviceInformation.Controls.Add(Me.lbBaseRFChannel)
        Me.grpWirelessDeviceInformation.Controls.Add(Me.Label36)
        Me.grpWirelessDeviceInformation.Controls.Add(Me.lblMobileGageType)
        Me.grpWirelessDeviceInformation.Controls.Add(Me.Label38)
        Me.grpWirelessDeviceInformation.Controls.Add(Me.Label3)
        Me.grpWirelessDeviceInformation.Controls.Add(Me.lblMobileRFChannel)
        Me.grpWirelessDeviceInformation.Controls.Add(Me.lblMobileModuleID)
        Me.grpWirelessDeviceInformation.Controls.Add(Me.lblMobilePanID)
        Me.grpWirelessDeviceInformation.Controls.Add(Me.Label12)
        Me.grpWirelessDeviceInformation.Controls.Add(Me.Label14)
        Me.grpWirelessDeviceInformation.Controls.Add(Me.lbMobileModuleLabel)
        Me.grpWirelessDeviceInformation.Controls.Add(Me.Label18)
        Me.grpWirelessDeviceInformation.Controls.Add(Me.Label20)
        Me.grpWirelessDeviceInformation.Controls.Add(Me.lblMobileTargetBaseID)
        Me.grpWirelessDeviceInformation.Controls.Add(Me.lblMobileMode)
        Me.grpWirelessDeviceInformation.Controls.Add(Me.Label26)
        Me.grpWirelessDeviceInformation.Controls.Add(Me.lblMobileModelNumber)
        Me.grpWirelessDeviceInformation.Controls.Add(Me.Label30)
        Me.grpWirelessDeviceInformation.Controls.Add(Me.lblMobileSerial)
        Me.grpWirelessDeviceInformation.Controls.Add(Me.Label34)
        Me.ErrorProvider1.SetError(Me.grpWirelessDeviceInformation, resources.GetString("grpWirelessDeviceInformation.Error"))
        Me.grpWirelessDeviceInformation.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.grpWirelessDeviceInformation, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.grpWirelessDeviceInformation, CType(resources.GetObject("grpWirelessDeviceInformation.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.grpWirelessDeviceInformation, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.grpWirelessDeviceInformation, CType(resources.GetObject("grpWirelessDeviceInformation.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.grpWirelessDeviceInformation, CType(resources.GetObject("grpWirelessDeviceInformation.IconPadding"), Integer))
        Me.grpWirelessDeviceInformation.Name = "grpWirelessDeviceInformation"
        Me.HelpProvider1.SetShowHelp(Me.grpWirelessDeviceInformation, CType(resources.GetObject("grpWirelessDeviceInformation.ShowHelp"), Boolean))
        Me.grpWirelessDeviceInformation.TabStop = False
        Me.ToolTip1.SetToolTip(Me.grpWirelessDeviceInformation, resources.GetString("grpWirelessDeviceInformation.ToolTip"))
        '
        'lblEVDARIA_Firmware_Version_Date
        '
        Me.lblEVDARIA_Firmware_Version_Date.AccessibleDescription = Nothing
        Me.lblEVDARIA_Firmware_Version_Date.AccessibleName = Nothing
        resources.ApplyResources(Me.lblEVDARIA_Firmware_Version_Date, "lblEVDARIA_Firmware_Version_Date")
        Me.ErrorProvider1.SetError(Me.lblEVDARIA_Firmware_Version_Date, resources.GetString("lblEVDARIA_Firmware_Version_Date.Error"))
        Me.lblEVDARIA_Firmware_Version_Date.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.lblEVDARIA_Firmware_Version_Date, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.lblEVDARIA_Firmware_Version_Date, CType(resources.GetObject("lblEVDARIA_Firmware_Version_Date.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.lblEVDARIA_Firmware_Version_Date, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.lblEVDARIA_Firmware_Version_Date, CType(resources.GetObject("lblEVDARIA_Firmware_Version_Date.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblEVDARIA_Firmware_Version_Date, CType(resources.GetObject("lblEVDARIA_Firmware_Version_Date.IconPadding"), Integer))
        Me.lblEVDARIA_Firmware_Version_Date.Name = "lblEVDARIA_Firmware_Version_Date"
        Me.HelpProvider1.SetShowHelp(Me.lblEVDARIA_Firmware_Version_Date, CType(resources.GetObject("lblEVDARIA_Firmware_Version_Date.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.lblEVDARIA_Firmware_Version_Date, resources.GetString("lblEVDARIA_Firmware_Version_Date.ToolTip"))
        '
        'lblEVDARIA_Firmware_Version
        '
        Me.lblEVDARIA_Firmware_Version.AccessibleDescription = Nothing
        Me.lblEVDARIA_Firmware_Version.AccessibleName = Nothing
        resources.ApplyResources(Me.lblEVDARIA_Firmware_Version, "lblEVDARIA_Firmware_Version")
        Me.ErrorProvider1.SetError(Me.lblEVDARIA_Firmware_Version, resources.GetString("lblEVDARIA_Firmware_Version.Error"))
        Me.lblEVDARIA_Firmware_Version.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.lblEVDARIA_Firmware_Version, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.lblEVDARIA_Firmware_Version, CType(resources.GetObject("lblEVDARIA_Firmware_Version.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.lblEVDARIA_Firmware_Version, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.lblEVDARIA_Firmware_Version, CType(resources.GetObject("lblEVDARIA_Firmware_Version.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblEVDARIA_Firmware_Version, CType(resources.GetObject("lblEVDARIA_Firmware_Version.IconPadding"), Integer))
        Me.lblEVDARIA_Firmware_Version.Name = "lblEVDARIA_Firmware_Version"
        Me.HelpProvider1.SetShowHelp(Me.lblEVDARIA_Firmware_Version, CType(resources.GetObject("lblEVDARIA_Firmware_Version.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.lblEVDARIA_Firmware_Version, resources.GetString("lblEVDARIA_Firmware_Version.ToolTip"))
        '
        'Label16
        '
        Me.Label16.AccessibleDescription = Nothing
        Me.Label16.AccessibleName = Nothing
        resources.ApplyResources(Me.Label16, "Label16")
        Me.ErrorProvider1.SetError(Me.Label16, resources.GetString("Label16.Error"))
        Me.Label16.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.Label16, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.Label16, CType(resources.GetObject("Label16.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.Label16, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.Label16, CType(resources.GetObject("Label16.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label16, CType(resources.GetObject("Label16.IconPadding"), Integer))
        Me.Label16.Name = "Label16"
        Me.HelpProvider1.SetShowHelp(Me.Label16, CType(resources.GetObject("Label16.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Label16, resources.GetString("Label16.ToolTip"))
        '
        'Label10
        '
        Me.Label10.AccessibleDescription = Nothing
        Me.Label10.AccessibleName = Nothing
        resources.ApplyResources(Me.Label10, "Label10")
        Me.ErrorProvider1.SetError(Me.Label10, resources.GetString("Label10.Error"))
        Me.Label10.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.Label10, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.Label10, CType(resources.GetObject("Label10.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.Label10, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.Label10, CType(resources.GetObject("Label10.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label10, CType(resources.GetObject("Label10.IconPadding"), Integer))
        Me.Label10.Name = "Label10"
        Me.HelpProvider1.SetShowHelp(Me.Label10, CType(resources.GetObject("Label10.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Label10, resources.GetString("Label10.ToolTip"))
        '
        'lblBaseNetworkSN
        '
        Me.lblBaseNetworkSN.AccessibleDescription = Nothing
        Me.lblBaseNetworkSN.AccessibleName = Nothing
        resources.ApplyResources(Me.lblBaseNetworkSN, "lblBaseNetworkSN")
        Me.ErrorProvider1.SetError(Me.lblBaseNetworkSN, resources.GetString("lblBaseNetworkSN.Error"))
        Me.lblBaseNetworkSN.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.lblBaseNetworkSN, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.lblBaseNetworkSN, CType(resources.GetObject("lblBaseNetworkSN.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.lblBaseNetworkSN, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.lblBaseNetworkSN, CType(resources.GetObject("lblBaseNetworkSN.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblBaseNetworkSN, CType(resources.GetObject("lblBaseNetworkSN.IconPadding"), Integer))
        Me.lblBaseNetworkSN.Name = "lblBaseNetworkSN"
        Me.HelpProvider1.SetShowHelp(Me.lblBaseNetworkSN, CType(resources.GetObject("lblBaseNetworkSN.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.lblBaseNetworkSN, resources.GetString("lblBaseNetworkSN.ToolTip"))
        '
        'Label8
        '
        Me.Label8.AccessibleDescription = Nothing
        Me.Label8.AccessibleName = Nothing
        resources.ApplyResources(Me.Label8, "Label8")
        Me.ErrorProvider1.SetError(Me.Label8, resources.GetString("Label8.Error"))
        Me.Label8.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.Label8, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.Label8, CType(resources.GetObject("Label8.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.Label8, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.Label8, CType(resources.GetObject("Label8.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label8, CType(resources.GetObject("Label8.IconPadding"), Integer))
        Me.Label8.Name = "Label8"
        Me.HelpProvider1.SetShowHelp(Me.Label8, CType(resources.GetObject("Label8.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Label8, resources.GetString("Label8.ToolTip"))
        '
        'Label7
        '
        Me.Label7.AccessibleDescription = Nothing
        Me.Label7.AccessibleName = Nothing
        resources.ApplyResources(Me.Label7, "Label7")
        Me.ErrorProvider1.SetError(Me.Label7, resources.GetString("Label7.Error"))
        Me.Label7.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.Label7, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.Label7, CType(resources.GetObject("Label7.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.Label7, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.Label7, CType(resources.GetObject("Label7.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label7, CType(resources.GetObject("Label7.IconPadding"), Integer))
        Me.Label7.Name = "Label7"
        Me.HelpProvider1.SetShowHelp(Me.Label7, CType(resources.GetObject("Label7.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Label7, resources.GetString("Label7.ToolTip"))
        '
        'lblMobileFirmwareVersion
        '
        Me.lblMobileFirmwareVersion.AccessibleDescription = Nothing
        Me.lblMobileFirmwareVersion.AccessibleName = Nothing
        resources.ApplyResources(Me.lblMobileFirmwareVersion, "lblMobileFirmwareVersion")
        Me.ErrorProvider1.SetError(Me.lblMobileFirmwareVersion, resources.GetString("lblMobileFirmwareVersion.Error"))
        Me.lblMobileFirmwareVersion.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.lblMobileFirmwareVersion, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.lblMobileFirmwareVersion, CType(resources.GetObject("lblMobileFirmwareVersion.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.lblMobileFirmwareVersion, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.lblMobileFirmwareVersion, CType(resources.GetObject("lblMobileFirmwareVersion.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblMobileFirmwareVersion, CType(resources.GetObject("lblMobileFirmwareVersion.IconPadding"), Integer))
        Me.lblMobileFirmwareVersion.Name = "lblMobileFirmwareVersion"
        Me.HelpProvider1.SetShowHelp(Me.lblMobileFirmwareVersion, CType(resources.GetObject("lblMobileFirmwareVersion.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.lblMobileFirmwareVersion, resources.GetString("lblMobileFirmwareVersion.ToolTip"))
        '
        'Label27
        '
        Me.Label27.AccessibleDescription = Nothing
        Me.Label27.AccessibleName = Nothing
        resources.ApplyResources(Me.Label27, "Label27")
        Me.ErrorProvider1.SetError(Me.Label27, resources.GetString("Label27.Error"))
        Me.Label27.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.Label27, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.Label27, CType(resources.GetObject("Label27.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.Label27, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.Label27, CType(resources.GetObject("Label27.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label27, CType(resources.GetObject("Label27.IconPadding"), Integer))
        Me.Label27.Name = "Label27"
        Me.HelpProvider1.SetShowHelp(Me.Label27, CType(resources.GetObject("Label27.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Label27, resources.GetString("Label27.ToolTip"))
        '
        'lblMobileFirmwareDate
        '
        Me.lblMobileFirmwareDate.AccessibleDescription = Nothing
        Me.lblMobileFirmwareDate.AccessibleName = Nothing
        resources.ApplyResources(Me.lblMobileFirmwareDate, "lblMobileFirmwareDate")
        Me.ErrorProvider1.SetError(Me.lblMobileFirmwareDate, resources.GetString("lblMobileFirmwareDate.Error"))
        Me.lblMobileFirmwareDate.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.lblMobileFirmwareDate, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.lblMobileFirmwareDate, CType(resources.GetObject("lblMobileFirmwareDate.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.lblMobileFirmwareDate, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.lblMobileFirmwareDate, CType(resources.GetObject("lblMobileFirmwareDate.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblMobileFirmwareDate, CType(resources.GetObject("lblMobileFirmwareDate.IconPadding"), Integer))
        Me.lblMobileFirmwareDate.Name = "lblMobileFirmwareDate"
        Me.HelpProvider1.SetShowHelp(Me.lblMobileFirmwareDate, CType(resources.GetObject("lblMobileFirmwareDate.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.lblMobileFirmwareDate, resources.GetString("lblMobileFirmwareDate.ToolTip"))
        '
        'Label31
        '
        Me.Label31.AccessibleDescription = Nothing
        Me.Label31.AccessibleName = Nothing
        resources.ApplyResources(Me.Label31, "Label31")
        Me.ErrorProvider1.SetError(Me.Label31, resources.GetString("Label31.Error"))
        Me.Label31.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.Label31, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.Label31, CType(resources.GetObject("Label31.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.Label31, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.Label31, CType(resources.GetObject("Label31.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label31, CType(resources.GetObject("Label31.IconPadding"), Integer))
        Me.Label31.Name = "Label31"
        Me.HelpProvider1.SetShowHelp(Me.Label31, CType(resources.GetObject("Label31.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Label31, resources.GetString("Label31.ToolTip"))
        '
        'lblMobileNetworkSN
        '
        Me.lblMobileNetworkSN.AccessibleDescription = Nothing
        Me.lblMobileNetworkSN.AccessibleName = Nothing
        resources.ApplyResources(Me.lblMobileNetworkSN, "lblMobileNetworkSN")
        Me.ErrorProvider1.SetError(Me.lblMobileNetworkSN, resources.GetString("lblMobileNetworkSN.Error"))
        Me.lblMobileNetworkSN.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.lblMobileNetworkSN, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.lblMobileNetworkSN, CType(resources.GetObject("lblMobileNetworkSN.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.lblMobileNetworkSN, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.lblMobileNetworkSN, CType(resources.GetObject("lblMobileNetworkSN.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblMobileNetworkSN, CType(resources.GetObject("lblMobileNetworkSN.IconPadding"), Integer))
        Me.lblMobileNetworkSN.Name = "lblMobileNetworkSN"
        Me.HelpProvider1.SetShowHelp(Me.lblMobileNetworkSN, CType(resources.GetObject("lblMobileNetworkSN.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.lblMobileNetworkSN, resources.GetString("lblMobileNetworkSN.ToolTip"))
        '
        'lbBaseRFChannel
        '
        Me.lbBaseRFChannel.AccessibleDescription = Nothing
        Me.lbBaseRFChannel.AccessibleName = Nothing
        resources.ApplyResources(Me.lbBaseRFChannel, "lbBaseRFChannel")
        Me.ErrorProvider1.SetError(Me.lbBaseRFChannel, resources.GetString("lbBaseRFChannel.Error"))
        Me.lbBaseRFChannel.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.lbBaseRFChannel, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.lbBaseRFChannel, CType(resources.GetObject("lbBaseRFChannel.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.lbBaseRFChannel, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.lbBaseRFChannel, CType(resources.GetObject("lbBaseRFChannel.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lbBaseRFChannel, CType(resources.GetObject("lbBaseRFChannel.IconPadding"), Integer))
        Me.lbBaseRFChannel.Name = "lbBaseRFChannel"
        Me.HelpProvider1.SetShowHelp(Me.lbBaseRFChannel, CType(resources.GetObject("lbBaseRFChannel.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.lbBaseRFChannel, resources.GetString("lbBaseRFChannel.ToolTip"))
        '
        'Label36
        '
        Me.Label36.AccessibleDescription = Nothing
        Me.Label36.AccessibleName = Nothing
        resources.ApplyResources(Me.Label36, "Label36")
        Me.ErrorProvider1.SetError(Me.Label36, resources.GetString("Label36.Error"))
        Me.Label36.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.Label36, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.Label36, CType(resources.GetObject("Label36.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.Label36, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.Label36, CType(resources.GetObject("Label36.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label36, CType(resources.GetObject("Label36.IconPadding"), Integer))
        Me.Label36.Name = "Label36"
        Me.HelpProvider1.SetShowHelp(Me.Label36, CType(resources.GetObject("Label36.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Label36, resources.GetString("Label36.ToolTip"))
        '
        'lblMobileGageType
        '
        Me.lblMobileGageType.AccessibleDescription = Nothing
        Me.lblMobileGageType.AccessibleName = Nothing
        resources.ApplyResources(Me.lblMobileGageType, "lblMobileGageType")
        Me.ErrorProvider1.SetError(Me.lblMobileGageType, resources.GetString("lblMobileGageType.Error"))
        Me.lblMobileGageType.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.lblMobileGageType, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.lblMobileGageType, CType(resources.GetObject("lblMobileGageType.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.lblMobileGageType, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.lblMobileGageType, CType(resources.GetObject("lblMobileGageType.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblMobileGageType, CType(resources.GetObject("lblMobileGageType.IconPadding"), Integer))
        Me.lblMobileGageType.Name = "lblMobileGageType"
        Me.HelpProvider1.SetShowHelp(Me.lblMobileGageType, CType(resources.GetObject("lblMobileGageType.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.lblMobileGageType, resources.GetString("lblMobileGageType.ToolTip"))
        '
        'Label38
        '
        Me.Label38.AccessibleDescription = Nothing
        Me.Label38.AccessibleName = Nothing
        resources.ApplyResources(Me.Label38, "Label38")
        Me.ErrorProvider1.SetError(Me.Label38, resources.GetString("Label38.Error"))
        Me.Label38.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.Label38, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.Label38, CType(resources.GetObject("Label38.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.Label38, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.Label38, CType(resources.GetObject("Label38.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label38, CType(resources.GetObject("Label38.IconPadding"), Integer))
        Me.Label38.Name = "Label38"
        Me.HelpProvider1.SetShowHelp(Me.Label38, CType(resources.GetObject("Label38.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Label38, resources.GetString("Label38.ToolTip"))
        '
        'Label3
        '
        Me.Label3.AccessibleDescription = Nothing
        Me.Label3.AccessibleName = Nothing
        resources.ApplyResources(Me.Label3, "Label3")
        Me.ErrorProvider1.SetError(Me.Label3, resources.GetString("Label3.Error"))
        Me.Label3.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.Label3, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.Label3, CType(resources.GetObject("Label3.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.Label3, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.Label3, CType(resources.GetObject("Label3.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label3, CType(resources.GetObject("Label3.IconPadding"), Integer))
        Me.Label3.Name = "Label3"
        Me.HelpProvider1.SetShowHelp(Me.Label3, CType(resources.GetObject("Label3.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Label3, resources.GetString("Label3.ToolTip"))
        '
        'lblMobileRFChannel
        '
        Me.lblMobileRFChannel.AccessibleDescription = Nothing
        Me.lblMobileRFChannel.AccessibleName = Nothing
        resources.ApplyResources(Me.lblMobileRFChannel, "lblMobileRFChannel")
        Me.ErrorProvider1.SetError(Me.lblMobileRFChannel, resources.GetString("lblMobileRFChannel.Error"))
        Me.lblMobileRFChannel.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.lblMobileRFChannel, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.lblMobileRFChannel, CType(resources.GetObject("lblMobileRFChannel.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.lblMobileRFChannel, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.lblMobileRFChannel, CType(resources.GetObject("lblMobileRFChannel.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblMobileRFChannel, CType(resources.GetObject("lblMobileRFChannel.IconPadding"), Integer))
        Me.lblMobileRFChannel.Name = "lblMobileRFChannel"
        Me.HelpProvider1.SetShowHelp(Me.lblMobileRFChannel, CType(resources.GetObject("lblMobileRFChannel.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.lblMobileRFChannel, resources.GetString("lblMobileRFChannel.ToolTip"))
        '
        'lblMobileModuleID
        '
        Me.lblMobileModuleID.AccessibleDescription = Nothing
        Me.lblMobileModuleID.AccessibleName = Nothing
        resources.ApplyResources(Me.lblMobileModuleID, "lblMobileModuleID")
        Me.ErrorProvider1.SetError(Me.lblMobileModuleID, resources.GetString("lblMobileModuleID.Error"))
        Me.lblMobileModuleID.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.lblMobileModuleID, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.lblMobileModuleID, CType(resources.GetObject("lblMobileModuleID.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.lblMobileModuleID, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.lblMobileModuleID, CType(resources.GetObject("lblMobileModuleID.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblMobileModuleID, CType(resources.GetObject("lblMobileModuleID.IconPadding"), Integer))
        Me.lblMobileModuleID.Name = "lblMobileModuleID"
        Me.HelpProvider1.SetShowHelp(Me.lblMobileModuleID, CType(resources.GetObject("lblMobileModuleID.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.lblMobileModuleID, resources.GetString("lblMobileModuleID.ToolTip"))
        '
        'lblMobilePanID
        '
        Me.lblMobilePanID.AccessibleDescription = Nothing
        Me.lblMobilePanID.AccessibleName = Nothing
        resources.ApplyResources(Me.lblMobilePanID, "lblMobilePanID")
        Me.ErrorProvider1.SetError(Me.lblMobilePanID, resources.GetString("lblMobilePanID.Error"))
        Me.lblMobilePanID.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.lblMobilePanID, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.lblMobilePanID, CType(resources.GetObject("lblMobilePanID.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.lblMobilePanID, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.lblMobilePanID, CType(resources.GetObject("lblMobilePanID.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblMobilePanID, CType(resources.GetObject("lblMobilePanID.IconPadding"), Integer))
        Me.lblMobilePanID.Name = "lblMobilePanID"
        Me.HelpProvider1.SetShowHelp(Me.lblMobilePanID, CType(resources.GetObject("lblMobilePanID.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.lblMobilePanID, resources.GetString("lblMobilePanID.ToolTip"))
        '
        'Label12
        '
        Me.Label12.AccessibleDescription = Nothing
        Me.Label12.AccessibleName = Nothing
        resources.ApplyResources(Me.Label12, "Label12")
        Me.ErrorProvider1.SetError(Me.Label12, resources.GetString("Label12.Error"))
        Me.Label12.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.Label12, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.Label12, CType(resources.GetObject("Label12.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.Label12, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.Label12, CType(resources.GetObject("Label12.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label12, CType(resources.GetObject("Label12.IconPadding"), Integer))
        Me.Label12.Name = "Label12"
        Me.HelpProvider1.SetShowHelp(Me.Label12, CType(resources.GetObject("Label12.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Label12, resources.GetString("Label12.ToolTip"))
        '
        'Label14
        '
        Me.Label14.AccessibleDescription = Nothing
        Me.Label14.AccessibleName = Nothing
        resources.ApplyResources(Me.Label14, "Label14")
        Me.ErrorProvider1.SetError(Me.Label14, resources.GetString("Label14.Error"))
        Me.Label14.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.Label14, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.Label14, CType(resources.GetObject("Label14.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.Label14, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.Label14, CType(resources.GetObject("Label14.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label14, CType(resources.GetObject("Label14.IconPadding"), Integer))
        Me.Label14.Name = "Label14"
        Me.HelpProvider1.SetShowHelp(Me.Label14, CType(resources.GetObject("Label14.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Label14, resources.GetString("Label14.ToolTip"))
        '
        'lbMobileModuleLabel
        '
        Me.lbMobileModuleLabel.AccessibleDescription = Nothing
        Me.lbMobileModuleLabel.AccessibleName = Nothing
        resources.ApplyResources(Me.lbMobileModuleLabel, "lbMobileModuleLabel")
        Me.ErrorProvider1.SetError(Me.lbMobileModuleLabel, resources.GetString("lbMobileModuleLabel.Error"))
        Me.lbMobileModuleLabel.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.lbMobileModuleLabel, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.lbMobileModuleLabel, CType(resources.GetObject("lbMobileModuleLabel.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.lbMobileModuleLabel, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.lbMobileModuleLabel, CType(resources.GetObject("lbMobileModuleLabel.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lbMobileModuleLabel, CType(resources.GetObject("lbMobileModuleLabel.IconPadding"), Integer))
        Me.lbMobileModuleLabel.Name = "lbMobileModuleLabel"
        Me.HelpProvider1.SetShowHelp(Me.lbMobileModuleLabel, CType(resources.GetObject("lbMobileModuleLabel.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.lbMobileModuleLabel, resources.GetString("lbMobileModuleLabel.ToolTip"))
        '
        'Label18
        '
        Me.Label18.AccessibleDescription = Nothing
        Me.Label18.AccessibleName = Nothing
        resources.ApplyResources(Me.Label18, "Label18")
        Me.ErrorProvider1.SetError(Me.Label18, resources.GetString("Label18.Error"))
        Me.Label18.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.Label18, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.Label18, CType(resources.GetObject("Label18.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.Label18, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.Label18, CType(resources.GetObject("Label18.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label18, CType(resources.GetObject("Label18.IconPadding"), Integer))
        Me.Label18.Name = "Label18"
        Me.HelpProvider1.SetShowHelp(Me.Label18, CType(resources.GetObject("Label18.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Label18, resources.GetString("Label18.ToolTip"))
        '
        'Label20
        '
        Me.Label20.AccessibleDescription = Nothing
        Me.Label20.AccessibleName = Nothing
        resources.ApplyResources(Me.Label20, "Label20")
        Me.ErrorProvider1.SetError(Me.Label20, resources.GetString("Label20.Error"))
        Me.Label20.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.Label20, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.Label20, CType(resources.GetObject("Label20.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.Label20, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.Label20, CType(resources.GetObject("Label20.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label20, CType(resources.GetObject("Label20.IconPadding"), Integer))
        Me.Label20.Name = "Label20"
        Me.HelpProvider1.SetShowHelp(Me.Label20, CType(resources.GetObject("Label20.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Label20, resources.GetString("Label20.ToolTip"))
        '
        'lblMobileTargetBaseID
        '
        Me.lblMobileTargetBaseID.AccessibleDescription = Nothing
        Me.lblMobileTargetBaseID.AccessibleName = Nothing
        resources.ApplyResources(Me.lblMobileTargetBaseID, "lblMobileTargetBaseID")
        Me.ErrorProvider1.SetError(Me.lblMobileTargetBaseID, resources.GetString("lblMobileTargetBaseID.Error"))
        Me.lblMobileTargetBaseID.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.lblMobileTargetBaseID, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.lblMobileTargetBaseID, CType(resources.GetObject("lblMobileTargetBaseID.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.lblMobileTargetBaseID, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.lblMobileTargetBaseID, CType(resources.GetObject("lblMobileTargetBaseID.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblMobileTargetBaseID, CType(resources.GetObject("lblMobileTargetBaseID.IconPadding"), Integer))
        Me.lblMobileTargetBaseID.Name = "lblMobileTargetBaseID"
        Me.HelpProvider1.SetShowHelp(Me.lblMobileTargetBaseID, CType(resources.GetObject("lblMobileTargetBaseID.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.lblMobileTargetBaseID, resources.GetString("lblMobileTargetBaseID.ToolTip"))
        '
        'lblMobileMode
        '
        Me.lblMobileMode.AccessibleDescription = Nothing
        Me.lblMobileMode.AccessibleName = Nothing
        resources.ApplyResources(Me.lblMobileMode, "lblMobileMode")
        Me.ErrorProvider1.SetError(Me.lblMobileMode, resources.GetString("lblMobileMode.Error"))
        Me.lblMobileMode.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.lblMobileMode, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.lblMobileMode, CType(resources.GetObject("lblMobileMode.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.lblMobileMode, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.lblMobileMode, CType(resources.GetObject("lblMobileMode.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblMobileMode, CType(resources.GetObject("lblMobileMode.IconPadding"), Integer))
        Me.lblMobileMode.Name = "lblMobileMode"
        Me.HelpProvider1.SetShowHelp(Me.lblMobileMode, CType(resources.GetObject("lblMobileMode.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.lblMobileMode, resources.GetString("lblMobileMode.ToolTip"))
        '
        'Label26
        '
        Me.Label26.AccessibleDescription = Nothing
        Me.Label26.AccessibleName = Nothing
        resources.ApplyResources(Me.Label26, "Label26")
        Me.ErrorProvider1.SetError(Me.Label26, resources.GetString("Label26.Error"))
        Me.Label26.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.Label26, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.Label26, CType(resources.GetObject("Label26.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.Label26, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.Label26, CType(resources.GetObject("Label26.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label26, CType(resources.GetObject("Label26.IconPadding"), Integer))
        Me.Label26.Name = "Label26"
        Me.HelpProvider1.SetShowHelp(Me.Label26, CType(resources.GetObject("Label26.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Label26, resources.GetString("Label26.ToolTip"))
        '
        'lblMobileModelNumber
        '
        Me.lblMobileModelNumber.AccessibleDescription = Nothing
        Me.lblMobileModelNumber.AccessibleName = Nothing
        resources.ApplyResources(Me.lblMobileModelNumber, "lblMobileModelNumber")
        Me.ErrorProvider1.SetError(Me.lblMobileModelNumber, resources.GetString("lblMobileModelNumber.Error"))
        Me.lblMobileModelNumber.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.lblMobileModelNumber, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.lblMobileModelNumber, CType(resources.GetObject("lblMobileModelNumber.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.lblMobileModelNumber, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.lblMobileModelNumber, CType(resources.GetObject("lblMobileModelNumber.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblMobileModelNumber, CType(resources.GetObject("lblMobileModelNumber.IconPadding"), Integer))
        Me.lblMobileModelNumber.Name = "lblMobileModelNumber"
        Me.HelpProvider1.SetShowHelp(Me.lblMobileModelNumber, CType(resources.GetObject("lblMobileModelNumber.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.lblMobileModelNumber, resources.GetString("lblMobileModelNumber.ToolTip"))
        '
        'Label30
        '
        Me.Label30.AccessibleDescription = Nothing
        Me.Label30.AccessibleName = Nothing
        resources.ApplyResources(Me.Label30, "Label30")
        Me.ErrorProvider1.SetError(Me.Label30, resources.GetString("Label30.Error"))
        Me.Label30.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.Label30, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.Label30, CType(resources.GetObject("Label30.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.Label30, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.Label30, CType(resources.GetObject("Label30.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label30, CType(resources.GetObject("Label30.IconPadding"), Integer))
        Me.Label30.Name = "Label30"
        Me.HelpProvider1.SetShowHelp(Me.Label30, CType(resources.GetObject("Label30.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Label30, resources.GetString("Label30.ToolTip"))
        '
        'lblMobileSerial
        '
        Me.lblMobileSerial.AccessibleDescription = Nothing
        Me.lblMobileSerial.AccessibleName = Nothing
        resources.ApplyResources(Me.lblMobileSerial, "lblMobileSerial")
        Me.ErrorProvider1.SetError(Me.lblMobileSerial, resources.GetString("lblMobileSerial.Error"))
        Me.lblMobileSerial.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.lblMobileSerial, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.lblMobileSerial, CType(resources.GetObject("lblMobileSerial.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.lblMobileSerial, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.lblMobileSerial, CType(resources.GetObject("lblMobileSerial.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblMobileSerial, CType(resources.GetObject("lblMobileSerial.IconPadding"), Integer))
        Me.lblMobileSerial.Name = "lblMobileSerial"
        Me.HelpProvider1.SetShowHelp(Me.lblMobileSerial, CType(resources.GetObject("lblMobileSerial.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.lblMobileSerial, resources.GetString("lblMobileSerial.ToolTip"))
        '
        'Label34
        '
        Me.Label34.AccessibleDescription = Nothing
        Me.Label34.AccessibleName = Nothing
        resources.ApplyResources(Me.Label34, "Label34")
        Me.ErrorProvider1.SetError(Me.Label34, resources.GetString("Label34.Error"))
        Me.Label34.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.Label34, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.Label34, CType(resources.GetObject("Label34.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.Label34, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.Label34, CType(resources.GetObject("Label34.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label34, CType(resources.GetObject("Label34.IconPadding"), Integer))
        Me.Label34.Name = "Label34"
        Me.HelpProvider1.SetShowHelp(Me.Label34, CType(resources.GetObject("Label34.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Label34, resources.GetString("Label34.ToolTip"))
        '
        'GridSpread
        '
        Me.GridSpread.AccessibleDescription = Nothing
        Me.GridSpread.AccessibleName = Nothing
        resources.ApplyResources(Me.GridSpread, "GridSpread")
        Me.GridSpread.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GridSpread.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.GridSpread, resources.GetString("GridSpread.Error"))
        Me.GridSpread.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.GridSpread, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.GridSpread, CType(resources.GetObject("GridSpread.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.GridSpread, Nothing)
        Me.ErrorProvider1.SetIconAlignment(Me.GridSpread, CType(resources.GetObject("GridSpread.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.GridSpread, CType(resources.GetObject("GridSpread.IconPadding"), Integer))
        Me.GridSpread.Name = "GridSpread"
        Me.GridSpread.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.GridSpread_Sheet1})
        Me.HelpProvider1.SetShowHelp(Me.GridSpread, CType(resources.GetObject("GridSpread.ShowHelp"), Boolean))
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GridSpread.TextTipAppearance = TipAppearance1
        Me.ToolTip1.SetToolTip(Me.GridSpread, resources.GetString("GridSpread.ToolTip"))
        '
        'GridSpread_Sheet1
        '
        Me.GridSpread_Sheet1.Reset()
        Me.GridSpread_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.GridSpread_Sheet1.ColumnCount = 11
        Me.GridSpread_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Gauge Model"
        Me.GridSpread_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Gauge Label"
        Me.GridSpread_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Serial #"
        Me.GridSpread_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Association"
        Me.GridSpread_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Offset (x/y)"
        Me.GridSpread_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Span (x/y)"
        Me.GridSpread_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "LO CAL (x/y)"
        Me.GridSpread_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "HIGH CAL (x/y)"
        Me.GridSpread_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "ZERO CAL (x/y)"
        Me.GridSpread_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "(mm / Inches)"
        Me.GridSpread_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Invert (+ / -)"
        Me.GridSpread_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.GridSpread_Sheet1.Columns.Get(0).Label = "Gauge Model"
        Me.GridSpread_Sheet1.Columns.Get(0).Width = 119.0!
        Me.GridSpread_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.GridSpread_Sheet1.Columns.Get(1).Label = "Gauge Label"
        Me.GridSpread_Sheet1.Columns.Get(1).Width = 133.0!
        Me.GridSpread_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.GridSpread_Sheet1.Columns.Get(2).Label = "Serial #"
        Me.GridSpread_Sheet1.Columns.Get(2).Width = 98.0!
        Me.GridSpread_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.GridSpread_Sheet1.Columns.Get(3).Label = "Association"
        Me.GridSpread_Sheet1.Columns.Get(3).Width = 91.0!
        Me.GridSpread_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.GridSpread_Sheet1.Columns.Get(4).Label = "Offset (x/y)"
        Me.GridSpread_Sheet1.Columns.Get(4).Width = 86.0!
        Me.GridSpread_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.GridSpread_Sheet1.Columns.Get(5).Label = "Span (x/y)"
        Me.GridSpread_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.GridSpread_Sheet1.Columns.Get(6).Label = "LO CAL (x/y)"
        Me.GridSpread_Sheet1.Columns.Get(6).Width = 80.0!
        Me.GridSpread_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.GridSpread_Sheet1.Columns.Get(7).Label = "HIGH CAL (x/y)"
        Me.GridSpread_Sheet1.Columns.Get(7).Width = 88.0!
        Me.GridSpread_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.GridSpread_Sheet1.Columns.Get(8).Label = "ZERO CAL (x/y)"
        Me.GridSpread_Sheet1.Columns.Get(8).Width = 93.0!
        Me.GridSpread_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.GridSpread_Sheet1.Columns.Get(9).Label = "(mm / Inches)"
        Me.GridSpread_Sheet1.Columns.Get(9).Width = 86.0!
        Me.GridSpread_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.GridSpread_Sheet1.Columns.Get(10).Label = "Invert (+ / -)"
        Me.GridSpread_Sheet1.Columns.Get(10).Width = 75.0!
        Me.GridSpread_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.GridSpread_Sheet1.SheetName = "Sheet1"
        Me.GridSpread_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'tmrDiscover
        '
        Me.tmrDiscover.Interval = 4000
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AccessibleDescription = Nothing
        Me.PrintPreviewDialog1.AccessibleName = Nothing
        resources.ApplyResources(Me.PrintPreviewDialog1, "PrintPreviewDialog1")
        Me.PrintPreviewDialog1.BackgroundImage = Nothing
        Me.PrintPreviewDialog1.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me.PrintPreviewDialog1, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me.PrintPreviewDialog1, CType(resources.GetObject("PrintPreviewDialog1.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me.PrintPreviewDialog1, Nothing)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.HelpProvider1.SetShowHelp(Me.PrintPreviewDialog1, CType(resources.GetObject("PrintPreviewDialog1.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.PrintPreviewDialog1, resources.GetString("PrintPreviewDialog1.ToolTip"))
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = Nothing
        '
        'dlgPrint
        '
        Me.dlgPrint.UseEXDialog = True
        '
        'WirelessButtons
        '
        Me.WirelessButtons.ImageStream = CType(resources.GetObject("WirelessButtons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.WirelessButtons.TransparentColor = System.Drawing.Color.Transparent
        Me.WirelessButtons.Images.SetKeyName(0, "Delete")
        '
        'SVFileDlg
        '
        resources.ApplyResources(Me.SVFileDlg, "SVFileDlg")
        '
        'frmSearch
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.GrpSoftwareSettings)
        Me.Controls.Add(Me.TabBaseStation)
        Me.Controls.Add(Me.ConnectionStatus)
        Me.Controls.Add(Me.progressbar)
        Me.Controls.Add(Me.GridPanel)
        Me.Controls.Add(Me.btnDiscover)
        Me.Font = Nothing
        Me.HelpProvider1.SetHelpKeyword(Me, Nothing)
        Me.HelpProvider1.SetHelpNavigator(Me, CType(resources.GetObject("$this.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider1.SetHelpString(Me, Nothing)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "frmSearch"
        Me.HelpProvider1.SetShowHelp(Me, CType(resources.GetObject("$this.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ConnectionStatus.ResumeLayout(False)
        Me.ConnectionStatus.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GridPanel.ResumeLayout(False)
        Me.GridPanel.PerformLayout()
        Me.GrpSoftwareSettings.ResumeLayout(False)
        Me.GrpSoftwareSettings.PerformLayout()
        Me.TabBaseStation.ResumeLayout(False)
        Me.TabBaseSetup.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.grpCommunicationProtocol.ResumeLayout(False)
        Me.grpGlobalOutput.ResumeLayout(False)
        Me.grpGlobalOutput.PerformLayout()
        Me.grpCOMPort.ResumeLayout(False)
        Me.grpCOMPort.PerformLayout()
        Me.grpHandshaking.ResumeLayout(False)
        Me.grpHandshaking.PerformLayout()
        Me.grpStopBits.ResumeLayout(False)
        Me.grpStopBits.PerformLayout()
        Me.grpDataBits.ResumeLayout(False)
        Me.grpDataBits.PerformLayout()
        Me.grpParity.ResumeLayout(False)
        Me.grpParity.PerformLayout()
        Me.grpBaudRate.ResumeLayout(False)
        Me.grpBaudRate.PerformLayout()
        Me.grpBaseStation.ResumeLayout(False)
        Me.grpBaseStation.PerformLayout()
        Me.TabWirelessSetup.ResumeLayout(False)
        Me.TabWirelessSetup.PerformLayout()
        Me.PnlControls.ResumeLayout(False)
        Me.grpWirelessDeviceInformation.ResumeLayout(False)
        Me.grpWirelessDeviceInformation.PerformLayout()
        CType(Me.GridSpread, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridSpread_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
