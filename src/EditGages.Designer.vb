Partial Class EditGages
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
        Dim CheckBoxCellType2 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditGages))
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.mnuSubOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuImportGWHIZFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExportGWHIZFile = New System.Windows.Forms.ToolStripMenuItem
        Me.ReadPort = New System.Windows.Forms.Timer(Me.components)
        Me.ErrWarning = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.trmReadings = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.TabSGGages = New System.Windows.Forms.TabPage()
        Me.GrpDualSGCal_Axis_B = New System.Windows.Forms.GroupBox()
        Me.rdoAxis_B_CALZERO = New System.Windows.Forms.RadioButton()
        Me.rdoAxis_B_CALHI = New System.Windows.Forms.RadioButton()
        Me.rdoAxis_B_CALLO = New System.Windows.Forms.RadioButton()
        Me.grpBatteryLevel_SealGap = New System.Windows.Forms.GroupBox()
        Me.picBatteryLevels_SG = New System.Windows.Forms.PictureBox()
        Me.lblBatteryLevel_SealGap = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.rdoSGNormal = New System.Windows.Forms.RadioButton()
        Me.rdoZeroPosition = New System.Windows.Forms.RadioButton()
        Me.grpTestWindow = New System.Windows.Forms.GroupBox()
        Me.lblAxis_B = New System.Windows.Forms.Label()
        Me.lblAxis_A = New System.Windows.Forms.Label()
        Me.lblLiveReadings2 = New System.Windows.Forms.Label()
        Me.lblLiveReadings = New System.Windows.Forms.Label()
        Me.btnSample = New System.Windows.Forms.Button()
        Me.grpMaster = New System.Windows.Forms.GroupBox()
        Me.rdoCALZERO = New System.Windows.Forms.RadioButton()
        Me.rdoCALLO = New System.Windows.Forms.RadioButton()
        Me.rdoCALHI = New System.Windows.Forms.RadioButton()
        Me.grpGaugeConfirgurations = New System.Windows.Forms.GroupBox()
        Me.GrpSGDualInvertSignB_Axis = New System.Windows.Forms.GroupBox()
        Me.rdoInvert_B_Axis_Neg = New System.Windows.Forms.RadioButton()
        Me.rdoInvert_B_Axis_Plus = New System.Windows.Forms.RadioButton()
        Me.lblInvertSGDualB_Axis = New System.Windows.Forms.Label()
        Me.txtOffsetSGB = New System.Windows.Forms.TextBox()
        Me.lblOffsetSGB = New System.Windows.Forms.Label()
        Me.txtWGID = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtGageTimeOut = New System.Windows.Forms.TextBox()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.chkPushReverse = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rdoPositiveSign = New System.Windows.Forms.RadioButton()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.rdoNegativeSign = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.rdoAudioON = New System.Windows.Forms.RadioButton()
        Me.rdoAudioOFF = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rdoUnitMM = New System.Windows.Forms.RadioButton()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.rdoUnitInches = New System.Windows.Forms.RadioButton()
        Me.txtGaugeModel = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtOffset = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtSpan = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtGaugeLabel = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.Tab200Probe = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.rdoNormal = New System.Windows.Forms.RadioButton()
        Me.rdoProbeZEROPosition = New System.Windows.Forms.RadioButton()
        Me.grpProbeTestWindow = New System.Windows.Forms.GroupBox()
        Me.lblLiveProbeReadings = New System.Windows.Forms.Label()
        Me.btn200Sample = New System.Windows.Forms.Button()
        Me.grpProbeMaster = New System.Windows.Forms.GroupBox()
        Me.rdoProbeCALZERO = New System.Windows.Forms.RadioButton()
        Me.rdoProbeCALLO = New System.Windows.Forms.RadioButton()
        Me.rdoProbeCALHI = New System.Windows.Forms.RadioButton()
        Me.grpProbeConfiguration = New System.Windows.Forms.GroupBox()
        Me.txtProbeWGID = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtProbeTimeOut = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnProbeUpdate = New System.Windows.Forms.Button()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.rdoProbePositiveSign = New System.Windows.Forms.RadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.rdoProbeNegativeSign = New System.Windows.Forms.RadioButton()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.rdoProbeAudioON = New System.Windows.Forms.RadioButton()
        Me.rdoProbeAudioOFF = New System.Windows.Forms.RadioButton()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.rdoProbeUnitMM = New System.Windows.Forms.RadioButton()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.rdoProbeUnitInches = New System.Windows.Forms.RadioButton()
        Me.txtProbeModel = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtProbeOffset = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtProbeSpan = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtProbeLabel = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TabTPProbe = New System.Windows.Forms.TabPage()
        Me.grpBatteryLevel_TP = New System.Windows.Forms.GroupBox()
        Me.picBatteryLevels_TP = New System.Windows.Forms.PictureBox()
        Me.lblBatteryLevel_TP = New System.Windows.Forms.Label()
        Me.grpTPBXisMaster = New System.Windows.Forms.GroupBox()
        Me.rdoTPBCALLO = New System.Windows.Forms.RadioButton()
        Me.rdoTPBCALHI = New System.Windows.Forms.RadioButton()
        Me.gprTP_A_B_Axis_Mastered = New System.Windows.Forms.GroupBox()
        Me.rdoTPNormal = New System.Windows.Forms.RadioButton()
        Me.rdoTPZeroPosition = New System.Windows.Forms.RadioButton()
        Me.grpTPTestWindow = New System.Windows.Forms.GroupBox()
        Me.lblLiveReadingCalc = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.lblLiveReadingsB = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lblLiveReadingsA = New System.Windows.Forms.Label()
        Me.btnTPSample = New System.Windows.Forms.Button()
        Me.grpTPAxisMaster = New System.Windows.Forms.GroupBox()
        Me.rdoTPACALLO = New System.Windows.Forms.RadioButton()
        Me.rdoTPACALHI = New System.Windows.Forms.RadioButton()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.chkTPCalcActive = New System.Windows.Forms.CheckBox()
        Me.txtTPBSpan = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.rdoTPPositiveSign_B = New System.Windows.Forms.RadioButton()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.rdoTPNegativeSign_B = New System.Windows.Forms.RadioButton()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtTPOffsetB = New System.Windows.Forms.TextBox()
        Me.txtTPWGID = New System.Windows.Forms.TextBox()
        Me.btnTPUpdate = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtTPTimeOut = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.rdoTPPositiveSign_A = New System.Windows.Forms.RadioButton()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.rdoTPNegativeSign_A = New System.Windows.Forms.RadioButton()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.rdoTPAudioON = New System.Windows.Forms.RadioButton()
        Me.rdoTPAudioOFF = New System.Windows.Forms.RadioButton()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.rdoTPUnitsMM = New System.Windows.Forms.RadioButton()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.rdoTPUnitInches = New System.Windows.Forms.RadioButton()
        Me.txtTPModel = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtTPOffsetA = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtTPASpan = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtTPLabel = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Tab241Gauge = New System.Windows.Forms.TabPage()
        Me.grpBatteryLevel_241 = New System.Windows.Forms.GroupBox()
        Me.picBatteryLevels_241 = New System.Windows.Forms.PictureBox()
        Me.lblBatteryLevel_241 = New System.Windows.Forms.Label()
        Me.grpGAPMaster = New System.Windows.Forms.GroupBox()
        Me.rdoGAPCALMaster = New System.Windows.Forms.RadioButton()
        Me.rdoGapCALLO = New System.Windows.Forms.RadioButton()
        Me.rdoGAPCALHI = New System.Windows.Forms.RadioButton()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.rdoFGNormal = New System.Windows.Forms.RadioButton()
        Me.rdoFGZeroPosition = New System.Windows.Forms.RadioButton()
        Me.grpFGTestWindow = New System.Windows.Forms.GroupBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.lblLiveReadingsGap = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.lblLiveReadingsFlush = New System.Windows.Forms.Label()
        Me.btnFGSample = New System.Windows.Forms.Button()
        Me.grpFlushMaster = New System.Windows.Forms.GroupBox()
        Me.rdoFlushCALMaster = New System.Windows.Forms.RadioButton()
        Me.rdoFlushCALLO = New System.Windows.Forms.RadioButton()
        Me.rdoFlushCALHI = New System.Windows.Forms.RadioButton()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.rdoGapPositiveSign = New System.Windows.Forms.RadioButton()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.rdoGapNegativeSign = New System.Windows.Forms.RadioButton()
        Me.txtFlushSpan = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtOffsetGap = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtFGWGID = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.btnFGUpdate = New System.Windows.Forms.Button()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtFGTimeOut = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.rdoFlushPositiveSign = New System.Windows.Forms.RadioButton()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.rdoFlushNegativeSign = New System.Windows.Forms.RadioButton()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.rdoFGAudioON = New System.Windows.Forms.RadioButton()
        Me.rdoFGAudioOff = New System.Windows.Forms.RadioButton()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.rdoFGUnitsMM = New System.Windows.Forms.RadioButton()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.rdoFGUnitInches = New System.Windows.Forms.RadioButton()
        Me.txtFGModel = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtOffsetFlush = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtGapSpan = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtFGLabel = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.TabGWHIZ = New System.Windows.Forms.TabPage()
        Me.btnDownloadCurve = New System.Windows.Forms.Button()
        Me.btnLoadDefaults = New System.Windows.Forms.Button()
        Me.btnLoadModels = New System.Windows.Forms.Button()
        Me.btnFirmwareUpdate = New System.Windows.Forms.Button()
        Me.btnUpdateGWHIZParameters = New System.Windows.Forms.Button()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GridSpread = New FarPoint.Win.Spread.FpSpread()
        Me.gridGages = New FarPoint.Win.Spread.SheetView()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.lblDescriptionText = New System.Windows.Forms.Label()
        Me.chkDescriptionText = New System.Windows.Forms.CheckBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.lblGWHIZ_Firmware_Version = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.chkSendGWHIZTime = New System.Windows.Forms.CheckBox()
        Me.chkSendGWHIZWork = New System.Windows.Forms.CheckBox()
        Me.chkSendGWHIZForce = New System.Windows.Forms.CheckBox()
        Me.chkSendGWHIZVel = New System.Windows.Forms.CheckBox()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.chkDisplayGWHIZTime = New System.Windows.Forms.CheckBox()
        Me.chkDisplayGWHIZWork = New System.Windows.Forms.CheckBox()
        Me.chkDisplayGWHIZForce = New System.Windows.Forms.CheckBox()
        Me.chkDisplayGWHIZVel = New System.Windows.Forms.CheckBox()
        Me.btnUpdateGWHIZParameters_2 = New System.Windows.Forms.Button()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.cmbForce = New System.Windows.Forms.ComboBox()
        Me.cmbParameters = New System.Windows.Forms.ComboBox()
        Me.cmbVelunits = New System.Windows.Forms.ComboBox()
        Me.txtIDGWHIZ = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.txtTimeOutGWHIZ = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txtGageModelGWHIZ = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.txtGageLabelGWHIZ = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.lblCALNotice = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ConnectionStatus = New System.Windows.Forms.StatusStrip()
        Me.WirelessGageSetupMode = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ErrWarningGrid = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnufill = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProgressBarGWHIZUPload = New System.Windows.Forms.ProgressBar()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.ErrWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabSGGages.SuspendLayout()
        Me.GrpDualSGCal_Axis_B.SuspendLayout()
        Me.grpBatteryLevel_SealGap.SuspendLayout()
        CType(Me.picBatteryLevels_SG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.grpTestWindow.SuspendLayout()
        Me.grpMaster.SuspendLayout()
        Me.grpGaugeConfirgurations.SuspendLayout()
        Me.GrpSGDualInvertSignB_Axis.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.Tab200Probe.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.grpProbeTestWindow.SuspendLayout()
        Me.grpProbeMaster.SuspendLayout()
        Me.grpProbeConfiguration.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.TabTPProbe.SuspendLayout()
        Me.grpBatteryLevel_TP.SuspendLayout()
        CType(Me.picBatteryLevels_TP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTPBXisMaster.SuspendLayout()
        Me.gprTP_A_B_Axis_Mastered.SuspendLayout()
        Me.grpTPTestWindow.SuspendLayout()
        Me.grpTPAxisMaster.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.Tab241Gauge.SuspendLayout()
        Me.grpBatteryLevel_241.SuspendLayout()
        CType(Me.picBatteryLevels_241, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpGAPMaster.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.grpFGTestWindow.SuspendLayout()
        Me.grpFlushMaster.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.TabGWHIZ.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.GridSpread, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridGages, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.ConnectionStatus.SuspendLayout()
        CType(Me.ErrWarningGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSubOptions})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'mnuSubOptions
        '
        Me.mnuSubOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuImportGWHIZFile, Me.mnuExportGWHIZFile})
        resources.ApplyResources(Me.mnuSubOptions, "mnuSubOptions")
        Me.mnuSubOptions.Name = "mnuSubOptions"
        '
        'mnuImportGWHIZFile
        '
        Me.mnuImportGWHIZFile.Name = "mnuImportGWHIZFile"
        resources.ApplyResources(Me.mnuImportGWHIZFile, "mnuImportGWHIZFile")
        '
        'mnuExportGWHIZFile
        '
        Me.mnuExportGWHIZFile.Name = "mnuExportGWHIZFile"
        resources.ApplyResources(Me.mnuExportGWHIZFile, "mnuExportGWHIZFile")
        '
        'ReadPort
        '
        Me.ReadPort.Interval = 1000
        '
        'ErrWarning
        '
        Me.ErrWarning.ContainerControl = Me
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Battery - Full 32x32.ico")
        Me.ImageList1.Images.SetKeyName(1, "Battery - OK 32x32.ico")
        Me.ImageList1.Images.SetKeyName(2, "Battery - Low 32x32.ico")
        Me.ImageList1.Images.SetKeyName(3, "Battery - Error 32x32.ico")
        '
        'trmReadings
        '
        Me.trmReadings.Interval = 1000
        '
        'TabSGGages
        '
        Me.TabSGGages.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TabSGGages.Controls.Add(Me.GrpDualSGCal_Axis_B)
        Me.TabSGGages.Controls.Add(Me.grpBatteryLevel_SealGap)
        Me.TabSGGages.Controls.Add(Me.GroupBox4)
        Me.TabSGGages.Controls.Add(Me.grpTestWindow)
        Me.TabSGGages.Controls.Add(Me.btnSample)
        Me.TabSGGages.Controls.Add(Me.grpMaster)
        Me.TabSGGages.Controls.Add(Me.grpGaugeConfirgurations)
        resources.ApplyResources(Me.TabSGGages, "TabSGGages")
        Me.TabSGGages.Name = "TabSGGages"
        Me.TabSGGages.UseVisualStyleBackColor = True
        '
        'GrpDualSGCal_Axis_B
        '
        Me.GrpDualSGCal_Axis_B.Controls.Add(Me.rdoAxis_B_CALZERO)
        Me.GrpDualSGCal_Axis_B.Controls.Add(Me.rdoAxis_B_CALHI)
        Me.GrpDualSGCal_Axis_B.Controls.Add(Me.rdoAxis_B_CALLO)
        resources.ApplyResources(Me.GrpDualSGCal_Axis_B, "GrpDualSGCal_Axis_B")
        Me.GrpDualSGCal_Axis_B.Name = "GrpDualSGCal_Axis_B"
        Me.GrpDualSGCal_Axis_B.TabStop = False
        '
        'rdoAxis_B_CALZERO
        '
        resources.ApplyResources(Me.rdoAxis_B_CALZERO, "rdoAxis_B_CALZERO")
        Me.rdoAxis_B_CALZERO.Name = "rdoAxis_B_CALZERO"
        Me.rdoAxis_B_CALZERO.TabStop = True
        Me.rdoAxis_B_CALZERO.UseVisualStyleBackColor = True
        '
        'rdoAxis_B_CALHI
        '
        resources.ApplyResources(Me.rdoAxis_B_CALHI, "rdoAxis_B_CALHI")
        Me.rdoAxis_B_CALHI.Name = "rdoAxis_B_CALHI"
        Me.rdoAxis_B_CALHI.TabStop = True
        Me.rdoAxis_B_CALHI.UseVisualStyleBackColor = True
        '
        'rdoAxis_B_CALLO
        '
        resources.ApplyResources(Me.rdoAxis_B_CALLO, "rdoAxis_B_CALLO")
        Me.rdoAxis_B_CALLO.Name = "rdoAxis_B_CALLO"
        Me.rdoAxis_B_CALLO.TabStop = True
        Me.rdoAxis_B_CALLO.UseVisualStyleBackColor = True
        '
        'grpBatteryLevel_SealGap
        '
        Me.grpBatteryLevel_SealGap.Controls.Add(Me.picBatteryLevels_SG)
        Me.grpBatteryLevel_SealGap.Controls.Add(Me.lblBatteryLevel_SealGap)
        resources.ApplyResources(Me.grpBatteryLevel_SealGap, "grpBatteryLevel_SealGap")
        Me.grpBatteryLevel_SealGap.Name = "grpBatteryLevel_SealGap"
        Me.grpBatteryLevel_SealGap.TabStop = False
        '
        'picBatteryLevels_SG
        '
        resources.ApplyResources(Me.picBatteryLevels_SG, "picBatteryLevels_SG")
        Me.picBatteryLevels_SG.Name = "picBatteryLevels_SG"
        Me.picBatteryLevels_SG.TabStop = False
        '
        'lblBatteryLevel_SealGap
        '
        resources.ApplyResources(Me.lblBatteryLevel_SealGap, "lblBatteryLevel_SealGap")
        Me.lblBatteryLevel_SealGap.Name = "lblBatteryLevel_SealGap"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.rdoSGNormal)
        Me.GroupBox4.Controls.Add(Me.rdoZeroPosition)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'rdoSGNormal
        '
        resources.ApplyResources(Me.rdoSGNormal, "rdoSGNormal")
        Me.rdoSGNormal.Name = "rdoSGNormal"
        Me.rdoSGNormal.TabStop = True
        Me.rdoSGNormal.UseVisualStyleBackColor = True
        '
        'rdoZeroPosition
        '
        resources.ApplyResources(Me.rdoZeroPosition, "rdoZeroPosition")
        Me.rdoZeroPosition.Name = "rdoZeroPosition"
        Me.rdoZeroPosition.TabStop = True
        Me.rdoZeroPosition.UseVisualStyleBackColor = True
        '
        'grpTestWindow
        '
        Me.grpTestWindow.Controls.Add(Me.lblAxis_B)
        Me.grpTestWindow.Controls.Add(Me.lblAxis_A)
        Me.grpTestWindow.Controls.Add(Me.lblLiveReadings2)
        Me.grpTestWindow.Controls.Add(Me.lblLiveReadings)
        resources.ApplyResources(Me.grpTestWindow, "grpTestWindow")
        Me.grpTestWindow.Name = "grpTestWindow"
        Me.grpTestWindow.TabStop = False
        '
        'lblAxis_B
        '
        resources.ApplyResources(Me.lblAxis_B, "lblAxis_B")
        Me.lblAxis_B.Name = "lblAxis_B"
        '
        'lblAxis_A
        '
        resources.ApplyResources(Me.lblAxis_A, "lblAxis_A")
        Me.lblAxis_A.Name = "lblAxis_A"
        '
        'lblLiveReadings2
        '
        resources.ApplyResources(Me.lblLiveReadings2, "lblLiveReadings2")
        Me.lblLiveReadings2.Name = "lblLiveReadings2"
        '
        'lblLiveReadings
        '
        resources.ApplyResources(Me.lblLiveReadings, "lblLiveReadings")
        Me.lblLiveReadings.Name = "lblLiveReadings"
        '
        'btnSample
        '
        Me.btnSample.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.btnSample, "btnSample")
        Me.btnSample.Name = "btnSample"
        Me.btnSample.UseVisualStyleBackColor = False
        '
        'grpMaster
        '
        Me.grpMaster.Controls.Add(Me.rdoCALZERO)
        Me.grpMaster.Controls.Add(Me.rdoCALLO)
        Me.grpMaster.Controls.Add(Me.rdoCALHI)
        resources.ApplyResources(Me.grpMaster, "grpMaster")
        Me.grpMaster.Name = "grpMaster"
        Me.grpMaster.TabStop = False
        '
        'rdoCALZERO
        '
        resources.ApplyResources(Me.rdoCALZERO, "rdoCALZERO")
        Me.rdoCALZERO.Name = "rdoCALZERO"
        Me.rdoCALZERO.TabStop = True
        Me.rdoCALZERO.UseVisualStyleBackColor = True
        '
        'rdoCALLO
        '
        resources.ApplyResources(Me.rdoCALLO, "rdoCALLO")
        Me.rdoCALLO.Name = "rdoCALLO"
        Me.rdoCALLO.TabStop = True
        Me.rdoCALLO.UseVisualStyleBackColor = True
        '
        'rdoCALHI
        '
        resources.ApplyResources(Me.rdoCALHI, "rdoCALHI")
        Me.rdoCALHI.Name = "rdoCALHI"
        Me.rdoCALHI.TabStop = True
        Me.rdoCALHI.UseVisualStyleBackColor = True
        '
        'grpGaugeConfirgurations
        '
        Me.grpGaugeConfirgurations.Controls.Add(Me.GrpSGDualInvertSignB_Axis)
        Me.grpGaugeConfirgurations.Controls.Add(Me.txtOffsetSGB)
        Me.grpGaugeConfirgurations.Controls.Add(Me.lblOffsetSGB)
        Me.grpGaugeConfirgurations.Controls.Add(Me.txtWGID)
        Me.grpGaugeConfirgurations.Controls.Add(Me.Label4)
        Me.grpGaugeConfirgurations.Controls.Add(Me.Label3)
        Me.grpGaugeConfirgurations.Controls.Add(Me.txtGageTimeOut)
        Me.grpGaugeConfirgurations.Controls.Add(Me.btnUpdate)
        Me.grpGaugeConfirgurations.Controls.Add(Me.chkPushReverse)
        Me.grpGaugeConfirgurations.Controls.Add(Me.Label1)
        Me.grpGaugeConfirgurations.Controls.Add(Me.GroupBox3)
        Me.grpGaugeConfirgurations.Controls.Add(Me.GroupBox2)
        Me.grpGaugeConfirgurations.Controls.Add(Me.GroupBox1)
        Me.grpGaugeConfirgurations.Controls.Add(Me.txtGaugeModel)
        Me.grpGaugeConfirgurations.Controls.Add(Me.Label2)
        Me.grpGaugeConfirgurations.Controls.Add(Me.txtOffset)
        Me.grpGaugeConfirgurations.Controls.Add(Me.Label31)
        Me.grpGaugeConfirgurations.Controls.Add(Me.txtSpan)
        Me.grpGaugeConfirgurations.Controls.Add(Me.Label28)
        Me.grpGaugeConfirgurations.Controls.Add(Me.txtGaugeLabel)
        Me.grpGaugeConfirgurations.Controls.Add(Me.Label27)
        resources.ApplyResources(Me.grpGaugeConfirgurations, "grpGaugeConfirgurations")
        Me.grpGaugeConfirgurations.Name = "grpGaugeConfirgurations"
        Me.grpGaugeConfirgurations.TabStop = False
        '
        'GrpSGDualInvertSignB_Axis
        '
        Me.GrpSGDualInvertSignB_Axis.Controls.Add(Me.rdoInvert_B_Axis_Neg)
        Me.GrpSGDualInvertSignB_Axis.Controls.Add(Me.rdoInvert_B_Axis_Plus)
        Me.GrpSGDualInvertSignB_Axis.Controls.Add(Me.lblInvertSGDualB_Axis)
        resources.ApplyResources(Me.GrpSGDualInvertSignB_Axis, "GrpSGDualInvertSignB_Axis")
        Me.GrpSGDualInvertSignB_Axis.Name = "GrpSGDualInvertSignB_Axis"
        Me.GrpSGDualInvertSignB_Axis.TabStop = False
        '
        'rdoInvert_B_Axis_Neg
        '
        resources.ApplyResources(Me.rdoInvert_B_Axis_Neg, "rdoInvert_B_Axis_Neg")
        Me.rdoInvert_B_Axis_Neg.Name = "rdoInvert_B_Axis_Neg"
        Me.rdoInvert_B_Axis_Neg.TabStop = True
        Me.rdoInvert_B_Axis_Neg.UseVisualStyleBackColor = True
        '
        'rdoInvert_B_Axis_Plus
        '
        resources.ApplyResources(Me.rdoInvert_B_Axis_Plus, "rdoInvert_B_Axis_Plus")
        Me.rdoInvert_B_Axis_Plus.Name = "rdoInvert_B_Axis_Plus"
        Me.rdoInvert_B_Axis_Plus.TabStop = True
        Me.rdoInvert_B_Axis_Plus.UseVisualStyleBackColor = True
        '
        'lblInvertSGDualB_Axis
        '
        resources.ApplyResources(Me.lblInvertSGDualB_Axis, "lblInvertSGDualB_Axis")
        Me.lblInvertSGDualB_Axis.Name = "lblInvertSGDualB_Axis"
        '
        'txtOffsetSGB
        '
        resources.ApplyResources(Me.txtOffsetSGB, "txtOffsetSGB")
        Me.txtOffsetSGB.Name = "txtOffsetSGB"
        '
        'lblOffsetSGB
        '
        resources.ApplyResources(Me.lblOffsetSGB, "lblOffsetSGB")
        Me.lblOffsetSGB.Name = "lblOffsetSGB"
        '
        'txtWGID
        '
        resources.ApplyResources(Me.txtWGID, "txtWGID")
        Me.txtWGID.Name = "txtWGID"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtGageTimeOut
        '
        resources.ApplyResources(Me.txtGageTimeOut, "txtGageTimeOut")
        Me.txtGageTimeOut.Name = "txtGageTimeOut"
        '
        'btnUpdate
        '
        Me.btnUpdate.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.btnUpdate, "btnUpdate")
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.UseVisualStyleBackColor = False
        '
        'chkPushReverse
        '
        resources.ApplyResources(Me.chkPushReverse, "chkPushReverse")
        Me.chkPushReverse.Name = "chkPushReverse"
        Me.chkPushReverse.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rdoPositiveSign)
        Me.GroupBox3.Controls.Add(Me.Label34)
        Me.GroupBox3.Controls.Add(Me.rdoNegativeSign)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'rdoPositiveSign
        '
        resources.ApplyResources(Me.rdoPositiveSign, "rdoPositiveSign")
        Me.rdoPositiveSign.Name = "rdoPositiveSign"
        Me.rdoPositiveSign.UseVisualStyleBackColor = True
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'rdoNegativeSign
        '
        resources.ApplyResources(Me.rdoNegativeSign, "rdoNegativeSign")
        Me.rdoNegativeSign.Name = "rdoNegativeSign"
        Me.rdoNegativeSign.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label35)
        Me.GroupBox2.Controls.Add(Me.rdoAudioON)
        Me.GroupBox2.Controls.Add(Me.rdoAudioOFF)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        '
        'rdoAudioON
        '
        resources.ApplyResources(Me.rdoAudioON, "rdoAudioON")
        Me.rdoAudioON.Name = "rdoAudioON"
        Me.rdoAudioON.UseVisualStyleBackColor = True
        '
        'rdoAudioOFF
        '
        resources.ApplyResources(Me.rdoAudioOFF, "rdoAudioOFF")
        Me.rdoAudioOFF.Name = "rdoAudioOFF"
        Me.rdoAudioOFF.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdoUnitMM)
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.rdoUnitInches)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'rdoUnitMM
        '
        resources.ApplyResources(Me.rdoUnitMM, "rdoUnitMM")
        Me.rdoUnitMM.Name = "rdoUnitMM"
        Me.rdoUnitMM.UseVisualStyleBackColor = True
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'rdoUnitInches
        '
        resources.ApplyResources(Me.rdoUnitInches, "rdoUnitInches")
        Me.rdoUnitInches.Name = "rdoUnitInches"
        Me.rdoUnitInches.UseVisualStyleBackColor = True
        '
        'txtGaugeModel
        '
        resources.ApplyResources(Me.txtGaugeModel, "txtGaugeModel")
        Me.txtGaugeModel.Name = "txtGaugeModel"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtOffset
        '
        resources.ApplyResources(Me.txtOffset, "txtOffset")
        Me.txtOffset.Name = "txtOffset"
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        '
        'txtSpan
        '
        resources.ApplyResources(Me.txtSpan, "txtSpan")
        Me.txtSpan.Name = "txtSpan"
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        '
        'txtGaugeLabel
        '
        resources.ApplyResources(Me.txtGaugeLabel, "txtGaugeLabel")
        Me.txtGaugeLabel.Name = "txtGaugeLabel"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'TabControl1
        '
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Controls.Add(Me.TabSGGages)
        Me.TabControl1.Controls.Add(Me.Tab200Probe)
        Me.TabControl1.Controls.Add(Me.TabTPProbe)
        Me.TabControl1.Controls.Add(Me.Tab241Gauge)
        Me.TabControl1.Controls.Add(Me.TabGWHIZ)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'Tab200Probe
        '
        Me.Tab200Probe.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Tab200Probe.Controls.Add(Me.GroupBox5)
        Me.Tab200Probe.Controls.Add(Me.grpProbeTestWindow)
        Me.Tab200Probe.Controls.Add(Me.btn200Sample)
        Me.Tab200Probe.Controls.Add(Me.grpProbeMaster)
        Me.Tab200Probe.Controls.Add(Me.grpProbeConfiguration)
        resources.ApplyResources(Me.Tab200Probe, "Tab200Probe")
        Me.Tab200Probe.Name = "Tab200Probe"
        Me.Tab200Probe.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.rdoNormal)
        Me.GroupBox5.Controls.Add(Me.rdoProbeZEROPosition)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'rdoNormal
        '
        resources.ApplyResources(Me.rdoNormal, "rdoNormal")
        Me.rdoNormal.Name = "rdoNormal"
        Me.rdoNormal.TabStop = True
        Me.rdoNormal.UseVisualStyleBackColor = True
        '
        'rdoProbeZEROPosition
        '
        resources.ApplyResources(Me.rdoProbeZEROPosition, "rdoProbeZEROPosition")
        Me.rdoProbeZEROPosition.Name = "rdoProbeZEROPosition"
        Me.rdoProbeZEROPosition.TabStop = True
        Me.rdoProbeZEROPosition.UseVisualStyleBackColor = True
        '
        'grpProbeTestWindow
        '
        Me.grpProbeTestWindow.Controls.Add(Me.lblLiveProbeReadings)
        resources.ApplyResources(Me.grpProbeTestWindow, "grpProbeTestWindow")
        Me.grpProbeTestWindow.Name = "grpProbeTestWindow"
        Me.grpProbeTestWindow.TabStop = False
        '
        'lblLiveProbeReadings
        '
        resources.ApplyResources(Me.lblLiveProbeReadings, "lblLiveProbeReadings")
        Me.lblLiveProbeReadings.Name = "lblLiveProbeReadings"
        '
        'btn200Sample
        '
        Me.btn200Sample.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.btn200Sample, "btn200Sample")
        Me.btn200Sample.Name = "btn200Sample"
        Me.btn200Sample.UseVisualStyleBackColor = False
        '
        'grpProbeMaster
        '
        Me.grpProbeMaster.Controls.Add(Me.rdoProbeCALZERO)
        Me.grpProbeMaster.Controls.Add(Me.rdoProbeCALLO)
        Me.grpProbeMaster.Controls.Add(Me.rdoProbeCALHI)
        resources.ApplyResources(Me.grpProbeMaster, "grpProbeMaster")
        Me.grpProbeMaster.Name = "grpProbeMaster"
        Me.grpProbeMaster.TabStop = False
        '
        'rdoProbeCALZERO
        '
        resources.ApplyResources(Me.rdoProbeCALZERO, "rdoProbeCALZERO")
        Me.rdoProbeCALZERO.Name = "rdoProbeCALZERO"
        Me.rdoProbeCALZERO.TabStop = True
        Me.rdoProbeCALZERO.UseVisualStyleBackColor = True
        '
        'rdoProbeCALLO
        '
        resources.ApplyResources(Me.rdoProbeCALLO, "rdoProbeCALLO")
        Me.rdoProbeCALLO.Name = "rdoProbeCALLO"
        Me.rdoProbeCALLO.TabStop = True
        Me.rdoProbeCALLO.UseVisualStyleBackColor = True
        '
        'rdoProbeCALHI
        '
        resources.ApplyResources(Me.rdoProbeCALHI, "rdoProbeCALHI")
        Me.rdoProbeCALHI.Name = "rdoProbeCALHI"
        Me.rdoProbeCALHI.TabStop = True
        Me.rdoProbeCALHI.UseVisualStyleBackColor = True
        '
        'grpProbeConfiguration
        '
        Me.grpProbeConfiguration.Controls.Add(Me.txtProbeWGID)
        Me.grpProbeConfiguration.Controls.Add(Me.Label7)
        Me.grpProbeConfiguration.Controls.Add(Me.Label8)
        Me.grpProbeConfiguration.Controls.Add(Me.txtProbeTimeOut)
        Me.grpProbeConfiguration.Controls.Add(Me.Label9)
        Me.grpProbeConfiguration.Controls.Add(Me.btnProbeUpdate)
        Me.grpProbeConfiguration.Controls.Add(Me.GroupBox9)
        Me.grpProbeConfiguration.Controls.Add(Me.GroupBox10)
        Me.grpProbeConfiguration.Controls.Add(Me.GroupBox11)
        Me.grpProbeConfiguration.Controls.Add(Me.txtProbeModel)
        Me.grpProbeConfiguration.Controls.Add(Me.Label13)
        Me.grpProbeConfiguration.Controls.Add(Me.txtProbeOffset)
        Me.grpProbeConfiguration.Controls.Add(Me.Label14)
        Me.grpProbeConfiguration.Controls.Add(Me.txtProbeSpan)
        Me.grpProbeConfiguration.Controls.Add(Me.Label15)
        Me.grpProbeConfiguration.Controls.Add(Me.txtProbeLabel)
        Me.grpProbeConfiguration.Controls.Add(Me.Label16)
        resources.ApplyResources(Me.grpProbeConfiguration, "grpProbeConfiguration")
        Me.grpProbeConfiguration.Name = "grpProbeConfiguration"
        Me.grpProbeConfiguration.TabStop = False
        '
        'txtProbeWGID
        '
        resources.ApplyResources(Me.txtProbeWGID, "txtProbeWGID")
        Me.txtProbeWGID.Name = "txtProbeWGID"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'txtProbeTimeOut
        '
        resources.ApplyResources(Me.txtProbeTimeOut, "txtProbeTimeOut")
        Me.txtProbeTimeOut.Name = "txtProbeTimeOut"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'btnProbeUpdate
        '
        Me.btnProbeUpdate.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.btnProbeUpdate, "btnProbeUpdate")
        Me.btnProbeUpdate.Name = "btnProbeUpdate"
        Me.btnProbeUpdate.UseVisualStyleBackColor = False
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.rdoProbePositiveSign)
        Me.GroupBox9.Controls.Add(Me.Label10)
        Me.GroupBox9.Controls.Add(Me.rdoProbeNegativeSign)
        resources.ApplyResources(Me.GroupBox9, "GroupBox9")
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.TabStop = False
        '
        'rdoProbePositiveSign
        '
        resources.ApplyResources(Me.rdoProbePositiveSign, "rdoProbePositiveSign")
        Me.rdoProbePositiveSign.Name = "rdoProbePositiveSign"
        Me.rdoProbePositiveSign.UseVisualStyleBackColor = True
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'rdoProbeNegativeSign
        '
        resources.ApplyResources(Me.rdoProbeNegativeSign, "rdoProbeNegativeSign")
        Me.rdoProbeNegativeSign.Name = "rdoProbeNegativeSign"
        Me.rdoProbeNegativeSign.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label11)
        Me.GroupBox10.Controls.Add(Me.rdoProbeAudioON)
        Me.GroupBox10.Controls.Add(Me.rdoProbeAudioOFF)
        resources.ApplyResources(Me.GroupBox10, "GroupBox10")
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.TabStop = False
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'rdoProbeAudioON
        '
        resources.ApplyResources(Me.rdoProbeAudioON, "rdoProbeAudioON")
        Me.rdoProbeAudioON.Name = "rdoProbeAudioON"
        Me.rdoProbeAudioON.UseVisualStyleBackColor = True
        '
        'rdoProbeAudioOFF
        '
        resources.ApplyResources(Me.rdoProbeAudioOFF, "rdoProbeAudioOFF")
        Me.rdoProbeAudioOFF.Name = "rdoProbeAudioOFF"
        Me.rdoProbeAudioOFF.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.rdoProbeUnitMM)
        Me.GroupBox11.Controls.Add(Me.Label12)
        Me.GroupBox11.Controls.Add(Me.rdoProbeUnitInches)
        resources.ApplyResources(Me.GroupBox11, "GroupBox11")
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.TabStop = False
        '
        'rdoProbeUnitMM
        '
        resources.ApplyResources(Me.rdoProbeUnitMM, "rdoProbeUnitMM")
        Me.rdoProbeUnitMM.Name = "rdoProbeUnitMM"
        Me.rdoProbeUnitMM.UseVisualStyleBackColor = True
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'rdoProbeUnitInches
        '
        resources.ApplyResources(Me.rdoProbeUnitInches, "rdoProbeUnitInches")
        Me.rdoProbeUnitInches.Name = "rdoProbeUnitInches"
        Me.rdoProbeUnitInches.UseVisualStyleBackColor = True
        '
        'txtProbeModel
        '
        resources.ApplyResources(Me.txtProbeModel, "txtProbeModel")
        Me.txtProbeModel.Name = "txtProbeModel"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'txtProbeOffset
        '
        resources.ApplyResources(Me.txtProbeOffset, "txtProbeOffset")
        Me.txtProbeOffset.Name = "txtProbeOffset"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'txtProbeSpan
        '
        resources.ApplyResources(Me.txtProbeSpan, "txtProbeSpan")
        Me.txtProbeSpan.Name = "txtProbeSpan"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'txtProbeLabel
        '
        resources.ApplyResources(Me.txtProbeLabel, "txtProbeLabel")
        Me.txtProbeLabel.Name = "txtProbeLabel"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'TabTPProbe
        '
        Me.TabTPProbe.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TabTPProbe.Controls.Add(Me.grpBatteryLevel_TP)
        Me.TabTPProbe.Controls.Add(Me.grpTPBXisMaster)
        Me.TabTPProbe.Controls.Add(Me.gprTP_A_B_Axis_Mastered)
        Me.TabTPProbe.Controls.Add(Me.grpTPTestWindow)
        Me.TabTPProbe.Controls.Add(Me.btnTPSample)
        Me.TabTPProbe.Controls.Add(Me.grpTPAxisMaster)
        Me.TabTPProbe.Controls.Add(Me.GroupBox12)
        resources.ApplyResources(Me.TabTPProbe, "TabTPProbe")
        Me.TabTPProbe.Name = "TabTPProbe"
        Me.TabTPProbe.UseVisualStyleBackColor = True
        '
        'grpBatteryLevel_TP
        '
        Me.grpBatteryLevel_TP.Controls.Add(Me.picBatteryLevels_TP)
        Me.grpBatteryLevel_TP.Controls.Add(Me.lblBatteryLevel_TP)
        resources.ApplyResources(Me.grpBatteryLevel_TP, "grpBatteryLevel_TP")
        Me.grpBatteryLevel_TP.Name = "grpBatteryLevel_TP"
        Me.grpBatteryLevel_TP.TabStop = False
        '
        'picBatteryLevels_TP
        '
        resources.ApplyResources(Me.picBatteryLevels_TP, "picBatteryLevels_TP")
        Me.picBatteryLevels_TP.Name = "picBatteryLevels_TP"
        Me.picBatteryLevels_TP.TabStop = False
        '
        'lblBatteryLevel_TP
        '
        resources.ApplyResources(Me.lblBatteryLevel_TP, "lblBatteryLevel_TP")
        Me.lblBatteryLevel_TP.Name = "lblBatteryLevel_TP"
        '
        'grpTPBXisMaster
        '
        Me.grpTPBXisMaster.Controls.Add(Me.rdoTPBCALLO)
        Me.grpTPBXisMaster.Controls.Add(Me.rdoTPBCALHI)
        resources.ApplyResources(Me.grpTPBXisMaster, "grpTPBXisMaster")
        Me.grpTPBXisMaster.Name = "grpTPBXisMaster"
        Me.grpTPBXisMaster.TabStop = False
        '
        'rdoTPBCALLO
        '
        resources.ApplyResources(Me.rdoTPBCALLO, "rdoTPBCALLO")
        Me.rdoTPBCALLO.Name = "rdoTPBCALLO"
        Me.rdoTPBCALLO.TabStop = True
        Me.rdoTPBCALLO.UseVisualStyleBackColor = True
        '
        'rdoTPBCALHI
        '
        Me.rdoTPBCALHI.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        resources.ApplyResources(Me.rdoTPBCALHI, "rdoTPBCALHI")
        Me.rdoTPBCALHI.Name = "rdoTPBCALHI"
        Me.rdoTPBCALHI.TabStop = True
        Me.rdoTPBCALHI.UseVisualStyleBackColor = True
        '
        'gprTP_A_B_Axis_Mastered
        '
        Me.gprTP_A_B_Axis_Mastered.Controls.Add(Me.rdoTPNormal)
        Me.gprTP_A_B_Axis_Mastered.Controls.Add(Me.rdoTPZeroPosition)
        resources.ApplyResources(Me.gprTP_A_B_Axis_Mastered, "gprTP_A_B_Axis_Mastered")
        Me.gprTP_A_B_Axis_Mastered.Name = "gprTP_A_B_Axis_Mastered"
        Me.gprTP_A_B_Axis_Mastered.TabStop = False
        '
        'rdoTPNormal
        '
        resources.ApplyResources(Me.rdoTPNormal, "rdoTPNormal")
        Me.rdoTPNormal.Name = "rdoTPNormal"
        Me.rdoTPNormal.TabStop = True
        Me.rdoTPNormal.UseVisualStyleBackColor = True
        '
        'rdoTPZeroPosition
        '
        resources.ApplyResources(Me.rdoTPZeroPosition, "rdoTPZeroPosition")
        Me.rdoTPZeroPosition.Name = "rdoTPZeroPosition"
        Me.rdoTPZeroPosition.TabStop = True
        Me.rdoTPZeroPosition.UseVisualStyleBackColor = True
        '
        'grpTPTestWindow
        '
        Me.grpTPTestWindow.Controls.Add(Me.lblLiveReadingCalc)
        Me.grpTPTestWindow.Controls.Add(Me.Label6)
        Me.grpTPTestWindow.Controls.Add(Me.Label32)
        Me.grpTPTestWindow.Controls.Add(Me.lblLiveReadingsB)
        Me.grpTPTestWindow.Controls.Add(Me.Label30)
        Me.grpTPTestWindow.Controls.Add(Me.lblLiveReadingsA)
        resources.ApplyResources(Me.grpTPTestWindow, "grpTPTestWindow")
        Me.grpTPTestWindow.Name = "grpTPTestWindow"
        Me.grpTPTestWindow.TabStop = False
        '
        'lblLiveReadingCalc
        '
        resources.ApplyResources(Me.lblLiveReadingCalc, "lblLiveReadingCalc")
        Me.lblLiveReadingCalc.Name = "lblLiveReadingCalc"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'lblLiveReadingsB
        '
        resources.ApplyResources(Me.lblLiveReadingsB, "lblLiveReadingsB")
        Me.lblLiveReadingsB.Name = "lblLiveReadingsB"
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        '
        'lblLiveReadingsA
        '
        resources.ApplyResources(Me.lblLiveReadingsA, "lblLiveReadingsA")
        Me.lblLiveReadingsA.Name = "lblLiveReadingsA"
        '
        'btnTPSample
        '
        Me.btnTPSample.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.btnTPSample, "btnTPSample")
        Me.btnTPSample.Name = "btnTPSample"
        Me.btnTPSample.UseVisualStyleBackColor = False
        '
        'grpTPAxisMaster
        '
        Me.grpTPAxisMaster.Controls.Add(Me.rdoTPACALLO)
        Me.grpTPAxisMaster.Controls.Add(Me.rdoTPACALHI)
        resources.ApplyResources(Me.grpTPAxisMaster, "grpTPAxisMaster")
        Me.grpTPAxisMaster.Name = "grpTPAxisMaster"
        Me.grpTPAxisMaster.TabStop = False
        '
        'rdoTPACALLO
        '
        resources.ApplyResources(Me.rdoTPACALLO, "rdoTPACALLO")
        Me.rdoTPACALLO.Name = "rdoTPACALLO"
        Me.rdoTPACALLO.TabStop = True
        Me.rdoTPACALLO.UseVisualStyleBackColor = True
        '
        'rdoTPACALHI
        '
        resources.ApplyResources(Me.rdoTPACALHI, "rdoTPACALHI")
        Me.rdoTPACALHI.Name = "rdoTPACALHI"
        Me.rdoTPACALHI.TabStop = True
        Me.rdoTPACALHI.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.chkTPCalcActive)
        Me.GroupBox12.Controls.Add(Me.txtTPBSpan)
        Me.GroupBox12.Controls.Add(Me.Label52)
        Me.GroupBox12.Controls.Add(Me.GroupBox8)
        Me.GroupBox12.Controls.Add(Me.Label29)
        Me.GroupBox12.Controls.Add(Me.txtTPOffsetB)
        Me.GroupBox12.Controls.Add(Me.txtTPWGID)
        Me.GroupBox12.Controls.Add(Me.btnTPUpdate)
        Me.GroupBox12.Controls.Add(Me.Label17)
        Me.GroupBox12.Controls.Add(Me.Label18)
        Me.GroupBox12.Controls.Add(Me.txtTPTimeOut)
        Me.GroupBox12.Controls.Add(Me.Label19)
        Me.GroupBox12.Controls.Add(Me.GroupBox13)
        Me.GroupBox12.Controls.Add(Me.GroupBox14)
        Me.GroupBox12.Controls.Add(Me.GroupBox15)
        Me.GroupBox12.Controls.Add(Me.txtTPModel)
        Me.GroupBox12.Controls.Add(Me.Label23)
        Me.GroupBox12.Controls.Add(Me.txtTPOffsetA)
        Me.GroupBox12.Controls.Add(Me.Label24)
        Me.GroupBox12.Controls.Add(Me.txtTPASpan)
        Me.GroupBox12.Controls.Add(Me.Label25)
        Me.GroupBox12.Controls.Add(Me.txtTPLabel)
        Me.GroupBox12.Controls.Add(Me.Label26)
        resources.ApplyResources(Me.GroupBox12, "GroupBox12")
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.TabStop = False
        '
        'chkTPCalcActive
        '
        resources.ApplyResources(Me.chkTPCalcActive, "chkTPCalcActive")
        Me.chkTPCalcActive.Name = "chkTPCalcActive"
        Me.chkTPCalcActive.UseVisualStyleBackColor = True
        '
        'txtTPBSpan
        '
        resources.ApplyResources(Me.txtTPBSpan, "txtTPBSpan")
        Me.txtTPBSpan.Name = "txtTPBSpan"
        '
        'Label52
        '
        resources.ApplyResources(Me.Label52, "Label52")
        Me.Label52.Name = "Label52"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.rdoTPPositiveSign_B)
        Me.GroupBox8.Controls.Add(Me.Label51)
        Me.GroupBox8.Controls.Add(Me.rdoTPNegativeSign_B)
        resources.ApplyResources(Me.GroupBox8, "GroupBox8")
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.TabStop = False
        '
        'rdoTPPositiveSign_B
        '
        resources.ApplyResources(Me.rdoTPPositiveSign_B, "rdoTPPositiveSign_B")
        Me.rdoTPPositiveSign_B.Name = "rdoTPPositiveSign_B"
        Me.rdoTPPositiveSign_B.UseVisualStyleBackColor = True
        '
        'Label51
        '
        resources.ApplyResources(Me.Label51, "Label51")
        Me.Label51.Name = "Label51"
        '
        'rdoTPNegativeSign_B
        '
        resources.ApplyResources(Me.rdoTPNegativeSign_B, "rdoTPNegativeSign_B")
        Me.rdoTPNegativeSign_B.Name = "rdoTPNegativeSign_B"
        Me.rdoTPNegativeSign_B.UseVisualStyleBackColor = True
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'txtTPOffsetB
        '
        resources.ApplyResources(Me.txtTPOffsetB, "txtTPOffsetB")
        Me.txtTPOffsetB.Name = "txtTPOffsetB"
        '
        'txtTPWGID
        '
        resources.ApplyResources(Me.txtTPWGID, "txtTPWGID")
        Me.txtTPWGID.Name = "txtTPWGID"
        '
        'btnTPUpdate
        '
        Me.btnTPUpdate.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.btnTPUpdate, "btnTPUpdate")
        Me.btnTPUpdate.Name = "btnTPUpdate"
        Me.btnTPUpdate.UseVisualStyleBackColor = False
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'txtTPTimeOut
        '
        resources.ApplyResources(Me.txtTPTimeOut, "txtTPTimeOut")
        Me.txtTPTimeOut.Name = "txtTPTimeOut"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.rdoTPPositiveSign_A)
        Me.GroupBox13.Controls.Add(Me.Label20)
        Me.GroupBox13.Controls.Add(Me.rdoTPNegativeSign_A)
        resources.ApplyResources(Me.GroupBox13, "GroupBox13")
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.TabStop = False
        '
        'rdoTPPositiveSign_A
        '
        resources.ApplyResources(Me.rdoTPPositiveSign_A, "rdoTPPositiveSign_A")
        Me.rdoTPPositiveSign_A.Name = "rdoTPPositiveSign_A"
        Me.rdoTPPositiveSign_A.UseVisualStyleBackColor = True
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'rdoTPNegativeSign_A
        '
        resources.ApplyResources(Me.rdoTPNegativeSign_A, "rdoTPNegativeSign_A")
        Me.rdoTPNegativeSign_A.Name = "rdoTPNegativeSign_A"
        Me.rdoTPNegativeSign_A.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Label21)
        Me.GroupBox14.Controls.Add(Me.rdoTPAudioON)
        Me.GroupBox14.Controls.Add(Me.rdoTPAudioOFF)
        resources.ApplyResources(Me.GroupBox14, "GroupBox14")
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.TabStop = False
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'rdoTPAudioON
        '
        resources.ApplyResources(Me.rdoTPAudioON, "rdoTPAudioON")
        Me.rdoTPAudioON.Name = "rdoTPAudioON"
        Me.rdoTPAudioON.UseVisualStyleBackColor = True
        '
        'rdoTPAudioOFF
        '
        resources.ApplyResources(Me.rdoTPAudioOFF, "rdoTPAudioOFF")
        Me.rdoTPAudioOFF.Name = "rdoTPAudioOFF"
        Me.rdoTPAudioOFF.UseVisualStyleBackColor = True
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.rdoTPUnitsMM)
        Me.GroupBox15.Controls.Add(Me.Label22)
        Me.GroupBox15.Controls.Add(Me.rdoTPUnitInches)
        resources.ApplyResources(Me.GroupBox15, "GroupBox15")
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.TabStop = False
        '
        'rdoTPUnitsMM
        '
        resources.ApplyResources(Me.rdoTPUnitsMM, "rdoTPUnitsMM")
        Me.rdoTPUnitsMM.Name = "rdoTPUnitsMM"
        Me.rdoTPUnitsMM.UseVisualStyleBackColor = True
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'rdoTPUnitInches
        '
        resources.ApplyResources(Me.rdoTPUnitInches, "rdoTPUnitInches")
        Me.rdoTPUnitInches.Name = "rdoTPUnitInches"
        Me.rdoTPUnitInches.UseVisualStyleBackColor = True
        '
        'txtTPModel
        '
        resources.ApplyResources(Me.txtTPModel, "txtTPModel")
        Me.txtTPModel.Name = "txtTPModel"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'txtTPOffsetA
        '
        resources.ApplyResources(Me.txtTPOffsetA, "txtTPOffsetA")
        Me.txtTPOffsetA.Name = "txtTPOffsetA"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'txtTPASpan
        '
        resources.ApplyResources(Me.txtTPASpan, "txtTPASpan")
        Me.txtTPASpan.Name = "txtTPASpan"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'txtTPLabel
        '
        resources.ApplyResources(Me.txtTPLabel, "txtTPLabel")
        Me.txtTPLabel.Name = "txtTPLabel"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'Tab241Gauge
        '
        Me.Tab241Gauge.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Tab241Gauge.Controls.Add(Me.grpBatteryLevel_241)
        Me.Tab241Gauge.Controls.Add(Me.grpGAPMaster)
        Me.Tab241Gauge.Controls.Add(Me.GroupBox18)
        Me.Tab241Gauge.Controls.Add(Me.grpFGTestWindow)
        Me.Tab241Gauge.Controls.Add(Me.btnFGSample)
        Me.Tab241Gauge.Controls.Add(Me.grpFlushMaster)
        Me.Tab241Gauge.Controls.Add(Me.GroupBox21)
        resources.ApplyResources(Me.Tab241Gauge, "Tab241Gauge")
        Me.Tab241Gauge.Name = "Tab241Gauge"
        Me.Tab241Gauge.UseVisualStyleBackColor = True
        '
        'grpBatteryLevel_241
        '
        Me.grpBatteryLevel_241.Controls.Add(Me.picBatteryLevels_241)
        Me.grpBatteryLevel_241.Controls.Add(Me.lblBatteryLevel_241)
        resources.ApplyResources(Me.grpBatteryLevel_241, "grpBatteryLevel_241")
        Me.grpBatteryLevel_241.Name = "grpBatteryLevel_241"
        Me.grpBatteryLevel_241.TabStop = False
        '
        'picBatteryLevels_241
        '
        resources.ApplyResources(Me.picBatteryLevels_241, "picBatteryLevels_241")
        Me.picBatteryLevels_241.Name = "picBatteryLevels_241"
        Me.picBatteryLevels_241.TabStop = False
        '
        'lblBatteryLevel_241
        '
        resources.ApplyResources(Me.lblBatteryLevel_241, "lblBatteryLevel_241")
        Me.lblBatteryLevel_241.Name = "lblBatteryLevel_241"
        '
        'grpGAPMaster
        '
        Me.grpGAPMaster.Controls.Add(Me.rdoGAPCALMaster)
        Me.grpGAPMaster.Controls.Add(Me.rdoGapCALLO)
        Me.grpGAPMaster.Controls.Add(Me.rdoGAPCALHI)
        resources.ApplyResources(Me.grpGAPMaster, "grpGAPMaster")
        Me.grpGAPMaster.Name = "grpGAPMaster"
        Me.grpGAPMaster.TabStop = False
        '
        'rdoGAPCALMaster
        '
        resources.ApplyResources(Me.rdoGAPCALMaster, "rdoGAPCALMaster")
        Me.rdoGAPCALMaster.Name = "rdoGAPCALMaster"
        Me.rdoGAPCALMaster.TabStop = True
        Me.rdoGAPCALMaster.UseVisualStyleBackColor = True
        '
        'rdoGapCALLO
        '
        resources.ApplyResources(Me.rdoGapCALLO, "rdoGapCALLO")
        Me.rdoGapCALLO.Name = "rdoGapCALLO"
        Me.rdoGapCALLO.TabStop = True
        Me.rdoGapCALLO.UseVisualStyleBackColor = True
        '
        'rdoGAPCALHI
        '
        resources.ApplyResources(Me.rdoGAPCALHI, "rdoGAPCALHI")
        Me.rdoGAPCALHI.Name = "rdoGAPCALHI"
        Me.rdoGAPCALHI.TabStop = True
        Me.rdoGAPCALHI.UseVisualStyleBackColor = True
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.rdoFGNormal)
        Me.GroupBox18.Controls.Add(Me.rdoFGZeroPosition)
        resources.ApplyResources(Me.GroupBox18, "GroupBox18")
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.TabStop = False
        '
        'rdoFGNormal
        '
        resources.ApplyResources(Me.rdoFGNormal, "rdoFGNormal")
        Me.rdoFGNormal.Name = "rdoFGNormal"
        Me.rdoFGNormal.TabStop = True
        Me.rdoFGNormal.UseVisualStyleBackColor = True
        '
        'rdoFGZeroPosition
        '
        resources.ApplyResources(Me.rdoFGZeroPosition, "rdoFGZeroPosition")
        Me.rdoFGZeroPosition.Name = "rdoFGZeroPosition"
        Me.rdoFGZeroPosition.TabStop = True
        Me.rdoFGZeroPosition.UseVisualStyleBackColor = True
        '
        'grpFGTestWindow
        '
        Me.grpFGTestWindow.Controls.Add(Me.Label37)
        Me.grpFGTestWindow.Controls.Add(Me.lblLiveReadingsGap)
        Me.grpFGTestWindow.Controls.Add(Me.Label39)
        Me.grpFGTestWindow.Controls.Add(Me.lblLiveReadingsFlush)
        resources.ApplyResources(Me.grpFGTestWindow, "grpFGTestWindow")
        Me.grpFGTestWindow.Name = "grpFGTestWindow"
        Me.grpFGTestWindow.TabStop = False
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        '
        'lblLiveReadingsGap
        '
        Me.lblLiveReadingsGap.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        resources.ApplyResources(Me.lblLiveReadingsGap, "lblLiveReadingsGap")
        Me.lblLiveReadingsGap.Name = "lblLiveReadingsGap"
        '
        'Label39
        '
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.Name = "Label39"
        '
        'lblLiveReadingsFlush
        '
        Me.lblLiveReadingsFlush.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        resources.ApplyResources(Me.lblLiveReadingsFlush, "lblLiveReadingsFlush")
        Me.lblLiveReadingsFlush.Name = "lblLiveReadingsFlush"
        '
        'btnFGSample
        '
        Me.btnFGSample.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.btnFGSample, "btnFGSample")
        Me.btnFGSample.Name = "btnFGSample"
        Me.btnFGSample.UseVisualStyleBackColor = False
        '
        'grpFlushMaster
        '
        Me.grpFlushMaster.Controls.Add(Me.rdoFlushCALMaster)
        Me.grpFlushMaster.Controls.Add(Me.rdoFlushCALLO)
        Me.grpFlushMaster.Controls.Add(Me.rdoFlushCALHI)
        resources.ApplyResources(Me.grpFlushMaster, "grpFlushMaster")
        Me.grpFlushMaster.Name = "grpFlushMaster"
        Me.grpFlushMaster.TabStop = False
        '
        'rdoFlushCALMaster
        '
        resources.ApplyResources(Me.rdoFlushCALMaster, "rdoFlushCALMaster")
        Me.rdoFlushCALMaster.Name = "rdoFlushCALMaster"
        Me.rdoFlushCALMaster.TabStop = True
        Me.rdoFlushCALMaster.UseVisualStyleBackColor = True
        '
        'rdoFlushCALLO
        '
        Me.rdoFlushCALLO.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        resources.ApplyResources(Me.rdoFlushCALLO, "rdoFlushCALLO")
        Me.rdoFlushCALLO.Name = "rdoFlushCALLO"
        Me.rdoFlushCALLO.TabStop = True
        Me.rdoFlushCALLO.UseVisualStyleBackColor = True
        '
        'rdoFlushCALHI
        '
        resources.ApplyResources(Me.rdoFlushCALHI, "rdoFlushCALHI")
        Me.rdoFlushCALHI.Name = "rdoFlushCALHI"
        Me.rdoFlushCALHI.TabStop = True
        Me.rdoFlushCALHI.UseVisualStyleBackColor = True
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.GroupBox7)
        Me.GroupBox21.Controls.Add(Me.txtFlushSpan)
        Me.GroupBox21.Controls.Add(Me.Label40)
        Me.GroupBox21.Controls.Add(Me.txtOffsetGap)
        Me.GroupBox21.Controls.Add(Me.Label36)
        Me.GroupBox21.Controls.Add(Me.txtFGWGID)
        Me.GroupBox21.Controls.Add(Me.Label41)
        Me.GroupBox21.Controls.Add(Me.btnFGUpdate)
        Me.GroupBox21.Controls.Add(Me.Label42)
        Me.GroupBox21.Controls.Add(Me.txtFGTimeOut)
        Me.GroupBox21.Controls.Add(Me.Label43)
        Me.GroupBox21.Controls.Add(Me.GroupBox22)
        Me.GroupBox21.Controls.Add(Me.GroupBox23)
        Me.GroupBox21.Controls.Add(Me.GroupBox24)
        Me.GroupBox21.Controls.Add(Me.txtFGModel)
        Me.GroupBox21.Controls.Add(Me.Label47)
        Me.GroupBox21.Controls.Add(Me.txtOffsetFlush)
        Me.GroupBox21.Controls.Add(Me.Label48)
        Me.GroupBox21.Controls.Add(Me.txtGapSpan)
        Me.GroupBox21.Controls.Add(Me.Label49)
        Me.GroupBox21.Controls.Add(Me.txtFGLabel)
        Me.GroupBox21.Controls.Add(Me.Label50)
        resources.ApplyResources(Me.GroupBox21, "GroupBox21")
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.TabStop = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.rdoGapPositiveSign)
        Me.GroupBox7.Controls.Add(Me.Label38)
        Me.GroupBox7.Controls.Add(Me.rdoGapNegativeSign)
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
        '
        'rdoGapPositiveSign
        '
        Me.rdoGapPositiveSign.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        resources.ApplyResources(Me.rdoGapPositiveSign, "rdoGapPositiveSign")
        Me.rdoGapPositiveSign.Name = "rdoGapPositiveSign"
        Me.rdoGapPositiveSign.UseVisualStyleBackColor = True
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.Name = "Label38"
        '
        'rdoGapNegativeSign
        '
        resources.ApplyResources(Me.rdoGapNegativeSign, "rdoGapNegativeSign")
        Me.rdoGapNegativeSign.Name = "rdoGapNegativeSign"
        Me.rdoGapNegativeSign.UseVisualStyleBackColor = True
        '
        'txtFlushSpan
        '
        Me.txtFlushSpan.AllowDrop = True
        resources.ApplyResources(Me.txtFlushSpan, "txtFlushSpan")
        Me.txtFlushSpan.Name = "txtFlushSpan"
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.Name = "Label40"
        '
        'txtOffsetGap
        '
        resources.ApplyResources(Me.txtOffsetGap, "txtOffsetGap")
        Me.txtOffsetGap.Name = "txtOffsetGap"
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        '
        'txtFGWGID
        '
        resources.ApplyResources(Me.txtFGWGID, "txtFGWGID")
        Me.txtFGWGID.Name = "txtFGWGID"
        '
        'Label41
        '
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.Name = "Label41"
        '
        'btnFGUpdate
        '
        Me.btnFGUpdate.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.btnFGUpdate, "btnFGUpdate")
        Me.btnFGUpdate.Name = "btnFGUpdate"
        Me.btnFGUpdate.UseVisualStyleBackColor = False
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.Name = "Label42"
        '
        'txtFGTimeOut
        '
        resources.ApplyResources(Me.txtFGTimeOut, "txtFGTimeOut")
        Me.txtFGTimeOut.Name = "txtFGTimeOut"
        '
        'Label43
        '
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.Name = "Label43"
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.rdoFlushPositiveSign)
        Me.GroupBox22.Controls.Add(Me.Label44)
        Me.GroupBox22.Controls.Add(Me.rdoFlushNegativeSign)
        resources.ApplyResources(Me.GroupBox22, "GroupBox22")
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.TabStop = False
        '
        'rdoFlushPositiveSign
        '
        Me.rdoFlushPositiveSign.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        resources.ApplyResources(Me.rdoFlushPositiveSign, "rdoFlushPositiveSign")
        Me.rdoFlushPositiveSign.Name = "rdoFlushPositiveSign"
        Me.rdoFlushPositiveSign.UseVisualStyleBackColor = True
        '
        'Label44
        '
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.Name = "Label44"
        '
        'rdoFlushNegativeSign
        '
        resources.ApplyResources(Me.rdoFlushNegativeSign, "rdoFlushNegativeSign")
        Me.rdoFlushNegativeSign.Name = "rdoFlushNegativeSign"
        Me.rdoFlushNegativeSign.UseVisualStyleBackColor = True
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.Label45)
        Me.GroupBox23.Controls.Add(Me.rdoFGAudioON)
        Me.GroupBox23.Controls.Add(Me.rdoFGAudioOff)
        resources.ApplyResources(Me.GroupBox23, "GroupBox23")
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.TabStop = False
        '
        'Label45
        '
        resources.ApplyResources(Me.Label45, "Label45")
        Me.Label45.Name = "Label45"
        '
        'rdoFGAudioON
        '
        Me.rdoFGAudioON.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        resources.ApplyResources(Me.rdoFGAudioON, "rdoFGAudioON")
        Me.rdoFGAudioON.Name = "rdoFGAudioON"
        Me.rdoFGAudioON.UseVisualStyleBackColor = True
        '
        'rdoFGAudioOff
        '
        resources.ApplyResources(Me.rdoFGAudioOff, "rdoFGAudioOff")
        Me.rdoFGAudioOff.Name = "rdoFGAudioOff"
        Me.rdoFGAudioOff.UseVisualStyleBackColor = True
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.rdoFGUnitsMM)
        Me.GroupBox24.Controls.Add(Me.Label46)
        Me.GroupBox24.Controls.Add(Me.rdoFGUnitInches)
        resources.ApplyResources(Me.GroupBox24, "GroupBox24")
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.TabStop = False
        '
        'rdoFGUnitsMM
        '
        resources.ApplyResources(Me.rdoFGUnitsMM, "rdoFGUnitsMM")
        Me.rdoFGUnitsMM.Name = "rdoFGUnitsMM"
        Me.rdoFGUnitsMM.UseVisualStyleBackColor = True
        '
        'Label46
        '
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.Name = "Label46"
        '
        'rdoFGUnitInches
        '
        resources.ApplyResources(Me.rdoFGUnitInches, "rdoFGUnitInches")
        Me.rdoFGUnitInches.Name = "rdoFGUnitInches"
        Me.rdoFGUnitInches.UseVisualStyleBackColor = True
        '
        'txtFGModel
        '
        resources.ApplyResources(Me.txtFGModel, "txtFGModel")
        Me.txtFGModel.Name = "txtFGModel"
        '
        'Label47
        '
        resources.ApplyResources(Me.Label47, "Label47")
        Me.Label47.Name = "Label47"
        '
        'txtOffsetFlush
        '
        resources.ApplyResources(Me.txtOffsetFlush, "txtOffsetFlush")
        Me.txtOffsetFlush.Name = "txtOffsetFlush"
        '
        'Label48
        '
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.Name = "Label48"
        '
        'txtGapSpan
        '
        resources.ApplyResources(Me.txtGapSpan, "txtGapSpan")
        Me.txtGapSpan.Name = "txtGapSpan"
        '
        'Label49
        '
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.Name = "Label49"
        '
        'txtFGLabel
        '
        resources.ApplyResources(Me.txtFGLabel, "txtFGLabel")
        Me.txtFGLabel.Name = "txtFGLabel"
        '
        'Label50
        '
        resources.ApplyResources(Me.Label50, "Label50")
        Me.Label50.Name = "Label50"
        '
        'TabGWHIZ
        '
        Me.TabGWHIZ.Controls.Add(Me.btnDownloadCurve)
        Me.TabGWHIZ.Controls.Add(Me.btnLoadDefaults)
        Me.TabGWHIZ.Controls.Add(Me.btnLoadModels)
        Me.TabGWHIZ.Controls.Add(Me.btnFirmwareUpdate)
        Me.TabGWHIZ.Controls.Add(Me.btnUpdateGWHIZParameters)
        Me.TabGWHIZ.Controls.Add(Me.TabControl2)
        Me.TabGWHIZ.Controls.Add(Me.GroupBox6)
        resources.ApplyResources(Me.TabGWHIZ, "TabGWHIZ")
        Me.TabGWHIZ.Name = "TabGWHIZ"
        Me.TabGWHIZ.UseVisualStyleBackColor = True
        '
        'btnDownloadCurve
        '
        Me.btnDownloadCurve.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.btnDownloadCurve, "btnDownloadCurve")
        Me.btnDownloadCurve.Name = "btnDownloadCurve"
        Me.btnDownloadCurve.UseVisualStyleBackColor = False
        '
        'btnLoadDefaults
        '
        Me.btnLoadDefaults.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.btnLoadDefaults, "btnLoadDefaults")
        Me.btnLoadDefaults.Name = "btnLoadDefaults"
        Me.btnLoadDefaults.UseVisualStyleBackColor = False
        '
        'btnLoadModels
        '
        Me.btnLoadModels.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.btnLoadModels, "btnLoadModels")
        Me.btnLoadModels.Name = "btnLoadModels"
        Me.btnLoadModels.UseVisualStyleBackColor = False
        '
        'btnFirmwareUpdate
        '
        Me.btnFirmwareUpdate.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.btnFirmwareUpdate, "btnFirmwareUpdate")
        Me.btnFirmwareUpdate.Name = "btnFirmwareUpdate"
        Me.btnFirmwareUpdate.UseVisualStyleBackColor = False
        '
        'btnUpdateGWHIZParameters
        '
        Me.btnUpdateGWHIZParameters.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.btnUpdateGWHIZParameters, "btnUpdateGWHIZParameters")
        Me.btnUpdateGWHIZParameters.Name = "btnUpdateGWHIZParameters"
        Me.btnUpdateGWHIZParameters.UseVisualStyleBackColor = False
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage1)
        resources.ApplyResources(Me.TabControl2, "TabControl2")
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GridSpread)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GridSpread
        '
        Me.GridSpread.BackColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.GridSpread, "GridSpread")
        Me.GridSpread.Name = "GridSpread"
        Me.GridSpread.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.gridGages})
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GridSpread.TextTipAppearance = TipAppearance1
        Me.GridSpread.ContextMenuStrip = Me.ContextMenuStrip1
        '
        'gridGages
        '
        Me.gridGages.Reset()
        Me.gridGages.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.gridGages.ColumnCount = 11
        Me.gridGages.RowCount = 50
        Me.gridGages.ColumnHeader.Cells.Get(0, 0).Value = "Description (4 max)"
        Me.gridGages.ColumnHeader.Cells.Get(0, 1).Value = "Models (8 max)"
        Me.gridGages.ColumnHeader.Cells.Get(0, 2).Value = "Active"
        Me.gridGages.ColumnHeader.Cells.Get(0, 3).Value = "Velocity"
        Me.gridGages.ColumnHeader.Cells.Get(0, 4).Value = "Slider (Y/N)"
        Me.gridGages.ColumnHeader.Cells.Get(0, 5).Value = "LSL"
        Me.gridGages.ColumnHeader.Cells.Get(0, 6).Value = "USL"
        Me.gridGages.ColumnHeader.Cells.Get(0, 7).Value = "Mass (kg)"
        Me.gridGages.ColumnHeader.Cells.Get(0, 8).Value = "CofMass (%)"
        Me.gridGages.ColumnHeader.Cells.Get(0, 9).Value = "Kill Points"
        Me.gridGages.ColumnHeader.Cells.Get(0, 10).Value = "Tm Const (m/s)"
        TextCellType1.CharacterSet = CType(2, FarPoint.Win.Spread.CellType.CharacterSet)
        TextCellType1.MaxLength = 4
        Me.gridGages.Columns.Get(0).CellType = TextCellType1
        Me.gridGages.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.gridGages.Columns.Get(0).Label = "Description (4 max)"
        Me.gridGages.Columns.Get(0).Width = 105.0!
        TextCellType2.CharacterSet = CType(2, FarPoint.Win.Spread.CellType.CharacterSet)
        TextCellType2.MaxLength = 8
        Me.gridGages.Columns.Get(1).CellType = TextCellType2
        Me.gridGages.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.gridGages.Columns.Get(1).Label = "Models (8 max)"
        Me.gridGages.Columns.Get(1).Locked = False
        Me.gridGages.Columns.Get(1).Width = 94.0!
        Me.gridGages.Columns.Get(2).CellType = CheckBoxCellType2
        Me.gridGages.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.gridGages.Columns.Get(2).Label = "Active"
        Me.gridGages.Columns.Get(2).Width = 56.0!
        ComboBoxCellType1.ItemData = New String() {""}
        ComboBoxCellType1.Items = New String() {"400 Hz Vpeak", "400 Hz Vclosing", "200 Hz Vpeak", "200 Hz Vclosing", "100 Hz Vpeak", "100 Hz Vclosing", "800 Hz Vpeak", "1600 Hz Vpeak", "3200 Hz Vpeak", ""}
        Me.gridGages.Columns.Get(3).CellType = ComboBoxCellType1
        Me.gridGages.Columns.Get(3).Label = "Velocity"
        Me.gridGages.Columns.Get(3).Width = 114.0!
        Me.gridGages.Columns.Get(4).CellType = CheckBoxCellType1
        Me.gridGages.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.gridGages.Columns.Get(4).Label = "Slider (Y/N)"
        Me.gridGages.Columns.Get(4).Width = 97.0!
        NumberCellType1.DecimalPlaces = 2
        NumberCellType1.MaximumValue = 99.99R
        NumberCellType1.MinimumValue = 0.0R
        NumberCellType1.SpinIntegerIncrement = 0.1!
        Me.gridGages.Columns.Get(5).CellType = NumberCellType1
        Me.gridGages.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.gridGages.Columns.Get(5).Label = "LSL"
        Me.gridGages.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.gridGages.Columns.Get(5).Width = 58.0!
        NumberCellType2.DecimalPlaces = 2
        NumberCellType2.MaximumValue = 99.99R
        NumberCellType2.MinimumValue = 0.0R
        NumberCellType2.SpinIntegerIncrement = 0.1!
        Me.gridGages.Columns.Get(6).CellType = NumberCellType2
        Me.gridGages.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.gridGages.Columns.Get(6).Label = "USL"
        Me.gridGages.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.gridGages.Columns.Get(6).Width = 69.0!
        NumberCellType3.DecimalPlaces = 0
        NumberCellType3.MaximumValue = 999.0R
        NumberCellType3.MinimumValue = 1.0R
        Me.gridGages.Columns.Get(7).CellType = NumberCellType3
        Me.gridGages.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.gridGages.Columns.Get(7).Label = "Mass (kg)"
        Me.gridGages.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NumberCellType4.DecimalPlaces = 0
        NumberCellType4.MaximumValue = 999.0R
        NumberCellType4.MinimumValue = 1.0R
        Me.gridGages.Columns.Get(8).CellType = NumberCellType4
        Me.gridGages.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.gridGages.Columns.Get(8).Label = "CofMass (%)"
        Me.gridGages.Columns.Get(8).Locked = False
        Me.gridGages.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.gridGages.Columns.Get(8).Width = 74.0!
        NumberCellType5.DecimalPlaces = 0
        NumberCellType5.MaximumValue = 99.0R
        NumberCellType5.MinimumValue = 1.0R
        Me.gridGages.Columns.Get(9).CellType = NumberCellType5
        Me.gridGages.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.gridGages.Columns.Get(9).Label = "Kill Points"
        Me.gridGages.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NumberCellType6.DecimalPlaces = 2
        NumberCellType6.MaximumValue = 1.28R
        NumberCellType6.MinimumValue = 0.0R
        Me.gridGages.Columns.Get(10).CellType = NumberCellType6
        Me.gridGages.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.gridGages.Columns.Get(10).Label = "Tm Const (m/s)"
        Me.gridGages.Columns.Get(10).Locked = False
        Me.gridGages.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.gridGages.Columns.Get(10).Width = 90.0!
        Me.gridGages.RowHeader.Columns.Default.Resizable = False
        Me.gridGages.SheetName = "Sheet1"
        Me.gridGages.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GroupBox6.Controls.Add(Me.lblDescriptionText)
        Me.GroupBox6.Controls.Add(Me.chkDescriptionText)
        Me.GroupBox6.Controls.Add(Me.Label65)
        Me.GroupBox6.Controls.Add(Me.Label64)
        Me.GroupBox6.Controls.Add(Me.lblGWHIZ_Firmware_Version)
        Me.GroupBox6.Controls.Add(Me.Label63)
        Me.GroupBox6.Controls.Add(Me.GroupBox17)
        Me.GroupBox6.Controls.Add(Me.GroupBox16)
        Me.GroupBox6.Controls.Add(Me.btnUpdateGWHIZParameters_2)
        Me.GroupBox6.Controls.Add(Me.Label61)
        Me.GroupBox6.Controls.Add(Me.Label60)
        Me.GroupBox6.Controls.Add(Me.Label58)
        Me.GroupBox6.Controls.Add(Me.Label57)
        Me.GroupBox6.Controls.Add(Me.Label56)
        Me.GroupBox6.Controls.Add(Me.cmbForce)
        Me.GroupBox6.Controls.Add(Me.cmbParameters)
        Me.GroupBox6.Controls.Add(Me.cmbVelunits)
        Me.GroupBox6.Controls.Add(Me.txtIDGWHIZ)
        Me.GroupBox6.Controls.Add(Me.Label53)
        Me.GroupBox6.Controls.Add(Me.Label54)
        Me.GroupBox6.Controls.Add(Me.txtTimeOutGWHIZ)
        Me.GroupBox6.Controls.Add(Me.Label55)
        Me.GroupBox6.Controls.Add(Me.txtGageModelGWHIZ)
        Me.GroupBox6.Controls.Add(Me.Label59)
        Me.GroupBox6.Controls.Add(Me.txtGageLabelGWHIZ)
        Me.GroupBox6.Controls.Add(Me.Label62)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'lblDescriptionText
        '
        resources.ApplyResources(Me.lblDescriptionText, "lblDescriptionText")
        Me.lblDescriptionText.Name = "lblDescriptionText"
        '
        'chkDescriptionText
        '
        resources.ApplyResources(Me.chkDescriptionText, "chkDescriptionText")
        Me.chkDescriptionText.Name = "chkDescriptionText"
        Me.chkDescriptionText.UseVisualStyleBackColor = True
        '
        'Label65
        '
        resources.ApplyResources(Me.Label65, "Label65")
        Me.Label65.Name = "Label65"
        '
        'Label64
        '
        resources.ApplyResources(Me.Label64, "Label64")
        Me.Label64.Name = "Label64"
        '
        'lblGWHIZ_Firmware_Version
        '
        resources.ApplyResources(Me.lblGWHIZ_Firmware_Version, "lblGWHIZ_Firmware_Version")
        Me.lblGWHIZ_Firmware_Version.Name = "lblGWHIZ_Firmware_Version"
        '
        'Label63
        '
        resources.ApplyResources(Me.Label63, "Label63")
        Me.Label63.Name = "Label63"
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.chkSendGWHIZTime)
        Me.GroupBox17.Controls.Add(Me.chkSendGWHIZWork)
        Me.GroupBox17.Controls.Add(Me.chkSendGWHIZForce)
        Me.GroupBox17.Controls.Add(Me.chkSendGWHIZVel)
        resources.ApplyResources(Me.GroupBox17, "GroupBox17")
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.TabStop = False
        '
        'chkSendGWHIZTime
        '
        resources.ApplyResources(Me.chkSendGWHIZTime, "chkSendGWHIZTime")
        Me.chkSendGWHIZTime.Name = "chkSendGWHIZTime"
        Me.chkSendGWHIZTime.UseVisualStyleBackColor = True
        '
        'chkSendGWHIZWork
        '
        resources.ApplyResources(Me.chkSendGWHIZWork, "chkSendGWHIZWork")
        Me.chkSendGWHIZWork.Name = "chkSendGWHIZWork"
        Me.chkSendGWHIZWork.UseVisualStyleBackColor = True
        '
        'chkSendGWHIZForce
        '
        resources.ApplyResources(Me.chkSendGWHIZForce, "chkSendGWHIZForce")
        Me.chkSendGWHIZForce.Name = "chkSendGWHIZForce"
        Me.chkSendGWHIZForce.UseVisualStyleBackColor = True
        '
        'chkSendGWHIZVel
        '
        resources.ApplyResources(Me.chkSendGWHIZVel, "chkSendGWHIZVel")
        Me.chkSendGWHIZVel.Name = "chkSendGWHIZVel"
        Me.chkSendGWHIZVel.UseVisualStyleBackColor = True
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.chkDisplayGWHIZTime)
        Me.GroupBox16.Controls.Add(Me.chkDisplayGWHIZWork)
        Me.GroupBox16.Controls.Add(Me.chkDisplayGWHIZForce)
        Me.GroupBox16.Controls.Add(Me.chkDisplayGWHIZVel)
        resources.ApplyResources(Me.GroupBox16, "GroupBox16")
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.TabStop = False
        '
        'chkDisplayGWHIZTime
        '
        resources.ApplyResources(Me.chkDisplayGWHIZTime, "chkDisplayGWHIZTime")
        Me.chkDisplayGWHIZTime.Name = "chkDisplayGWHIZTime"
        Me.chkDisplayGWHIZTime.UseVisualStyleBackColor = True
        '
        'chkDisplayGWHIZWork
        '
        resources.ApplyResources(Me.chkDisplayGWHIZWork, "chkDisplayGWHIZWork")
        Me.chkDisplayGWHIZWork.Name = "chkDisplayGWHIZWork"
        Me.chkDisplayGWHIZWork.UseVisualStyleBackColor = True
        '
        'chkDisplayGWHIZForce
        '
        resources.ApplyResources(Me.chkDisplayGWHIZForce, "chkDisplayGWHIZForce")
        Me.chkDisplayGWHIZForce.Name = "chkDisplayGWHIZForce"
        Me.chkDisplayGWHIZForce.UseVisualStyleBackColor = True
        '
        'chkDisplayGWHIZVel
        '
        resources.ApplyResources(Me.chkDisplayGWHIZVel, "chkDisplayGWHIZVel")
        Me.chkDisplayGWHIZVel.Name = "chkDisplayGWHIZVel"
        Me.chkDisplayGWHIZVel.UseVisualStyleBackColor = True
        '
        'btnUpdateGWHIZParameters_2
        '
        Me.btnUpdateGWHIZParameters_2.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.btnUpdateGWHIZParameters_2, "btnUpdateGWHIZParameters_2")
        Me.btnUpdateGWHIZParameters_2.Name = "btnUpdateGWHIZParameters_2"
        Me.btnUpdateGWHIZParameters_2.UseVisualStyleBackColor = False
        '
        'Label61
        '
        resources.ApplyResources(Me.Label61, "Label61")
        Me.Label61.Name = "Label61"
        '
        'Label60
        '
        resources.ApplyResources(Me.Label60, "Label60")
        Me.Label60.Name = "Label60"
        '
        'Label58
        '
        resources.ApplyResources(Me.Label58, "Label58")
        Me.Label58.Name = "Label58"
        '
        'Label57
        '
        resources.ApplyResources(Me.Label57, "Label57")
        Me.Label57.Name = "Label57"
        '
        'Label56
        '
        resources.ApplyResources(Me.Label56, "Label56")
        Me.Label56.Name = "Label56"
        '
        'cmbForce
        '
        Me.cmbForce.FormattingEnabled = True
        Me.cmbForce.Items.AddRange(New Object() {resources.GetString("cmbForce.Items"), resources.GetString("cmbForce.Items1")})
        resources.ApplyResources(Me.cmbForce, "cmbForce")
        Me.cmbForce.Name = "cmbForce"
        '
        'cmbParameters
        '
        Me.cmbParameters.FormattingEnabled = True
        Me.cmbParameters.Items.AddRange(New Object() {resources.GetString("cmbParameters.Items"), resources.GetString("cmbParameters.Items1"), resources.GetString("cmbParameters.Items2")})
        resources.ApplyResources(Me.cmbParameters, "cmbParameters")
        Me.cmbParameters.Name = "cmbParameters"
        '
        'cmbVelunits
        '
        Me.cmbVelunits.FormattingEnabled = True
        Me.cmbVelunits.Items.AddRange(New Object() {resources.GetString("cmbVelunits.Items"), resources.GetString("cmbVelunits.Items1")})
        resources.ApplyResources(Me.cmbVelunits, "cmbVelunits")
        Me.cmbVelunits.Name = "cmbVelunits"
        '
        'txtIDGWHIZ
        '
        resources.ApplyResources(Me.txtIDGWHIZ, "txtIDGWHIZ")
        Me.txtIDGWHIZ.Name = "txtIDGWHIZ"
        '
        'Label53
        '
        resources.ApplyResources(Me.Label53, "Label53")
        Me.Label53.Name = "Label53"
        '
        'Label54
        '
        resources.ApplyResources(Me.Label54, "Label54")
        Me.Label54.Name = "Label54"
        '
        'txtTimeOutGWHIZ
        '
        resources.ApplyResources(Me.txtTimeOutGWHIZ, "txtTimeOutGWHIZ")
        Me.txtTimeOutGWHIZ.Name = "txtTimeOutGWHIZ"
        '
        'Label55
        '
        resources.ApplyResources(Me.Label55, "Label55")
        Me.Label55.Name = "Label55"
        '
        'txtGageModelGWHIZ
        '
        resources.ApplyResources(Me.txtGageModelGWHIZ, "txtGageModelGWHIZ")
        Me.txtGageModelGWHIZ.Name = "txtGageModelGWHIZ"
        '
        'Label59
        '
        resources.ApplyResources(Me.Label59, "Label59")
        Me.Label59.Name = "Label59"
        '
        'txtGageLabelGWHIZ
        '
        resources.ApplyResources(Me.txtGageLabelGWHIZ, "txtGageLabelGWHIZ")
        Me.txtGageLabelGWHIZ.Name = "txtGageLabelGWHIZ"
        '
        'Label62
        '
        resources.ApplyResources(Me.Label62, "Label62")
        Me.Label62.Name = "Label62"
        '
        'lblCALNotice
        '
        resources.ApplyResources(Me.lblCALNotice, "lblCALNotice")
        Me.lblCALNotice.Name = "lblCALNotice"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'ConnectionStatus
        '
        Me.ConnectionStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WirelessGageSetupMode})
        resources.ApplyResources(Me.ConnectionStatus, "ConnectionStatus")
        Me.ConnectionStatus.Name = "ConnectionStatus"
        '
        'WirelessGageSetupMode
        '
        Me.WirelessGageSetupMode.Name = "WirelessGageSetupMode"
        resources.ApplyResources(Me.WirelessGageSetupMode, "WirelessGageSetupMode")
        '
        'ErrWarningGrid
        '
        Me.ErrWarningGrid.ContainerControl = Me
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnufill})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        'cmnufill
        '
        Me.cmnufill.Name = "cmnufill"
        resources.ApplyResources(Me.cmnufill, "cmnufill")
        '
        'ProgressBarGWHIZUPload
        '
        resources.ApplyResources(Me.ProgressBarGWHIZUPload, "ProgressBarGWHIZUPload")
        Me.ProgressBarGWHIZUPload.Name = "ProgressBarGWHIZUPload"
        Me.ProgressBarGWHIZUPload.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'EditGages
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ProgressBarGWHIZUPload)
        Me.Controls.Add(Me.ConnectionStatus)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblCALNotice)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimizeBox = False
        Me.Name = "EditGages"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.ErrWarning, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabSGGages.ResumeLayout(False)
        Me.GrpDualSGCal_Axis_B.ResumeLayout(False)
        Me.GrpDualSGCal_Axis_B.PerformLayout()
        Me.grpBatteryLevel_SealGap.ResumeLayout(False)
        Me.grpBatteryLevel_SealGap.PerformLayout()
        CType(Me.picBatteryLevels_SG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.grpTestWindow.ResumeLayout(False)
        Me.grpTestWindow.PerformLayout()
        Me.grpMaster.ResumeLayout(False)
        Me.grpMaster.PerformLayout()
        Me.grpGaugeConfirgurations.ResumeLayout(False)
        Me.grpGaugeConfirgurations.PerformLayout()
        Me.GrpSGDualInvertSignB_Axis.ResumeLayout(False)
        Me.GrpSGDualInvertSignB_Axis.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.Tab200Probe.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.grpProbeTestWindow.ResumeLayout(False)
        Me.grpProbeTestWindow.PerformLayout()
        Me.grpProbeMaster.ResumeLayout(False)
        Me.grpProbeMaster.PerformLayout()
        Me.grpProbeConfiguration.ResumeLayout(False)
        Me.grpProbeConfiguration.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.TabTPProbe.ResumeLayout(False)
        Me.grpBatteryLevel_TP.ResumeLayout(False)
        Me.grpBatteryLevel_TP.PerformLayout()
        CType(Me.picBatteryLevels_TP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTPBXisMaster.ResumeLayout(False)
        Me.grpTPBXisMaster.PerformLayout()
        Me.gprTP_A_B_Axis_Mastered.ResumeLayout(False)
        Me.gprTP_A_B_Axis_Mastered.PerformLayout()
        Me.grpTPTestWindow.ResumeLayout(False)
        Me.grpTPTestWindow.PerformLayout()
        Me.grpTPAxisMaster.ResumeLayout(False)
        Me.grpTPAxisMaster.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.Tab241Gauge.ResumeLayout(False)
        Me.grpBatteryLevel_241.ResumeLayout(False)
        Me.grpBatteryLevel_241.PerformLayout()
        CType(Me.picBatteryLevels_241, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpGAPMaster.ResumeLayout(False)
        Me.grpGAPMaster.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.grpFGTestWindow.ResumeLayout(False)
        Me.grpFGTestWindow.PerformLayout()
        Me.grpFlushMaster.ResumeLayout(False)
        Me.grpFlushMaster.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.TabGWHIZ.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.GridSpread, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridGages, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.ConnectionStatus.ResumeLayout(False)
        Me.ConnectionStatus.PerformLayout()
        CType(Me.ErrWarningGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
