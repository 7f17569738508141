Partial Class sql00000
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim BinSerializer1 As RemObjects.SDK.BinSerializer = New RemObjects.SDK.BinSerializer
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(sql00000))
        Me.RibbonControl = New DevExpress.XtraBars.Ribbon.RibbonControl
        Me.biClose = New DevExpress.XtraBars.BarButtonItem
        Me.biDownloadUpload = New DevExpress.XtraBars.BarButtonItem
        Me.biSetupConnectivity = New DevExpress.XtraBars.BarButtonItem
        Me.biCheckUpdates = New DevExpress.XtraBars.BarButtonItem
        Me.chkMinimize = New DevExpress.XtraBars.BarEditItem
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.rpgFile = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.rpgPerforme = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPage2 = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.rpgHelp = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar
        Me.remoteDataAdapter = New RemObjects.DataAbstract.RemoteDataAdapter(Me.components)
        Me.binDataStreamer = New RemObjects.DataAbstract.Bin2DataStreamer(Me.components)
        Me.remoteService = New RemObjects.SDK.RemoteService(Me.components)
        Me.clientChannel = New RemObjects.SDK.IpHttpClientChannel
        Me.message = New RemObjects.SDK.BinMessage
        Me.gcConnectionDashBoard = New DevExpress.XtraEditors.GroupControl
        Me.lblCheckSQLCounter = New DevExpress.XtraEditors.LabelControl
        Me.txtTest03_ClientSocketConnection = New DevExpress.XtraEditors.RadioGroup
        Me.txtTest02_POSDatabaseConnection = New DevExpress.XtraEditors.RadioGroup
        Me.txtTest01_iCenterConnection = New DevExpress.XtraEditors.RadioGroup
        Me.LabelControl26 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl25 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl24 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.txtICenterDatabase = New DevExpress.XtraEditors.TextEdit
        Me.lblConnectDatabase = New DevExpress.XtraEditors.LabelControl
        Me.txtPOSDatabaseName = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl
        Me.txtAcClientSocketID = New DevExpress.XtraEditors.TextEdit
        Me.lblAcCompanyID = New DevExpress.XtraEditors.LabelControl
        Me.txtAcCompanyID = New DevExpress.XtraEditors.TextEdit
        Me.pnlConnectionAction = New DevExpress.XtraEditors.PanelControl
        Me.lblConnectStatus = New DevExpress.XtraEditors.LabelControl
        Me.mdiManager = New DevExpress.XtraTabbedMdi.XtraTabbedMdiManager(Me.components)
        Me.mnuSystemTray = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MinimizeToTrayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.nfiMain = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.StyleController1 = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.DefaultBarAndDockingController1 = New DevExpress.XtraBars.DefaultBarAndDockingController(Me.components)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.remoteDataAdapter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcConnectionDashBoard, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcConnectionDashBoard.SuspendLayout()
        CType(Me.txtTest03_ClientSocketConnection.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTest02_POSDatabaseConnection.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTest01_iCenterConnection.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtICenterDatabase.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPOSDatabaseName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAcClientSocketID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlConnectionAction, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlConnectionAction.SuspendLayout()
        CType(Me.mdiManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuSystemTray.SuspendLayout()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DefaultBarAndDockingController1.Controller, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationButtonText = Nothing
        Me.RibbonControl.ButtonGroupsVertAlign = DevExpress.Utils.VertAlignment.Default
        Me.RibbonControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.biClose, Me.biDownloadUpload, Me.biSetupConnectivity, Me.biCheckUpdates, Me.chkMinimize})
        Me.RibbonControl.ItemsVertAlign = DevExpress.Utils.VertAlignment.Default
        Me.RibbonControl.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl.MaxItemId = 16
        Me.RibbonControl.MdiMergeStyle = DevExpress.XtraBars.Ribbon.RibbonMdiMergeStyle.Default
        Me.RibbonControl.Name = "RibbonControl"
        Me.RibbonControl.PageCategoryAlignment = DevExpress.XtraBars.Ribbon.RibbonPageCategoryAlignment.Default
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1, Me.RibbonPage2})
        Me.RibbonControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemTextEdit1, Me.RepositoryItemCheckEdit1})
        Me.RibbonControl.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.Office2010
        Me.RibbonControl.SelectedPage = Me.RibbonPage1
        Me.RibbonControl.ShowExpandCollapseButton = DevExpress.Utils.DefaultBoolean.[Default]
        Me.RibbonControl.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Default
        Me.RibbonControl.Size = New System.Drawing.Size(1189, 143)
        Me.RibbonControl.StatusBar = Me.RibbonStatusBar
        Me.RibbonControl.ToolbarLocation = DevExpress.XtraBars.Ribbon.RibbonQuickAccessToolbarLocation.Default
        '
        'biClose
        '
        Me.biClose.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Default
        Me.biClose.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.biClose.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.biClose.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Default
        Me.biClose.Caption = "Close"
        Me.biClose.Id = 1
        Me.biClose.ItemClickFireMode = DevExpress.XtraBars.BarItemEventFireMode.Default
        Me.biClose.LargeGlyph = My.Resources.Resources.Close
        Me.biClose.MergeType = DevExpress.XtraBars.BarMenuMerge.Add
        Me.biClose.Name = "biClose"
        Me.biClose.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        '
        'biDownloadUpload
        '
        Me.biDownloadUpload.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Default
        Me.biDownloadUpload.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.biDownloadUpload.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.biDownloadUpload.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Default
        Me.biDownloadUpload.Caption = "Download && Upload"
        Me.biDownloadUpload.Glyph = My.Resources.Resources.data_refresh
        Me.biDownloadUpload.Id = 5
        Me.biDownloadUpload.ItemClickFireMode = DevExpress.XtraBars.BarItemEventFireMode.Default
        Me.biDownloadUpload.LargeGlyph = My.Resources.Resources.data_refresh
        Me.biDownloadUpload.MergeType = DevExpress.XtraBars.BarMenuMerge.Add
        Me.biDownloadUpload.Name = "biDownloadUpload"
        Me.biDownloadUpload.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        '
        'biSetupConnectivity
        '
        Me.biSetupConnectivity.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Default
        Me.biSetupConnectivity.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.biSetupConnectivity.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.biSetupConnectivity.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Default
        Me.biSetupConnectivity.Caption = "Setup Server Connection"
        Me.biSetupConnectivity.Id = 8
        Me.biSetupConnectivity.ItemClickFireMode = DevExpress.XtraBars.BarItemEventFireMode.Default
        Me.biSetupConnectivity.LargeGlyph = My.Resources.Resources.iCintegration_SQL_64
        Me.biSetupConnectivity.MergeType = DevExpress.XtraBars.BarMenuMerge.Add
        Me.biSetupConnectivity.Name = "biSetupConnectivity"
        Me.biSetupConnectivity.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        '
        'biCheckUpdates
        '
        Me.biCheckUpdates.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Default
        Me.biCheckUpdates.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.biCheckUpdates.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.biCheckUpdates.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Default
        Me.biCheckUpdates.Caption = "Check Updates"
        Me.biCheckUpdates.Id = 13
        Me.biCheckUpdates.ItemClickFireMode = DevExpress.XtraBars.BarItemEventFireMode.Default
        Me.biCheckUpdates.LargeGlyph = My.Resources.Resources.server_to_client
        Me.biCheckUpdates.MergeType = DevExpress.XtraBars.BarMenuMerge.Add
        Me.biCheckUpdates.Name = "biCheckUpdates"
        Me.biCheckUpdates.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        '
        'chkMinimize
        '
        Me.chkMinimize.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.chkMinimize.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.chkMinimize.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.chkMinimize.Caption = "Auto Minimize to Tray"
        Me.chkMinimize.CaptionAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.chkMinimize.Edit = Me.RepositoryItemCheckEdit1
        Me.chkMinimize.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
        Me.chkMinimize.EditValue = True
        Me.chkMinimize.Id = 15
        Me.chkMinimize.ItemClickFireMode = DevExpress.XtraBars.BarItemEventFireMode.Default
        Me.chkMinimize.MergeType = DevExpress.XtraBars.BarMenuMerge.Add
        Me.chkMinimize.Name = "chkMinimize"
        Me.chkMinimize.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AccessibleRole = System.Windows.Forms.AccessibleRole.Default
        Me.RepositoryItemCheckEdit1.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.RepositoryItemCheckEdit1.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.RepositoryItemCheckEdit1.Appearance.Options.UseBackColor = True
        Me.RepositoryItemCheckEdit1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.RepositoryItemCheckEdit1.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.RepositoryItemCheckEdit1.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.RepositoryItemCheckEdit1.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.RepositoryItemCheckEdit1.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.RepositoryItemCheckEdit1.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.RepositoryItemCheckEdit1.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.RepositoryItemCheckEdit1.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.RepositoryItemCheckEdit1.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.RepositoryItemCheckEdit1.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.RepositoryItemCheckEdit1.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.RepositoryItemCheckEdit1.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.RepositoryItemCheckEdit1.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.RepositoryItemCheckEdit1.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.RepositoryItemCheckEdit1.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.RepositoryItemCheckEdit1.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.RepositoryItemCheckEdit1.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.RepositoryItemCheckEdit1.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.RepositoryItemCheckEdit1.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.RepositoryItemCheckEdit1.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.RepositoryItemCheckEdit1.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.RepositoryItemCheckEdit1.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.RepositoryItemCheckEdit1.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.RepositoryItemCheckEdit1.CheckStyle = CType(-2, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.RepositoryItemCheckEdit1.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.RepositoryItemCheckEdit1.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.Default
        Me.RepositoryItemCheckEdit1.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        Me.RepositoryItemCheckEdit1.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Inactive
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgFile, Me.RibbonPageGroup1, Me.rpgPerforme})
        Me.RibbonPage1.ImageAlign = DevExpress.Utils.HorzAlignment.Default
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Main"
        '
        'rpgFile
        '
        Me.rpgFile.ItemLinks.Add(Me.biClose)
        Me.rpgFile.Name = "rpgFile"
        Me.rpgFile.Text = "File"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.biSetupConnectivity)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Connectivity"
        '
        'rpgPerforme
        '
        Me.rpgPerforme.ItemLinks.Add(Me.biDownloadUpload)
        Me.rpgPerforme.Name = "rpgPerforme"
        Me.rpgPerforme.Text = "Perform"
        '
        'RibbonPage2
        '
        Me.RibbonPage2.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgHelp})
        Me.RibbonPage2.ImageAlign = DevExpress.Utils.HorzAlignment.Default
        Me.RibbonPage2.Name = "RibbonPage2"
        Me.RibbonPage2.Text = "Help"
        '
        'rpgHelp
        '
        Me.rpgHelp.ItemLinks.Add(Me.biCheckUpdates)
        Me.rpgHelp.Name = "rpgHelp"
        Me.rpgHelp.Text = "Check Updates"
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AccessibleRole = System.Windows.Forms.AccessibleRole.Default
        Me.RepositoryItemTextEdit1.AllowNullInput = DevExpress.Utils.DefaultBoolean.[Default]
        Me.RepositoryItemTextEdit1.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.RepositoryItemTextEdit1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.RepositoryItemTextEdit1.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.RepositoryItemTextEdit1.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.RepositoryItemTextEdit1.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.RepositoryItemTextEdit1.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.RepositoryItemTextEdit1.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.RepositoryItemTextEdit1.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.RepositoryItemTextEdit1.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.RepositoryItemTextEdit1.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.RepositoryItemTextEdit1.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.RepositoryItemTextEdit1.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.RepositoryItemTextEdit1.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.RepositoryItemTextEdit1.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.RepositoryItemTextEdit1.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.RepositoryItemTextEdit1.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.RepositoryItemTextEdit1.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.RepositoryItemTextEdit1.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.RepositoryItemTextEdit1.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.RepositoryItemTextEdit1.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.RepositoryItemTextEdit1.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.RepositoryItemTextEdit1.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.RepositoryItemTextEdit1.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.RepositoryItemTextEdit1.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
        Me.RepositoryItemTextEdit1.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.RepositoryItemTextEdit1.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.RepositoryItemTextEdit1.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.Default
        Me.RepositoryItemTextEdit1.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.RepositoryItemTextEdit1.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.Default
        Me.RepositoryItemTextEdit1.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.RibbonStatusBar.ItemLinks.Add(Me.chkMinimize)
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 777)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.RibbonControl
        Me.RibbonStatusBar.Size = New System.Drawing.Size(1189, 25)
        '
        'remoteDataAdapter
        '
        '
        '
        '
        Me.remoteDataAdapter.DataRequestCall.MethodName = "GetData"
        Me.remoteDataAdapter.DataRequestCall.Parameters.Clear()
        Me.remoteDataAdapter.DataRequestCall.Parameters.Add("aTableNameArray", "StringArray", RemObjects.SDK.ParameterDirection.In)
        Me.remoteDataAdapter.DataRequestCall.Parameters.Add("aTableRequestInfoArray", "TableRequestInfoArray", RemObjects.SDK.ParameterDirection.In)
        Me.remoteDataAdapter.DataRequestCall.Parameters.Add("Result", "Binary", RemObjects.SDK.ParameterDirection.Result)
        Me.remoteDataAdapter.DataRequestCall.OutgoingTableNamesParameter = "aTableNameArray"
        Me.remoteDataAdapter.DataRequestCall.IncomingDataParameter = "Result"
        Me.remoteDataAdapter.DataStreamer = Me.binDataStreamer
        '
        '
        '
        Me.remoteDataAdapter.DataUpdateCall.MethodName = "UpdateData"
        Me.remoteDataAdapter.DataUpdateCall.Parameters.Clear()
        Me.remoteDataAdapter.DataUpdateCall.Parameters.Add("aDelta", "Binary", RemObjects.SDK.ParameterDirection.In)
        Me.remoteDataAdapter.DataUpdateCall.Parameters.Add("Result", "Binary", RemObjects.SDK.ParameterDirection.Result)
        Me.remoteDataAdapter.DataUpdateCall.OutgoingDeltaParameter = "aDelta"
        Me.remoteDataAdapter.DataUpdateCall.IncomingDeltaParameter = "Result"
        Me.remoteDataAdapter.DynamicSelect = True
        Me.remoteDataAdapter.RemoteService = Me.remoteService
        '
        '
        '
        Me.remoteDataAdapter.SchemaCall.MethodName = "GetSchema"
        Me.remoteDataAdapter.SchemaCall.Parameters.Clear()
        Me.remoteDataAdapter.SchemaCall.Parameters.Add("aFilter", "String", RemObjects.SDK.ParameterDirection.In)
        Me.remoteDataAdapter.SchemaCall.Parameters.Add("Result", "String", RemObjects.SDK.ParameterDirection.Result)
        Me.remoteDataAdapter.SchemaCall.IncomingSchemaParameter = "Result"
        Me.remoteDataAdapter.ScriptProvider = Nothing
        '
        'binDataStreamer
        '
        Me.binDataStreamer.SendReducedDelta = False
        '
        'remoteService
        '
        Me.remoteService.Channel = Me.clientChannel
        Me.remoteService.Message = Me.message
        Me.remoteService.ServiceName = STR_SmartIMSService
        '
        'clientChannel
        '
        Me.clientChannel.Password = ""
        Me.clientChannel.TargetUrl = "http://localhost:8000/bin"
        Me.clientChannel.UseConnectionPooling = True
        Me.clientChannel.UserName = ""
        '
        'message
        '
        Me.message.ContentType = "application/octet-stream"
        Me.message.InterfaceName = STR_SmartIMSService
        Me.message.MaxDecompressedMessageSize = 524288000
        Me.message.MaxMessageSize = 524288000
        Me.message.MessageName = "GetSchema"
        BinSerializer1.TypeFactory = Nothing
        Me.message.SerializerInstance = BinSerializer1
        '
        'gcConnectionDashBoard
        '
        Me.gcConnectionDashBoard.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.gcConnectionDashBoard.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.gcConnectionDashBoard.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.gcConnectionDashBoard.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.gcConnectionDashBoard.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.gcConnectionDashBoard.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.gcConnectionDashBoard.AppearanceCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.gcConnectionDashBoard.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.gcConnectionDashBoard.AppearanceCaption.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.gcConnectionDashBoard.AppearanceCaption.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.gcConnectionDashBoard.AppearanceCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.gcConnectionDashBoard.AppearanceCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.gcConnectionDashBoard.CaptionImageLocation = DevExpress.Utils.GroupElementLocation.Default
        Me.gcConnectionDashBoard.CaptionLocation = DevExpress.Utils.Locations.Default
        Me.gcConnectionDashBoard.ContentImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.gcConnectionDashBoard.Controls.Add(Me.lblCheckSQLCounter)
        Me.gcConnectionDashBoard.Controls.Add(Me.txtTest03_ClientSocketConnection)
        Me.gcConnectionDashBoard.Controls.Add(Me.txtTest02_POSDatabaseConnection)
        Me.gcConnectionDashBoard.Controls.Add(Me.txtTest01_iCenterConnection)
        Me.gcConnectionDashBoard.Controls.Add(Me.LabelControl26)
        Me.gcConnectionDashBoard.Controls.Add(Me.LabelControl25)
        Me.gcConnectionDashBoard.Controls.Add(Me.LabelControl24)
        Me.gcConnectionDashBoard.Controls.Add(Me.LabelControl1)
        Me.gcConnectionDashBoard.Controls.Add(Me.txtICenterDatabase)
        Me.gcConnectionDashBoard.Controls.Add(Me.lblConnectDatabase)
        Me.gcConnectionDashBoard.Controls.Add(Me.txtPOSDatabaseName)
        Me.gcConnectionDashBoard.Controls.Add(Me.LabelControl5)
        Me.gcConnectionDashBoard.Controls.Add(Me.LabelControl4)
        Me.gcConnectionDashBoard.Controls.Add(Me.txtAcClientSocketID)
        Me.gcConnectionDashBoard.Controls.Add(Me.lblAcCompanyID)
        Me.gcConnectionDashBoard.Controls.Add(Me.txtAcCompanyID)
        Me.gcConnectionDashBoard.Controls.Add(Me.pnlConnectionAction)
        Me.gcConnectionDashBoard.Dock = System.Windows.Forms.DockStyle.Left
        Me.gcConnectionDashBoard.Location = New System.Drawing.Point(0, 143)
        Me.gcConnectionDashBoard.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.gcConnectionDashBoard.Name = "gcConnectionDashBoard"
        Me.gcConnectionDashBoard.Size = New System.Drawing.Size(298, 634)
        Me.gcConnectionDashBoard.TabIndex = 6
        Me.gcConnectionDashBoard.Text = "Connection Dash Board"
        '
        'lblCheckSQLCounter
        '
        Me.lblCheckSQLCounter.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.lblCheckSQLCounter.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblCheckSQLCounter.Appearance.ForeColor = System.Drawing.Color.Maroon
        Me.lblCheckSQLCounter.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.lblCheckSQLCounter.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblCheckSQLCounter.Appearance.Options.UseFont = True
        Me.lblCheckSQLCounter.Appearance.Options.UseForeColor = True
        Me.lblCheckSQLCounter.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.lblCheckSQLCounter.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.lblCheckSQLCounter.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.lblCheckSQLCounter.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.lblCheckSQLCounter.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.lblCheckSQLCounter.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Default
        Me.lblCheckSQLCounter.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCheckSQLCounter.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.lblCheckSQLCounter.LineLocation = DevExpress.XtraEditors.LineLocation.Default
        Me.lblCheckSQLCounter.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Default
        Me.lblCheckSQLCounter.Location = New System.Drawing.Point(21, 217)
        Me.lblCheckSQLCounter.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.lblCheckSQLCounter.Name = "lblCheckSQLCounter"
        Me.lblCheckSQLCounter.Size = New System.Drawing.Size(172, 13)
        Me.lblCheckSQLCounter.TabIndex = 82
        Me.lblCheckSQLCounter.Text = "0 counter not sync to i-Center."
        Me.lblCheckSQLCounter.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.lblCheckSQLCounter.Visible = False
        '
        'txtTest03_ClientSocketConnection
        '
        Me.txtTest03_ClientSocketConnection.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtTest03_ClientSocketConnection.Location = New System.Drawing.Point(24, 461)
        Me.txtTest03_ClientSocketConnection.Name = "txtTest03_ClientSocketConnection"
        Me.txtTest03_ClientSocketConnection.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.Default
        Me.txtTest03_ClientSocketConnection.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.txtTest03_ClientSocketConnection.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtTest03_ClientSocketConnection.Properties.Appearance.Options.UseBackColor = True
        Me.txtTest03_ClientSocketConnection.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtTest03_ClientSocketConnection.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtTest03_ClientSocketConnection.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtTest03_ClientSocketConnection.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtTest03_ClientSocketConnection.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtTest03_ClientSocketConnection.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtTest03_ClientSocketConnection.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtTest03_ClientSocketConnection.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtTest03_ClientSocketConnection.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtTest03_ClientSocketConnection.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtTest03_ClientSocketConnection.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtTest03_ClientSocketConnection.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtTest03_ClientSocketConnection.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtTest03_ClientSocketConnection.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtTest03_ClientSocketConnection.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtTest03_ClientSocketConnection.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtTest03_ClientSocketConnection.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtTest03_ClientSocketConnection.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtTest03_ClientSocketConnection.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtTest03_ClientSocketConnection.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtTest03_ClientSocketConnection.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtTest03_ClientSocketConnection.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtTest03_ClientSocketConnection.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtTest03_ClientSocketConnection.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
        Me.txtTest03_ClientSocketConnection.Properties.Columns = 2
        Me.txtTest03_ClientSocketConnection.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtTest03_ClientSocketConnection.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.Default
        Me.txtTest03_ClientSocketConnection.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.txtTest03_ClientSocketConnection.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("Y", "Passed"), New DevExpress.XtraEditors.Controls.RadioGroupItem("N", "Failed")})
        Me.txtTest03_ClientSocketConnection.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.txtTest03_ClientSocketConnection.Size = New System.Drawing.Size(136, 31)
        Me.txtTest03_ClientSocketConnection.TabIndex = 81
        Me.txtTest03_ClientSocketConnection.ToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        '
        'txtTest02_POSDatabaseConnection
        '
        Me.txtTest02_POSDatabaseConnection.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtTest02_POSDatabaseConnection.Location = New System.Drawing.Point(24, 424)
        Me.txtTest02_POSDatabaseConnection.Name = "txtTest02_POSDatabaseConnection"
        Me.txtTest02_POSDatabaseConnection.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.Default
        Me.txtTest02_POSDatabaseConnection.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.txtTest02_POSDatabaseConnection.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtTest02_POSDatabaseConnection.Properties.Appearance.Options.UseBackColor = True
        Me.txtTest02_POSDatabaseConnection.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtTest02_POSDatabaseConnection.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtTest02_POSDatabaseConnection.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtTest02_POSDatabaseConnection.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtTest02_POSDatabaseConnection.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtTest02_POSDatabaseConnection.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtTest02_POSDatabaseConnection.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtTest02_POSDatabaseConnection.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtTest02_POSDatabaseConnection.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtTest02_POSDatabaseConnection.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtTest02_POSDatabaseConnection.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtTest02_POSDatabaseConnection.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtTest02_POSDatabaseConnection.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtTest02_POSDatabaseConnection.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtTest02_POSDatabaseConnection.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtTest02_POSDatabaseConnection.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtTest02_POSDatabaseConnection.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtTest02_POSDatabaseConnection.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtTest02_POSDatabaseConnection.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtTest02_POSDatabaseConnection.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtTest02_POSDatabaseConnection.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtTest02_POSDatabaseConnection.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtTest02_POSDatabaseConnection.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtTest02_POSDatabaseConnection.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
        Me.txtTest02_POSDatabaseConnection.Properties.Columns = 2
        Me.txtTest02_POSDatabaseConnection.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtTest02_POSDatabaseConnection.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.Default
        Me.txtTest02_POSDatabaseConnection.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.txtTest02_POSDatabaseConnection.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("Y", "Passed"), New DevExpress.XtraEditors.Controls.RadioGroupItem("N", "Failed")})
        Me.txtTest02_POSDatabaseConnection.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.txtTest02_POSDatabaseConnection.Size = New System.Drawing.Size(136, 31)
        Me.txtTest02_POSDatabaseConnection.TabIndex = 80
        Me.txtTest02_POSDatabaseConnection.ToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        '
        'txtTest01_iCenterConnection
        '
        Me.txtTest01_iCenterConnection.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtTest01_iCenterConnection.Location = New System.Drawing.Point(24, 387)
        Me.txtTest01_iCenterConnection.Name = "txtTest01_iCenterConnection"
        Me.txtTest01_iCenterConnection.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.Default
        Me.txtTest01_iCenterConnection.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.txtTest01_iCenterConnection.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtTest01_iCenterConnection.Properties.Appearance.Options.UseBackColor = True
        Me.txtTest01_iCenterConnection.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtTest01_iCenterConnection.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtTest01_iCenterConnection.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtTest01_iCenterConnection.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtTest01_iCenterConnection.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtTest01_iCenterConnection.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtTest01_iCenterConnection.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtTest01_iCenterConnection.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtTest01_iCenterConnection.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtTest01_iCenterConnection.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtTest01_iCenterConnection.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtTest01_iCenterConnection.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtTest01_iCenterConnection.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtTest01_iCenterConnection.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtTest01_iCenterConnection.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtTest01_iCenterConnection.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtTest01_iCenterConnection.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtTest01_iCenterConnection.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtTest01_iCenterConnection.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtTest01_iCenterConnection.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtTest01_iCenterConnection.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtTest01_iCenterConnection.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtTest01_iCenterConnection.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtTest01_iCenterConnection.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
        Me.txtTest01_iCenterConnection.Properties.Columns = 2
        Me.txtTest01_iCenterConnection.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtTest01_iCenterConnection.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.Default
        Me.txtTest01_iCenterConnection.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.txtTest01_iCenterConnection.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("Y", "Passed"), New DevExpress.XtraEditors.Controls.RadioGroupItem("N", "Failed")})
        Me.txtTest01_iCenterConnection.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.txtTest01_iCenterConnection.Size = New System.Drawing.Size(136, 31)
        Me.txtTest01_iCenterConnection.TabIndex = 79
        Me.txtTest01_iCenterConnection.ToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        '
        'LabelControl26
        '
        Me.LabelControl26.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.LabelControl26.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl26.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl26.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl26.Appearance.Options.UseFont = True
        Me.LabelControl26.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.LabelControl26.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.LabelControl26.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.LabelControl26.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.LabelControl26.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.LabelControl26.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Default
        Me.LabelControl26.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl26.LineLocation = DevExpress.XtraEditors.LineLocation.Default
        Me.LabelControl26.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Default
        Me.LabelControl26.Location = New System.Drawing.Point(166, 461)
        Me.LabelControl26.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl26.Name = "LabelControl26"
        Me.LabelControl26.Size = New System.Drawing.Size(74, 26)
        Me.LabelControl26.TabIndex = 78
        Me.LabelControl26.Text = "Client Socket " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Registration"
        Me.LabelControl26.ToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        '
        'LabelControl25
        '
        Me.LabelControl25.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.LabelControl25.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl25.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl25.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl25.Appearance.Options.UseFont = True
        Me.LabelControl25.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.LabelControl25.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.LabelControl25.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.LabelControl25.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.LabelControl25.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.LabelControl25.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Default
        Me.LabelControl25.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl25.LineLocation = DevExpress.XtraEditors.LineLocation.Default
        Me.LabelControl25.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Default
        Me.LabelControl25.Location = New System.Drawing.Point(166, 433)
        Me.LabelControl25.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl25.Name = "LabelControl25"
        Me.LabelControl25.Size = New System.Drawing.Size(129, 13)
        Me.LabelControl25.TabIndex = 77
        Me.LabelControl25.Text = "SmartBizSQL Database"
        Me.LabelControl25.ToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        '
        'LabelControl24
        '
        Me.LabelControl24.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.LabelControl24.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl24.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl24.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl24.Appearance.Options.UseFont = True
        Me.LabelControl24.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.LabelControl24.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.LabelControl24.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.LabelControl24.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.LabelControl24.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.LabelControl24.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Default
        Me.LabelControl24.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl24.LineLocation = DevExpress.XtraEditors.LineLocation.Default
        Me.LabelControl24.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Default
        Me.LabelControl24.Location = New System.Drawing.Point(166, 396)
        Me.LabelControl24.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(112, 13)
        Me.LabelControl24.TabIndex = 76
        Me.LabelControl24.Text = "i-Center Connection"
        Me.LabelControl24.ToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        '
        'LabelControl1
        '
        Me.LabelControl1.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.LabelControl1.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl1.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.LabelControl1.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.LabelControl1.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.LabelControl1.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.LabelControl1.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Default
        Me.LabelControl1.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl1.LineLocation = DevExpress.XtraEditors.LineLocation.Default
        Me.LabelControl1.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Default
        Me.LabelControl1.Location = New System.Drawing.Point(21, 126)
        Me.LabelControl1.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(88, 13)
        Me.LabelControl1.TabIndex = 75
        Me.LabelControl1.Text = "i-Center Database"
        Me.LabelControl1.ToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        '
        'txtICenterDatabase
        '
        Me.txtICenterDatabase.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtICenterDatabase.Location = New System.Drawing.Point(21, 145)
        Me.txtICenterDatabase.MenuManager = Me.RibbonControl
        Me.txtICenterDatabase.Name = "txtICenterDatabase"
        Me.txtICenterDatabase.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.Default
        Me.txtICenterDatabase.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtICenterDatabase.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtICenterDatabase.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtICenterDatabase.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtICenterDatabase.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtICenterDatabase.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtICenterDatabase.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtICenterDatabase.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtICenterDatabase.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtICenterDatabase.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtICenterDatabase.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtICenterDatabase.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtICenterDatabase.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtICenterDatabase.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtICenterDatabase.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtICenterDatabase.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtICenterDatabase.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtICenterDatabase.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtICenterDatabase.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtICenterDatabase.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtICenterDatabase.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtICenterDatabase.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtICenterDatabase.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtICenterDatabase.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtICenterDatabase.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtICenterDatabase.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
        Me.txtICenterDatabase.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txtICenterDatabase.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtICenterDatabase.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.Default
        Me.txtICenterDatabase.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.txtICenterDatabase.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.Default
        Me.txtICenterDatabase.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtICenterDatabase.Properties.ReadOnly = True
        Me.txtICenterDatabase.Size = New System.Drawing.Size(250, 20)
        Me.txtICenterDatabase.TabIndex = 74
        Me.txtICenterDatabase.ToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        '
        'lblConnectDatabase
        '
        Me.lblConnectDatabase.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.lblConnectDatabase.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblConnectDatabase.Appearance.ForeColor = System.Drawing.Color.Maroon
        Me.lblConnectDatabase.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.lblConnectDatabase.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblConnectDatabase.Appearance.Options.UseFont = True
        Me.lblConnectDatabase.Appearance.Options.UseForeColor = True
        Me.lblConnectDatabase.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.lblConnectDatabase.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.lblConnectDatabase.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.lblConnectDatabase.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.lblConnectDatabase.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.lblConnectDatabase.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Default
        Me.lblConnectDatabase.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.lblConnectDatabase.LineLocation = DevExpress.XtraEditors.LineLocation.Default
        Me.lblConnectDatabase.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Default
        Me.lblConnectDatabase.Location = New System.Drawing.Point(24, 352)
        Me.lblConnectDatabase.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.lblConnectDatabase.Name = "lblConnectDatabase"
        Me.lblConnectDatabase.Size = New System.Drawing.Size(245, 13)
        Me.lblConnectDatabase.TabIndex = 65
        Me.lblConnectDatabase.Text = "Failed to connect to database. Please retry."
        Me.lblConnectDatabase.ToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        Me.lblConnectDatabase.Visible = False
        '
        'txtPOSDatabaseName
        '
        Me.txtPOSDatabaseName.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtPOSDatabaseName.Location = New System.Drawing.Point(21, 326)
        Me.txtPOSDatabaseName.MenuManager = Me.RibbonControl
        Me.txtPOSDatabaseName.Name = "txtPOSDatabaseName"
        Me.txtPOSDatabaseName.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.Default
        Me.txtPOSDatabaseName.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtPOSDatabaseName.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtPOSDatabaseName.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtPOSDatabaseName.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtPOSDatabaseName.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtPOSDatabaseName.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtPOSDatabaseName.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtPOSDatabaseName.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtPOSDatabaseName.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtPOSDatabaseName.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtPOSDatabaseName.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtPOSDatabaseName.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtPOSDatabaseName.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtPOSDatabaseName.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtPOSDatabaseName.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtPOSDatabaseName.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtPOSDatabaseName.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtPOSDatabaseName.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtPOSDatabaseName.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtPOSDatabaseName.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtPOSDatabaseName.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtPOSDatabaseName.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtPOSDatabaseName.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtPOSDatabaseName.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtPOSDatabaseName.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtPOSDatabaseName.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
        Me.txtPOSDatabaseName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txtPOSDatabaseName.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtPOSDatabaseName.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.Default
        Me.txtPOSDatabaseName.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.txtPOSDatabaseName.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.Default
        Me.txtPOSDatabaseName.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtPOSDatabaseName.Properties.ReadOnly = True
        Me.txtPOSDatabaseName.Size = New System.Drawing.Size(250, 20)
        Me.txtPOSDatabaseName.TabIndex = 69
        Me.txtPOSDatabaseName.ToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        '
        'LabelControl5
        '
        Me.LabelControl5.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.LabelControl5.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl5.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl5.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.LabelControl5.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.LabelControl5.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.LabelControl5.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.LabelControl5.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.LabelControl5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Default
        Me.LabelControl5.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl5.LineLocation = DevExpress.XtraEditors.LineLocation.Default
        Me.LabelControl5.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Default
        Me.LabelControl5.Location = New System.Drawing.Point(21, 306)
        Me.LabelControl5.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(179, 13)
        Me.LabelControl5.TabIndex = 68
        Me.LabelControl5.Text = "Connection to SmartBizSQL Database"
        Me.LabelControl5.ToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        '
        'LabelControl4
        '
        Me.LabelControl4.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.LabelControl4.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl4.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl4.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.LabelControl4.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.LabelControl4.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.LabelControl4.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.LabelControl4.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Default
        Me.LabelControl4.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl4.LineLocation = DevExpress.XtraEditors.LineLocation.Default
        Me.LabelControl4.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Default
        Me.LabelControl4.Location = New System.Drawing.Point(21, 171)
        Me.LabelControl4.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(76, 13)
        Me.LabelControl4.TabIndex = 67
        Me.LabelControl4.Text = "Client Socket ID"
        Me.LabelControl4.ToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        '
        'txtAcClientSocketID
        '
        Me.txtAcClientSocketID.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtAcClientSocketID.Location = New System.Drawing.Point(21, 191)
        Me.txtAcClientSocketID.MenuManager = Me.RibbonControl
        Me.txtAcClientSocketID.Name = "txtAcClientSocketID"
        Me.txtAcClientSocketID.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.Default
        Me.txtAcClientSocketID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtAcClientSocketID.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtAcClientSocketID.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtAcClientSocketID.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtAcClientSocketID.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtAcClientSocketID.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtAcClientSocketID.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtAcClientSocketID.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtAcClientSocketID.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtAcClientSocketID.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtAcClientSocketID.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtAcClientSocketID.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtAcClientSocketID.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtAcClientSocketID.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtAcClientSocketID.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtAcClientSocketID.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtAcClientSocketID.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtAcClientSocketID.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtAcClientSocketID.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtAcClientSocketID.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtAcClientSocketID.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtAcClientSocketID.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtAcClientSocketID.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtAcClientSocketID.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtAcClientSocketID.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtAcClientSocketID.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
        Me.txtAcClientSocketID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txtAcClientSocketID.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtAcClientSocketID.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.Default
        Me.txtAcClientSocketID.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.txtAcClientSocketID.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.Default
        Me.txtAcClientSocketID.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtAcClientSocketID.Properties.ReadOnly = True
        Me.txtAcClientSocketID.Size = New System.Drawing.Size(250, 20)
        Me.txtAcClientSocketID.TabIndex = 66
        Me.txtAcClientSocketID.ToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        '
        'lblAcCompanyID
        '
        Me.lblAcCompanyID.Location = New System.Drawing.Point(21, 240)
        Me.lblAcCompanyID.Name = "lblAcCompanyID"
        Me.lblAcCompanyID.Size = New System.Drawing.Size(60, 13)
        Me.lblAcCompanyID.Text = "Company ID"
        '
        'txtAcCompanyID
        '
        Me.txtAcCompanyID.Location = New System.Drawing.Point(21, 259)
        Me.txtAcCompanyID.Name = "txtAcCompanyID"
        Me.txtAcCompanyID.Properties.ReadOnly = True
        Me.txtAcCompanyID.Size = New System.Drawing.Size(250, 20)
        '
        'pnlConnectionAction
        '
        Me.pnlConnectionAction.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.pnlConnectionAction.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.pnlConnectionAction.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.pnlConnectionAction.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.pnlConnectionAction.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.pnlConnectionAction.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.pnlConnectionAction.ContentImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.pnlConnectionAction.Controls.Add(Me.lblConnectStatus)
        Me.pnlConnectionAction.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlConnectionAction.Location = New System.Drawing.Point(2, 22)
        Me.pnlConnectionAction.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.pnlConnectionAction.Name = "pnlConnectionAction"
        Me.pnlConnectionAction.Size = New System.Drawing.Size(294, 66)
        Me.pnlConnectionAction.TabIndex = 48
        '
        'lblConnectStatus
        '
        Me.lblConnectStatus.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.lblConnectStatus.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblConnectStatus.Appearance.ForeColor = System.Drawing.Color.Maroon
        Me.lblConnectStatus.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.lblConnectStatus.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblConnectStatus.Appearance.Options.UseFont = True
        Me.lblConnectStatus.Appearance.Options.UseForeColor = True
        Me.lblConnectStatus.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.lblConnectStatus.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.lblConnectStatus.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.lblConnectStatus.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.lblConnectStatus.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.lblConnectStatus.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblConnectStatus.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.lblConnectStatus.LineLocation = DevExpress.XtraEditors.LineLocation.Default
        Me.lblConnectStatus.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Default
        Me.lblConnectStatus.Location = New System.Drawing.Point(33, 15)
        Me.lblConnectStatus.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.lblConnectStatus.Name = "lblConnectStatus"
        Me.lblConnectStatus.Size = New System.Drawing.Size(229, 13)
        Me.lblConnectStatus.TabIndex = 47
        Me.lblConnectStatus.Text = "Failed to connect to server. Please retry."
        Me.lblConnectStatus.ToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        Me.lblConnectStatus.Visible = False
        '
        'mdiManager
        '
        Me.mdiManager.AllowDragDrop = DevExpress.Utils.DefaultBoolean.[Default]
        Me.mdiManager.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.mdiManager.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.mdiManager.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.mdiManager.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.mdiManager.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.mdiManager.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.mdiManager.AppearancePage.Header.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.mdiManager.AppearancePage.Header.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.mdiManager.AppearancePage.Header.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.mdiManager.AppearancePage.Header.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.mdiManager.AppearancePage.Header.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.mdiManager.AppearancePage.Header.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.mdiManager.AppearancePage.HeaderActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.mdiManager.AppearancePage.HeaderActive.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.mdiManager.AppearancePage.HeaderActive.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.mdiManager.AppearancePage.HeaderActive.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.mdiManager.AppearancePage.HeaderActive.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.mdiManager.AppearancePage.HeaderActive.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.mdiManager.AppearancePage.HeaderDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.mdiManager.AppearancePage.HeaderDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.mdiManager.AppearancePage.HeaderDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.mdiManager.AppearancePage.HeaderDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.mdiManager.AppearancePage.HeaderDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.mdiManager.AppearancePage.HeaderDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.mdiManager.AppearancePage.HeaderHotTracked.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.mdiManager.AppearancePage.HeaderHotTracked.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.mdiManager.AppearancePage.HeaderHotTracked.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.mdiManager.AppearancePage.HeaderHotTracked.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.mdiManager.AppearancePage.HeaderHotTracked.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.mdiManager.AppearancePage.HeaderHotTracked.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.mdiManager.AppearancePage.PageClient.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.mdiManager.AppearancePage.PageClient.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.mdiManager.AppearancePage.PageClient.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.mdiManager.AppearancePage.PageClient.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.mdiManager.AppearancePage.PageClient.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.mdiManager.AppearancePage.PageClient.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.mdiManager.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
        Me.mdiManager.BorderStylePage = DevExpress.XtraEditors.Controls.BorderStyles.Default
        Me.mdiManager.ClosePageButtonShowMode = DevExpress.XtraTab.ClosePageButtonShowMode.[Default]
        Me.mdiManager.FloatOnDoubleClick = DevExpress.Utils.DefaultBoolean.[Default]
        Me.mdiManager.FloatOnDrag = DevExpress.Utils.DefaultBoolean.[Default]
        Me.mdiManager.HeaderAutoFill = DevExpress.Utils.DefaultBoolean.[Default]
        Me.mdiManager.HeaderButtons = DevExpress.XtraTab.TabButtons.[Default]
        Me.mdiManager.HeaderButtonsShowMode = DevExpress.XtraTab.TabButtonShowMode.[Default]
        Me.mdiManager.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Right
        Me.mdiManager.HeaderOrientation = DevExpress.XtraTab.TabOrientation.[Default]
        Me.mdiManager.MdiParent = Me
        Me.mdiManager.MultiLine = DevExpress.Utils.DefaultBoolean.[Default]
        Me.mdiManager.PageImagePosition = DevExpress.XtraTab.TabPageImagePosition.Near
        Me.mdiManager.SetNextMdiChildMode = DevExpress.XtraTabbedMdi.SetNextMdiChildMode.Default
        Me.mdiManager.ShowHeaderFocus = DevExpress.Utils.DefaultBoolean.[Default]
        Me.mdiManager.ShowToolTips = DevExpress.Utils.DefaultBoolean.[Default]
        '
        'mnuSystemTray
        '
        Me.mnuSystemTray.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MinimizeToTrayToolStripMenuItem, Me.ShowToolStripMenuItem, Me.ToolStripSeparator1, Me.CloseToolStripMenuItem})
        Me.mnuSystemTray.Name = "mnuSystemTray"
        Me.mnuSystemTray.Size = New System.Drawing.Size(167, 76)
        '
        'MinimizeToTrayToolStripMenuItem
        '
        Me.MinimizeToTrayToolStripMenuItem.Name = "MinimizeToTrayToolStripMenuItem"
        Me.MinimizeToTrayToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.MinimizeToTrayToolStripMenuItem.Text = "Minimize To Tray"
        '
        'ShowToolStripMenuItem
        '
        Me.ShowToolStripMenuItem.Name = "ShowToolStripMenuItem"
        Me.ShowToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.ShowToolStripMenuItem.Text = "Show"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(163, 6)
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.CloseToolStripMenuItem.Text = "Close"
        '
        'nfiMain
        '
        Me.nfiMain.ContextMenuStrip = Me.mnuSystemTray
        Me.nfiMain.Icon = CType(resources.GetObject("nfiMain.Icon"), System.Drawing.Icon)
        Me.nfiMain.Text = "Smart BizSQL Client Socket for i-Center"
        '
        'StyleController1
        '
        Me.StyleController1.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.StyleController1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.StyleController1.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.StyleController1.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.StyleController1.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.StyleController1.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.StyleController1.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.StyleController1.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.StyleController1.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.StyleController1.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.StyleController1.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.StyleController1.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.StyleController1.AppearanceDropDown.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.StyleController1.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.StyleController1.AppearanceDropDown.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.StyleController1.AppearanceDropDown.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.StyleController1.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.StyleController1.AppearanceDropDown.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.StyleController1.AppearanceDropDownHeader.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.StyleController1.AppearanceDropDownHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.StyleController1.AppearanceDropDownHeader.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.StyleController1.AppearanceDropDownHeader.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.StyleController1.AppearanceDropDownHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.StyleController1.AppearanceDropDownHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.StyleController1.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.StyleController1.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.StyleController1.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.StyleController1.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.StyleController1.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.StyleController1.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.StyleController1.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.StyleController1.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.StyleController1.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.StyleController1.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.StyleController1.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.StyleController1.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.StyleController1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
        Me.StyleController1.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
        Me.StyleController1.LookAndFeel.SkinName = "Office 2007 Black"
        Me.StyleController1.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.StyleController1.PopupBorderStyle = DevExpress.XtraEditors.Controls.PopupBorderStyles.Default
        '
        'DefaultBarAndDockingController1.Controller
        '
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.Bar.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.Bar.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.Bar.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.Bar.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.Bar.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.Bar.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.Dock.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.Dock.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.Dock.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.Dock.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.Dock.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.Dock.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.MainMenu.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.MainMenu.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.MainMenu.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.MainMenu.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.MainMenu.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.MainMenu.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.StatusBar.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.StatusBar.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.StatusBar.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.StatusBar.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.StatusBar.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.StatusBar.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.SubMenu.Menu.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.SubMenu.Menu.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.SubMenu.Menu.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.SubMenu.Menu.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.SubMenu.Menu.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.SubMenu.Menu.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.SubMenu.MenuBar.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.SubMenu.MenuBar.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.SubMenu.MenuBar.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.SubMenu.MenuBar.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.SubMenu.MenuBar.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.SubMenu.MenuBar.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.SubMenu.MenuCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.SubMenu.MenuCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.SubMenu.MenuCaption.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.SubMenu.MenuCaption.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.SubMenu.MenuCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.SubMenu.MenuCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.SubMenu.SideStrip.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.SubMenu.SideStrip.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.SubMenu.SideStrip.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.SubMenu.SideStrip.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.SubMenu.SideStrip.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.SubMenu.SideStrip.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.SubMenu.SideStripNonRecent.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.SubMenu.SideStripNonRecent.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.SubMenu.SideStripNonRecent.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.SubMenu.SideStripNonRecent.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.SubMenu.SideStripNonRecent.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesBar.SubMenu.SideStripNonRecent.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.ActiveTab.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.ActiveTab.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.ActiveTab.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.ActiveTab.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.ActiveTab.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.ActiveTab.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.FloatFormCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.FloatFormCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.FloatFormCaption.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.FloatFormCaption.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.FloatFormCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.FloatFormCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.FloatFormCaptionActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.FloatFormCaptionActive.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.FloatFormCaptionActive.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.FloatFormCaptionActive.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.FloatFormCaptionActive.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.FloatFormCaptionActive.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.HideContainer.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.HideContainer.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.HideContainer.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.HideContainer.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.HideContainer.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.HideContainer.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.HidePanelButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.HidePanelButton.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.HidePanelButton.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.HidePanelButton.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.HidePanelButton.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.HidePanelButton.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.HidePanelButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.HidePanelButtonActive.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.HidePanelButtonActive.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.HidePanelButtonActive.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.HidePanelButtonActive.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.HidePanelButtonActive.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.Panel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.Panel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.Panel.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.Panel.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.Panel.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.Panel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.PanelCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.PanelCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.PanelCaption.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.PanelCaption.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.PanelCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.PanelCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.PanelCaptionActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.PanelCaptionActive.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.PanelCaptionActive.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.PanelCaptionActive.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.PanelCaptionActive.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.PanelCaptionActive.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.Tabs.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.Tabs.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.Tabs.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.Tabs.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.Tabs.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesDocking.Tabs.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.FormCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.FormCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.FormCaption.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.FormCaption.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.FormCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.FormCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.Gallery.FilterPanelCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.Gallery.FilterPanelCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.Gallery.FilterPanelCaption.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.Gallery.FilterPanelCaption.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.Gallery.FilterPanelCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.Gallery.FilterPanelCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.Gallery.GroupCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.Gallery.GroupCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.Gallery.GroupCaption.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.Gallery.GroupCaption.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.Gallery.GroupCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.Gallery.GroupCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.Gallery.ItemCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.Gallery.ItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.Gallery.ItemCaption.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.Gallery.ItemCaption.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.Gallery.ItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.Gallery.ItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.Gallery.ItemDescription.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.Gallery.ItemDescription.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.Gallery.ItemDescription.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.Gallery.ItemDescription.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.Gallery.ItemDescription.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.Gallery.ItemDescription.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.Item.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.Item.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.Item.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.Item.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.Item.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.Item.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.ItemDescription.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.ItemDescription.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.ItemDescription.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.ItemDescription.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.ItemDescription.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.ItemDescription.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.ItemDescriptionDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.ItemDescriptionDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.ItemDescriptionDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.ItemDescriptionDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.ItemDescriptionDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.ItemDescriptionDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.ItemDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.ItemDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.ItemDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.ItemDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.ItemDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.ItemDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.PageCategory.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.PageCategory.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.PageCategory.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.PageCategory.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.PageCategory.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.PageCategory.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.PageGroupCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.PageGroupCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.PageGroupCaption.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.PageGroupCaption.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.PageGroupCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.PageGroupCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.PageHeader.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.PageHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.PageHeader.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.PageHeader.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.PageHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.DefaultBarAndDockingController1.Controller.AppearancesRibbon.PageHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.DefaultBarAndDockingController1.Controller.LookAndFeel.SkinName = "Office 2007 Black"
        Me.DefaultBarAndDockingController1.Controller.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.DefaultBarAndDockingController1.Controller.PropertiesBar.MenuAnimationType = DevExpress.XtraBars.AnimationType.[Default]
        '
        'sql00000
        '
        Me.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1189, 802)
        Me.ControlBox = False
        Me.Controls.Add(Me.gcConnectionDashBoard)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.RibbonControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "sql00000"
        Me.Ribbon = Me.RibbonControl
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "i-Center Client Socket for SmartBizSQL"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.remoteDataAdapter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcConnectionDashBoard, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcConnectionDashBoard.ResumeLayout(False)
        Me.gcConnectionDashBoard.PerformLayout()
        CType(Me.txtTest03_ClientSocketConnection.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTest02_POSDatabaseConnection.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTest01_iCenterConnection.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtICenterDatabase.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPOSDatabaseName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAcClientSocketID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlConnectionAction, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlConnectionAction.ResumeLayout(False)
        CType(Me.mdiManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuSystemTray.ResumeLayout(False)
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DefaultBarAndDockingController1.Controller, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
