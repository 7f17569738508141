''' <summary>
''' A base user control that holds the state of one sync job: its schedule, start and end times,
''' status, trigger method, log and download-all flag. Derived controls are meant to override the
''' empty BeforeProcess, StartProcess and AfterProcess hooks with the actual work. SetProcessStart
''' and SetProcessEnd stamp the current time and let the UI refresh. The Do...Now methods do not run
''' anything themselves. They set ProcessNextRunTime to the current time, record how the run was
''' triggered and set or clear the download-all flag, leaving the run to whatever reads those
''' properties.
''' </summary>
Public Class SmartSyncControl
    Inherits DevExpress.XtraEditors.XtraUserControl
    ''' <summary>
    ''' Each member has an explicit value starting at 1, so a default Integer 0 matches no named
    ''' member. The AcClientSocketSyncID property below is a String, so any link to these values
    ''' needs an explicit conversion.
    ''' </summary>
    Public Enum AcClientSocketSyncIDEnum
        CashSales = 1
        Stock = 2
        StockBrand = 3
        StockGroup = 4
        StockCategory = 5
        StockColor = 6
        StockSize = 7
        StockUom = 8
        Location = 9
        StockLocation = 10
        Member = 11
        MemberEthnic = 12
        CusGroup = 13
        Salesman = 14
        MemberIncome = 15
        MemberInterest = 16
        MemberOccupation = 17
        Area = 18
        Term = 19
        MemberSetting = 20
        ConfirmSales = 21
        MemberPoint = 22
        POSUser = 23
        DepositSales = 24
        StockImage = 25
        ReSyncMemberPoint = 26
    End Enum
    ''' <summary>
    ''' Success is 0, so a new control reports Success before any run has set the status.
    ''' </summary>
    Public Enum ProcessStatusEnum
        Success = 0
        Failed = 1
    End Enum
    ''' <summary>
    ''' Auto is 0, so a new control reports an automatic trigger until one of the Do...Now methods
    ''' changes it.
    ''' </summary>
    Public Enum ProcessTriggerMethodEnum
        Auto = 0
        Manual = 1
        ManualDownloadAll = 2
    End Enum

    Private FProcessAutoRunEnabled As Boolean
    Public Property ProcessAutoRunEnabled() As Boolean
        Get
            Return FProcessAutoRunEnabled
        End Get
        Set(value As Boolean)
            FProcessAutoRunEnabled = value
        End Set
    End Property

    ''' <summary>
    ''' No range check is made, so zero or negative minutes are stored as given.
    ''' </summary>
    Private FProcessAutoRunInMinute As Integer
    Public Property ProcessAutoRunInMinute() As Integer
        Get
            Return FProcessAutoRunInMinute
        End Get
        Set(value As Integer)
            FProcessAutoRunInMinute = value
        End Set
    End Property

    ''' <summary>
    ''' Until it is assigned this holds DateTime.MinValue, so a new control's next run time already
    ''' lies in the past.
    ''' </summary>
    Private FProcessNextRunTime As DateTime
    Public Property ProcessNextRunTime() As DateTime
        Get
            Return FProcessNextRunTime
        End Get
        Set(value As DateTime)
            FProcessNextRunTime = value
        End Set
    End Property

    Private FProcessStartTime As DateTime
    Public Property ProcessStartTime() As DateTime
        Get
            Return FProcessStartTime
        End Get
        Set(value As DateTime)
            FProcessStartTime = value
        End Set
    End Property

    Private FProcessEndTime As DateTime
    Public Property ProcessEndTime() As DateTime
        Get
            Return FProcessEndTime
        End Get
        Set(value As DateTime)
            FProcessEndTime = value
        End Set
    End Property

    Private FProcessIsDownloadAll As Boolean
    Public Property ProcessIsDownloadAll() As Boolean
        Get
            Return FProcessIsDownloadAll
        End Get
        Set(value As Boolean)
            FProcessIsDownloadAll = value
        End Set
    End Property

    Private FProcessLogDetail As String
    Public Property ProcessLogDetail() As String
        Get
            Return FProcessLogDetail
        End Get
        Set(value As String)
            FProcessLogDetail = value
        End Set
    End Property

    ''' <summary>
    ''' This stays Nothing until a caller assigns a list, because this class never creates one.
    ''' </summary>
    Private FProcessLog As SmartAccErrMsgList
    Public Property ProcessLog() As SmartAccErrMsgList
        Get
            Return FProcessLog
        End Get
        Set(value As SmartAccErrMsgList)
            FProcessLog = value
        End Set
    End Property

    Private FProcessStatus As ProcessStatusEnum
    Public Property ProcessStatus() As ProcessStatusEnum
        Get
            Return FProcessStatus
        End Get
        Set(value As ProcessStatusEnum)
            FProcessStatus = value
        End Set
    End Property

    Private FProcessTriggerMethod As ProcessTriggerMethodEnum
    Public Property ProcessTriggerMethod() As ProcessTriggerMethodEnum
        Get
            Return FProcessTriggerMethod
        End Get
        Set(value As ProcessTriggerMethodEnum)
            FProcessTriggerMethod = value
        End Set
    End Property

    Private FAcClientSocketSyncID As String
    Public Property AcClientSocketSyncID() As String
        Get
            Return FAcClientSocketSyncID
        End Get
        Set(value As String)
            FAcClientSocketSyncID = value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub




    ''' <summary>
    ''' DoEvents pumps the message queue so the new timestamp can be shown at once. It also lets any
    ''' other queued UI events run at this point.
    ''' </summary>
    Protected Overridable Sub SetProcessStart()
        ProcessStartTime = Now
        Application.DoEvents()
    End Sub

    Protected Overridable Sub SetProcessEnd()
        ProcessEndTime = Now
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' BeforeProcess, StartProcess and AfterProcess are empty, so a derived class that does not
    ''' override them does nothing in that step.
    ''' </summary>
    Protected Overridable Sub BeforeProcess()

    End Sub


    Protected Overridable Sub StartProcess()

    End Sub

    Protected Overridable Sub AfterProcess()

    End Sub


    ''' <summary>
    ''' DoUploadNow, DoProcessNow and DoUpdateNow are identical here. Each clears the download-all
    ''' flag and sets a Manual trigger due now.
    ''' </summary>
    Protected Overridable Sub DoUploadNow()
        ProcessIsDownloadAll = False
        ProcessNextRunTime = Now
        ProcessTriggerMethod = ProcessTriggerMethodEnum.Manual
    End Sub

    Protected Overridable Sub DoProcessNow()
        ProcessIsDownloadAll = False
        ProcessNextRunTime = Now
        ProcessTriggerMethod = ProcessTriggerMethodEnum.Manual
    End Sub

    Protected Overridable Sub DoUpdateNow()
        ProcessIsDownloadAll = False
        ProcessNextRunTime = Now
        ProcessTriggerMethod = ProcessTriggerMethodEnum.Manual
    End Sub

    ''' <summary>
    ''' This is the only method that sets the download-all flag to True and records
    ''' ManualDownloadAll as the trigger.
    ''' </summary>
    Protected Overridable Sub DoDownloadAllNow()
        ProcessIsDownloadAll = True
        ProcessNextRunTime = Now
        ProcessTriggerMethod = ProcessTriggerMethodEnum.ManualDownloadAll
    End Sub

End Class
