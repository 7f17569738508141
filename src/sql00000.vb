' Designer-generated part of a DevExpress ribbon form that declares its controls. These cover the
' ribbon pages and buttons, the status bar, a tabbed MDI manager, a system-tray icon with its
' context menu, and a connection dashboard of labels, text editors and radio groups. It also
' declares a RemObjects remote data client and a few hand-written fields for an auto-login timer
' and a sync flag. The constructor runs InitializeComponent, so these fields should only be used
' after construction completes.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class sql00000
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring controls WithEvents lets handler methods attach to them through Handles clauses,
    ''' and Friend access lets other code in the same assembly reach them directly.
    ''' </summary>
    Friend WithEvents RibbonControl As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgFile As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents biClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage2 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents biDownloadUpload As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgPerforme As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents biSetupConnectivity As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    ''' <summary>
    ''' These five fields form a RemObjects client: an HTTP channel, a binary message format, a
    ''' remote service, a binary data streamer and a data adapter, each held as a separate object.
    ''' </summary>
    Friend WithEvents remoteDataAdapter As RemObjects.DataAbstract.RemoteDataAdapter
    Friend WithEvents remoteService As RemObjects.SDK.RemoteService
    Friend WithEvents clientChannel As RemObjects.SDK.IpHttpClientChannel
    Friend WithEvents message As RemObjects.SDK.BinMessage
    Friend WithEvents binDataStreamer As RemObjects.DataAbstract.Bin2DataStreamer
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents gcConnectionDashBoard As DevExpress.XtraEditors.GroupControl
    Friend WithEvents pnlConnectionAction As DevExpress.XtraEditors.PanelControl
    Friend WithEvents mdiManager As DevExpress.XtraTabbedMdi.XtraTabbedMdiManager
    Friend WithEvents mnuSystemTray As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MinimizeToTrayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents nfiMain As System.Windows.Forms.NotifyIcon
    Friend WithEvents StyleController1 As DevExpress.XtraEditors.StyleController
    Friend WithEvents DefaultBarAndDockingController1 As DevExpress.XtraBars.DefaultBarAndDockingController
    Friend WithEvents biCheckUpdates As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgHelp As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents lblConnectStatus As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' These three are RadioGroup controls despite their txt prefix, so their value is read as a
    ''' selected item rather than as text.
    ''' </summary>
    Friend WithEvents txtTest03_ClientSocketConnection As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents txtTest02_POSDatabaseConnection As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents txtTest01_iCenterConnection As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents LabelControl26 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl25 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl24 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtICenterDatabase As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblConnectDatabase As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPOSDatabaseName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAcClientSocketID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkMinimize As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents lblCheckSQLCounter As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblAcCompanyID As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAcCompanyID As DevExpress.XtraEditors.TextEdit

#Region "Connection"
    ''' <summary>
    ''' A Private Const is fixed at compile time and is visible only inside sql00000.
    ''' </summary>
    Private Const STR_SmartIMSService As String = "SmartIMSService"

    ''' <summary>
    ''' A field initializer runs before the constructor body, so this timer exists before
    ''' InitializeComponent is called; a Windows Forms Timer starts disabled until Enabled is set or
    ''' Start is called.
    ''' </summary>
    Private WithEvents timerAutoLogin As New System.Windows.Forms.Timer

    ''' <summary>
    ''' Starts as True, so data sync is allowed until some code clears the flag.
    ''' </summary>
    Private bAllowSyncData As Boolean = True
#End Region

    ''' <summary>
    ''' Fields without initializers stay Nothing until InitializeComponent runs here, so no control
    ''' may be touched before this call returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
