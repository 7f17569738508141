<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class sql40040DownloadUpload
    Inherits SmartIMSSQLClientSocket.smartScreenBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.xtabMain = New DevExpress.XtraTab.XtraTabControl()
        Me.xtpSyncProcess = New DevExpress.XtraTab.XtraTabPage()
        Me.mySql90060ReSyncMemberPoint = New SmartIMSSQLClientSocket.sql90060ReSyncMemberPoint()
        Me.mySql90050SyncStockImage = New SmartIMSSQLClientSocket.sql90050SyncStockImage()
        Me.mySql90040SyncDepositSales = New SmartIMSSQLClientSocket.sql90040SyncDepositSales()
        Me.mySql90030SyncPOSUser = New SmartIMSSQLClientSocket.sql90030SyncAcPersonal()
        Me.mySql90020SyncMemberPoint = New SmartIMSSQLClientSocket.sql90020SyncMemberPoint()
        Me.mySql90010SyncConfirmSales = New SmartIMSSQLClientSocket.sql90010SyncConfirmSales()
        Me.myCli90110SyncMember = New SmartIMSSQLClientSocket.cli90110SyncMember()
        Me.myCli90070SyncStock = New SmartIMSSQLClientSocket.cli90070SyncStock()
        Me.xtpCommandCenter = New DevExpress.XtraTab.XtraTabPage()
        Me.btnProcessAllUpdates = New DevExpress.XtraEditors.SimpleButton()
        Me.btnProcessAllUpload = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.xtabMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtabMain.SuspendLayout()
        Me.xtpSyncProcess.SuspendLayout()
        Me.xtpCommandCenter.SuspendLayout()
        Me.SuspendLayout()
        '
        'xtabMain
        '
        Me.xtabMain.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xtabMain.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.xtabMain.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.xtabMain.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.xtabMain.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.xtabMain.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.xtabMain.AppearancePage.Header.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xtabMain.AppearancePage.Header.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.xtabMain.AppearancePage.Header.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.xtabMain.AppearancePage.Header.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.xtabMain.AppearancePage.Header.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.xtabMain.AppearancePage.Header.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.xtabMain.AppearancePage.HeaderActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xtabMain.AppearancePage.HeaderActive.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.xtabMain.AppearancePage.HeaderActive.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.xtabMain.AppearancePage.HeaderActive.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.xtabMain.AppearancePage.HeaderActive.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.xtabMain.AppearancePage.HeaderActive.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.xtabMain.AppearancePage.HeaderDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xtabMain.AppearancePage.HeaderDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.xtabMain.AppearancePage.HeaderDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.xtabMain.AppearancePage.HeaderDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.xtabMain.AppearancePage.HeaderDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.xtabMain.AppearancePage.HeaderDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.xtabMain.AppearancePage.HeaderHotTracked.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xtabMain.AppearancePage.HeaderHotTracked.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.xtabMain.AppearancePage.HeaderHotTracked.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.xtabMain.AppearancePage.HeaderHotTracked.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.xtabMain.AppearancePage.HeaderHotTracked.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.xtabMain.AppearancePage.HeaderHotTracked.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.xtabMain.AppearancePage.PageClient.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xtabMain.AppearancePage.PageClient.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.xtabMain.AppearancePage.PageClient.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.xtabMain.AppearancePage.PageClient.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.xtabMain.AppearancePage.PageClient.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.xtabMain.AppearancePage.PageClient.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.xtabMain.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.xtabMain.BorderStylePage = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.xtabMain.ClosePageButtonShowMode = DevExpress.XtraTab.ClosePageButtonShowMode.[Default]
        Me.xtabMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xtabMain.HeaderAutoFill = DevExpress.Utils.DefaultBoolean.[Default]
        Me.xtabMain.HeaderButtons = CType(2048, DevExpress.XtraTab.TabButtons)
        Me.xtabMain.HeaderButtonsShowMode = DevExpress.XtraTab.TabButtonShowMode.[Default]
        Me.xtabMain.HeaderLocation = CType(3, DevExpress.XtraTab.TabHeaderLocation)
        Me.xtabMain.HeaderOrientation = DevExpress.XtraTab.TabOrientation.[Default]
        Me.xtabMain.Location = New System.Drawing.Point(0, 0)
        Me.xtabMain.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.xtabMain.MultiLine = DevExpress.Utils.DefaultBoolean.[Default]
        Me.xtabMain.Name = "xtabMain"
        Me.xtabMain.PageImagePosition = CType(0, DevExpress.XtraTab.TabPageImagePosition)
        Me.xtabMain.SelectedTabPage = Me.xtpSyncProcess
        Me.xtabMain.ShowHeaderFocus = DevExpress.Utils.DefaultBoolean.[Default]
        Me.xtabMain.ShowTabHeader = DevExpress.Utils.DefaultBoolean.[Default]
        Me.xtabMain.ShowToolTips = DevExpress.Utils.DefaultBoolean.[Default]
        Me.xtabMain.Size = New System.Drawing.Size(972, 650)
        Me.xtabMain.TabIndex = 0
        Me.xtabMain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpSyncProcess, Me.xtpCommandCenter})
        '
        'xtpSyncProcess
        '
        Me.xtpSyncProcess.Appearance.Header.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xtpSyncProcess.Appearance.Header.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.xtpSyncProcess.Appearance.Header.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.xtpSyncProcess.Appearance.Header.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.xtpSyncProcess.Appearance.Header.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.xtpSyncProcess.Appearance.Header.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.xtpSyncProcess.Appearance.HeaderActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xtpSyncProcess.Appearance.HeaderActive.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.xtpSyncProcess.Appearance.HeaderActive.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.xtpSyncProcess.Appearance.HeaderActive.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.xtpSyncProcess.Appearance.HeaderActive.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.xtpSyncProcess.Appearance.HeaderActive.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.xtpSyncProcess.Appearance.HeaderDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xtpSyncProcess.Appearance.HeaderDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.xtpSyncProcess.Appearance.HeaderDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.xtpSyncProcess.Appearance.HeaderDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.xtpSyncProcess.Appearance.HeaderDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.xtpSyncProcess.Appearance.HeaderDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.xtpSyncProcess.Appearance.HeaderHotTracked.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xtpSyncProcess.Appearance.HeaderHotTracked.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.xtpSyncProcess.Appearance.HeaderHotTracked.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.xtpSyncProcess.Appearance.HeaderHotTracked.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.xtpSyncProcess.Appearance.HeaderHotTracked.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.xtpSyncProcess.Appearance.HeaderHotTracked.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.xtpSyncProcess.Appearance.PageClient.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xtpSyncProcess.Appearance.PageClient.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.xtpSyncProcess.Appearance.PageClient.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.xtpSyncProcess.Appearance.PageClient.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.xtpSyncProcess.Appearance.PageClient.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.xtpSyncProcess.Appearance.PageClient.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.xtpSyncProcess.AutoScroll = True
        Me.xtpSyncProcess.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.xtpSyncProcess.Controls.Add(Me.mySql90060ReSyncMemberPoint)
        Me.xtpSyncProcess.Controls.Add(Me.mySql90050SyncStockImage)
        Me.xtpSyncProcess.Controls.Add(Me.mySql90040SyncDepositSales)
        Me.xtpSyncProcess.Controls.Add(Me.mySql90030SyncPOSUser)
        Me.xtpSyncProcess.Controls.Add(Me.mySql90020SyncMemberPoint)
        Me.xtpSyncProcess.Controls.Add(Me.mySql90010SyncConfirmSales)
        Me.xtpSyncProcess.Controls.Add(Me.myCli90110SyncMember)
        Me.xtpSyncProcess.Controls.Add(Me.myCli90070SyncStock)
        Me.xtpSyncProcess.Name = "xtpSyncProcess"
        Me.xtpSyncProcess.ShowCloseButton = DevExpress.Utils.DefaultBoolean.[Default]
        Me.xtpSyncProcess.Size = New System.Drawing.Size(965, 622)
        Me.xtpSyncProcess.Text = "Synchronize Process"
        Me.xtpSyncProcess.TooltipIconType = CType(9, DevExpress.Utils.ToolTipIconType)
        '
        'mySql90060ReSyncMemberPoint
        '
        Me.mySql90060ReSyncMemberPoint.AcClientSocketSyncID = "ReSyncMemberPoint"
        Me.mySql90060ReSyncMemberPoint.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.mySql90060ReSyncMemberPoint.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.mySql90060ReSyncMemberPoint.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.mySql90060ReSyncMemberPoint.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.mySql90060ReSyncMemberPoint.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.mySql90060ReSyncMemberPoint.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.mySql90060ReSyncMemberPoint.Location = New System.Drawing.Point(383, 173)
        Me.mySql90060ReSyncMemberPoint.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.mySql90060ReSyncMemberPoint.Name = "mySql90060ReSyncMemberPoint"
        Me.mySql90060ReSyncMemberPoint.ProcessAutoRunEnabled = False
        Me.mySql90060ReSyncMemberPoint.ProcessAutoRunInMinute = 60
        Me.mySql90060ReSyncMemberPoint.ProcessEndTime = New Date(CType(0, Long))
        Me.mySql90060ReSyncMemberPoint.ProcessIsDownloadAll = False
        Me.mySql90060ReSyncMemberPoint.ProcessLog = Nothing
        Me.mySql90060ReSyncMemberPoint.ProcessLogDetail = Nothing
        Me.mySql90060ReSyncMemberPoint.ProcessNextRunTime = New Date(2014, 8, 14, 18, 20, 5, 135)
        Me.mySql90060ReSyncMemberPoint.ProcessStartTime = New Date(CType(0, Long))
        Me.mySql90060ReSyncMemberPoint.ProcessStatus = SmartSyncControl.ProcessStatusEnum.Success
        Me.mySql90060ReSyncMemberPoint.ProcessTriggerMethod = SmartSyncControl.ProcessTriggerMethodEnum.Auto
        Me.mySql90060ReSyncMemberPoint.Size = New System.Drawing.Size(180, 150)
        Me.mySql90060ReSyncMemberPoint.TabIndex = 23
        '
        'mySql90050SyncStockImage
        '
        Me.mySql90050SyncStockImage.AcClientSocketSyncID = "StockImage"
        Me.mySql90050SyncStockImage.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.mySql90050SyncStockImage.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.mySql90050SyncStockImage.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.mySql90050SyncStockImage.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.mySql90050SyncStockImage.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.mySql90050SyncStockImage.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.mySql90050SyncStockImage.Location = New System.Drawing.Point(197, 173)
        Me.mySql90050SyncStockImage.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.mySql90050SyncStockImage.Name = "mySql90050SyncStockImage"
        Me.mySql90050SyncStockImage.ProcessAutoRunEnabled = False
        Me.mySql90050SyncStockImage.ProcessAutoRunInMinute = 60
        Me.mySql90050SyncStockImage.ProcessEndTime = New Date(CType(0, Long))
        Me.mySql90050SyncStockImage.ProcessIsDownloadAll = False
        Me.mySql90050SyncStockImage.ProcessLog = Nothing
        Me.mySql90050SyncStockImage.ProcessLogDetail = Nothing
        Me.mySql90050SyncStockImage.ProcessNextRunTime = New Date(2014, 8, 14, 18, 20, 5, 135)
        Me.mySql90050SyncStockImage.ProcessStartTime = New Date(CType(0, Long))
        Me.mySql90050SyncStockImage.ProcessStatus = SmartSyncControl.ProcessStatusEnum.Success
        Me.mySql90050SyncStockImage.ProcessTriggerMethod = SmartSyncControl.ProcessTriggerMethodEnum.Auto
        Me.mySql90050SyncStockImage.Size = New System.Drawing.Size(180, 150)
        Me.mySql90050SyncStockImage.TabIndex = 22
        '
        'mySql90040SyncDepositSales
        '
        Me.mySql90040SyncDepositSales.AcClientSocketSyncID = "DepositSales"
        Me.mySql90040SyncDepositSales.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.mySql90040SyncDepositSales.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.mySql90040SyncDepositSales.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.mySql90040SyncDepositSales.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.mySql90040SyncDepositSales.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.mySql90040SyncDepositSales.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.mySql90040SyncDepositSales.Location = New System.Drawing.Point(11, 173)
        Me.mySql90040SyncDepositSales.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.mySql90040SyncDepositSales.Name = "mySql90040SyncDepositSales"
        Me.mySql90040SyncDepositSales.ProcessAutoRunEnabled = False
        Me.mySql90040SyncDepositSales.ProcessAutoRunInMinute = 60
        Me.mySql90040SyncDepositSales.ProcessEndTime = New Date(CType(0, Long))
        Me.mySql90040SyncDepositSales.ProcessIsDownloadAll = False
        Me.mySql90040SyncDepositSales.ProcessLog = Nothing
        Me.mySql90040SyncDepositSales.ProcessLogDetail = Nothing
        Me.mySql90040SyncDepositSales.ProcessNextRunTime = New Date(2014, 8, 14, 18, 20, 5, 135)
        Me.mySql90040SyncDepositSales.ProcessStartTime = New Date(CType(0, Long))
        Me.mySql90040SyncDepositSales.ProcessStatus = SmartSyncControl.ProcessStatusEnum.Success
        Me.mySql90040SyncDepositSales.ProcessTriggerMethod = SmartSyncControl.ProcessTriggerMethodEnum.Auto
        Me.mySql90040SyncDepositSales.Size = New System.Drawing.Size(180, 150)
        Me.mySql90040SyncDepositSales.TabIndex = 21
        '
        'mySql90030SyncPOSUser
        '
        Me.mySql90030SyncPOSUser.AcClientSocketSyncID = "POSUser"
        Me.mySql90030SyncPOSUser.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.mySql90030SyncPOSUser.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.mySql90030SyncPOSUser.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.mySql90030SyncPOSUser.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.mySql90030SyncPOSUser.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.mySql90030SyncPOSUser.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.mySql90030SyncPOSUser.Location = New System.Drawing.Point(383, 16)
        Me.mySql90030SyncPOSUser.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.mySql90030SyncPOSUser.Name = "mySql90030SyncPOSUser"
        Me.mySql90030SyncPOSUser.ProcessAutoRunEnabled = False
        Me.mySql90030SyncPOSUser.ProcessAutoRunInMinute = 60
        Me.mySql90030SyncPOSUser.ProcessEndTime = New Date(CType(0, Long))
        Me.mySql90030SyncPOSUser.ProcessIsDownloadAll = False
        Me.mySql90030SyncPOSUser.ProcessLog = Nothing
        Me.mySql90030SyncPOSUser.ProcessLogDetail = Nothing
        Me.mySql90030SyncPOSUser.ProcessNextRunTime = New Date(2014, 8, 14, 18, 20, 5, 135)
        Me.mySql90030SyncPOSUser.ProcessStartTime = New Date(CType(0, Long))
        Me.mySql90030SyncPOSUser.ProcessStatus = SmartSyncControl.ProcessStatusEnum.Success
        Me.mySql90030SyncPOSUser.ProcessTriggerMethod = SmartSyncControl.ProcessTriggerMethodEnum.Auto
        Me.mySql90030SyncPOSUser.Size = New System.Drawing.Size(180, 150)
        Me.mySql90030SyncPOSUser.TabIndex = 20
        '
        'mySql90020SyncMemberPoint
        '
        Me.mySql90020SyncMemberPoint.AcClientSocketSyncID = "MemberPoint"
        Me.mySql90020SyncMemberPoint.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.mySql90020SyncMemberPoint.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.mySql90020SyncMemberPoint.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.mySql90020SyncMemberPoint.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.mySql90020SyncMemberPoint.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.mySql90020SyncMemberPoint.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.mySql90020SyncMemberPoint.Location = New System.Drawing.Point(197, 16)
        Me.mySql90020SyncMemberPoint.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.mySql90020SyncMemberPoint.Name = "mySql90020SyncMemberPoint"
        Me.mySql90020SyncMemberPoint.ProcessAutoRunEnabled = False
        Me.mySql90020SyncMemberPoint.ProcessAutoRunInMinute = 60
        Me.mySql90020SyncMemberPoint.ProcessEndTime = New Date(CType(0, Long))
        Me.mySql90020SyncMemberPoint.ProcessIsDownloadAll = False
        Me.mySql90020SyncMemberPoint.ProcessLog = Nothing
        Me.mySql90020SyncMemberPoint.ProcessLogDetail = Nothing
        Me.mySql90020SyncMemberPoint.ProcessNextRunTime = New Date(2014, 8, 14, 18, 20, 5, 151)
        Me.mySql90020SyncMemberPoint.ProcessStartTime = New Date(CType(0, Long))
        Me.mySql90020SyncMemberPoint.ProcessStatus = SmartSyncControl.ProcessStatusEnum.Success
        Me.mySql90020SyncMemberPoint.ProcessTriggerMethod = SmartSyncControl.ProcessTriggerMethodEnum.Auto
        Me.mySql90020SyncMemberPoint.Size = New System.Drawing.Size(180, 150)
        Me.mySql90020SyncMemberPoint.TabIndex = 19
        '
        'mySql90010SyncConfirmSales
        '
        Me.mySql90010SyncConfirmSales.AcClientSocketSyncID = "ConfirmSales"
        Me.mySql90010SyncConfirmSales.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.mySql90010SyncConfirmSales.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.mySql90010SyncConfirmSales.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.mySql90010SyncConfirmSales.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.mySql90010SyncConfirmSales.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.mySql90010SyncConfirmSales.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.mySql90010SyncConfirmSales.Location = New System.Drawing.Point(10, 16)
        Me.mySql90010SyncConfirmSales.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.mySql90010SyncConfirmSales.Name = "mySql90010SyncConfirmSales"
        Me.mySql90010SyncConfirmSales.ProcessAutoRunEnabled = False
        Me.mySql90010SyncConfirmSales.ProcessAutoRunInMinute = 60
        Me.mySql90010SyncConfirmSales.ProcessEndTime = New Date(CType(0, Long))
        Me.mySql90010SyncConfirmSales.ProcessIsDownloadAll = False
        Me.mySql90010SyncConfirmSales.ProcessLog = Nothing
        Me.mySql90010SyncConfirmSales.ProcessLogDetail = Nothing
        Me.mySql90010SyncConfirmSales.ProcessNextRunTime = New Date(2014, 8, 14, 18, 20, 5, 135)
        Me.mySql90010SyncConfirmSales.ProcessStartTime = New Date(CType(0, Long))
        Me.mySql90010SyncConfirmSales.ProcessStatus = SmartSyncControl.ProcessStatusEnum.Success
        Me.mySql90010SyncConfirmSales.ProcessTriggerMethod = SmartSyncControl.ProcessTriggerMethodEnum.Auto
        Me.mySql90010SyncConfirmSales.Size = New System.Drawing.Size(180, 150)
        Me.mySql90010SyncConfirmSales.TabIndex = 18
        '
        'myCli90110SyncMember
        '
        Me.myCli90110SyncMember.AcClientSocketSyncID = "Member"
        Me.myCli90110SyncMember.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.myCli90110SyncMember.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.myCli90110SyncMember.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.myCli90110SyncMember.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.myCli90110SyncMember.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.myCli90110SyncMember.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.myCli90110SyncMember.Location = New System.Drawing.Point(755, 16)
        Me.myCli90110SyncMember.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.myCli90110SyncMember.Name = "myCli90110SyncMember"
        Me.myCli90110SyncMember.ProcessAutoRunEnabled = False
        Me.myCli90110SyncMember.ProcessAutoRunInMinute = 60
        Me.myCli90110SyncMember.ProcessEndTime = New Date(2011, 11, 2, 14, 43, 14, 869)
        Me.myCli90110SyncMember.ProcessIsDownloadAll = False
        Me.myCli90110SyncMember.ProcessLog = Nothing
        Me.myCli90110SyncMember.ProcessLogDetail = "Success. Time Elapsed : 0.0000 secs"
        Me.myCli90110SyncMember.ProcessNextRunTime = New Date(2014, 8, 14, 18, 20, 5, 135)
        Me.myCli90110SyncMember.ProcessStartTime = New Date(2011, 11, 2, 14, 43, 14, 869)
        Me.myCli90110SyncMember.ProcessStatus = SmartSyncControl.ProcessStatusEnum.Success
        Me.myCli90110SyncMember.ProcessTriggerMethod = SmartSyncControl.ProcessTriggerMethodEnum.Auto
        Me.myCli90110SyncMember.Size = New System.Drawing.Size(180, 150)
        Me.myCli90110SyncMember.TabIndex = 17
        '
        'myCli90070SyncStock
        '
        Me.myCli90070SyncStock.AcClientSocketSyncID = "Stock"
        Me.myCli90070SyncStock.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.myCli90070SyncStock.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.myCli90070SyncStock.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.myCli90070SyncStock.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.myCli90070SyncStock.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.myCli90070SyncStock.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.myCli90070SyncStock.Location = New System.Drawing.Point(569, 16)
        Me.myCli90070SyncStock.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.myCli90070SyncStock.Name = "myCli90070SyncStock"
        Me.myCli90070SyncStock.ProcessAutoRunEnabled = False
        Me.myCli90070SyncStock.ProcessAutoRunInMinute = 1
        Me.myCli90070SyncStock.ProcessEndTime = New Date(CType(0, Long))
        Me.myCli90070SyncStock.ProcessIsDownloadAll = False
        Me.myCli90070SyncStock.ProcessLog = Nothing
        Me.myCli90070SyncStock.ProcessLogDetail = Nothing
        Me.myCli90070SyncStock.ProcessNextRunTime = New Date(2014, 8, 14, 18, 20, 5, 135)
        Me.myCli90070SyncStock.ProcessStartTime = New Date(CType(0, Long))
        Me.myCli90070SyncStock.ProcessStatus = SmartSyncControl.ProcessStatusEnum.Success
        Me.myCli90070SyncStock.ProcessTriggerMethod = SmartSyncControl.ProcessTriggerMethodEnum.Auto
        Me.myCli90070SyncStock.Size = New System.Drawing.Size(180, 150)
        Me.myCli90070SyncStock.TabIndex = 5
        '
        'xtpCommandCenter
        '
        Me.xtpCommandCenter.Appearance.Header.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xtpCommandCenter.Appearance.Header.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.xtpCommandCenter.Appearance.Header.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.xtpCommandCenter.Appearance.Header.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.xtpCommandCenter.Appearance.Header.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.xtpCommandCenter.Appearance.Header.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.xtpCommandCenter.Appearance.HeaderActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xtpCommandCenter.Appearance.HeaderActive.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.xtpCommandCenter.Appearance.HeaderActive.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.xtpCommandCenter.Appearance.HeaderActive.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.xtpCommandCenter.Appearance.HeaderActive.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.xtpCommandCenter.Appearance.HeaderActive.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.xtpCommandCenter.Appearance.HeaderDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xtpCommandCenter.Appearance.HeaderDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.xtpCommandCenter.Appearance.HeaderDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.xtpCommandCenter.Appearance.HeaderDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.xtpCommandCenter.Appearance.HeaderDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.xtpCommandCenter.Appearance.HeaderDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.xtpCommandCenter.Appearance.HeaderHotTracked.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xtpCommandCenter.Appearance.HeaderHotTracked.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.xtpCommandCenter.Appearance.HeaderHotTracked.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.xtpCommandCenter.Appearance.HeaderHotTracked.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.xtpCommandCenter.Appearance.HeaderHotTracked.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.xtpCommandCenter.Appearance.HeaderHotTracked.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.xtpCommandCenter.Appearance.PageClient.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xtpCommandCenter.Appearance.PageClient.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.xtpCommandCenter.Appearance.PageClient.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.xtpCommandCenter.Appearance.PageClient.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.xtpCommandCenter.Appearance.PageClient.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.xtpCommandCenter.Appearance.PageClient.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.xtpCommandCenter.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.xtpCommandCenter.Controls.Add(Me.btnProcessAllUpdates)
        Me.xtpCommandCenter.Controls.Add(Me.btnProcessAllUpload)
        Me.xtpCommandCenter.Name = "xtpCommandCenter"
        Me.xtpCommandCenter.ShowCloseButton = DevExpress.Utils.DefaultBoolean.[Default]
        Me.xtpCommandCenter.Size = New System.Drawing.Size(965, 621)
        Me.xtpCommandCenter.Text = "Command Center"
        Me.xtpCommandCenter.TooltipIconType = CType(9, DevExpress.Utils.ToolTipIconType)
        '
        'btnProcessAllUpdates
        '
        Me.btnProcessAllUpdates.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.btnProcessAllUpdates.Appearance.Font = New System.Drawing.Font("Tahoma", 16.0!)
        Me.btnProcessAllUpdates.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.btnProcessAllUpdates.Appearance.Options.UseFont = True
        Me.btnProcessAllUpdates.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.btnProcessAllUpdates.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.btnProcessAllUpdates.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.btnProcessAllUpdates.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.btnProcessAllUpdates.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.btnProcessAllUpdates.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.btnProcessAllUpdates.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnProcessAllUpdates.Image = Global.SmartIMSSQLClientSocket.My.Resources.Resources.data_down
        Me.btnProcessAllUpdates.ImageLocation = CType(4, DevExpress.XtraEditors.ImageLocation)
        Me.btnProcessAllUpdates.Location = New System.Drawing.Point(345, 37)
        Me.btnProcessAllUpdates.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.btnProcessAllUpdates.Name = "btnProcessAllUpdates"
        Me.btnProcessAllUpdates.Size = New System.Drawing.Size(272, 60)
        Me.btnProcessAllUpdates.TabIndex = 8
        Me.btnProcessAllUpdates.Text = "Process All Updates Now"
        Me.btnProcessAllUpdates.ToolTipIconType = CType(9, DevExpress.Utils.ToolTipIconType)
        '
        'btnProcessAllUpload
        '
        Me.btnProcessAllUpload.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.btnProcessAllUpload.Appearance.Font = New System.Drawing.Font("Tahoma", 16.0!)
        Me.btnProcessAllUpload.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.btnProcessAllUpload.Appearance.Options.UseFont = True
        Me.btnProcessAllUpload.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.btnProcessAllUpload.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.btnProcessAllUpload.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.btnProcessAllUpload.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.btnProcessAllUpload.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.btnProcessAllUpload.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.btnProcessAllUpload.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnProcessAllUpload.Image = Global.SmartIMSSQLClientSocket.My.Resources.Resources.data_up
        Me.btnProcessAllUpload.ImageLocation = CType(4, DevExpress.XtraEditors.ImageLocation)
        Me.btnProcessAllUpload.Location = New System.Drawing.Point(25, 37)
        Me.btnProcessAllUpload.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.btnProcessAllUpload.Name = "btnProcessAllUpload"
        Me.btnProcessAllUpload.Size = New System.Drawing.Size(272, 60)
        Me.btnProcessAllUpload.TabIndex = 7
        Me.btnProcessAllUpload.Text = "Process All Uploads Now"
        Me.btnProcessAllUpload.ToolTipIconType = CType(9, DevExpress.Utils.ToolTipIconType)
        '
        'sql40040DownloadUpload
        '
        Me.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(972, 650)
        Me.Controls.Add(Me.xtabMain)
        Me.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.Name = "sql40040DownloadUpload"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Download/Upload Process"
        CType(Me.xtabMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtabMain.ResumeLayout(False)
        Me.xtpSyncProcess.ResumeLayout(False)
        Me.xtpCommandCenter.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xtabMain As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpSyncProcess As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents myCli90070SyncStock As cli90070SyncStock
    Friend WithEvents xtpCommandCenter As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents btnProcessAllUpdates As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnProcessAllUpload As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents myCli90110SyncMember As cli90110SyncMember
    Friend WithEvents mySql90010SyncConfirmSales As sql90010SyncConfirmSales
    Friend WithEvents mySql90020SyncMemberPoint As sql90020SyncMemberPoint
    Friend WithEvents mySql90030SyncPOSUser As sql90030SyncAcPersonal
    Friend WithEvents mySql90040SyncDepositSales As sql90040SyncDepositSales
    Friend WithEvents mySql90050SyncStockImage As sql90050SyncStockImage
    Friend WithEvents mySql90060ReSyncMemberPoint As sql90060ReSyncMemberPoint
End Class
