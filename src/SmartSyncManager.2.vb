''' <summary>
''' Keeps the settings and state for one synchronisation run and offers shared helpers that turn its
''' two enums into display text. The method and status are stored as Strings rather than enum
''' values, so callers are expected to pass the text that GetSynchronizeMethodName or
''' GetSynchronizeStatusName returns. DoIt runs the BeforeDoIt and AfterDoIt hooks in that order,
''' and both hooks currently have empty bodies.
''' </summary>
Public Class SmartSyncManager
    Enum SynchronizeMethodEnum
        ManualDownload = 1
        ManualUpload = 2
        Automatic = 3
    End Enum

    Enum SynchronizeStatusEnum
        Processing = 1
        Success = 2
        Failure = 3
    End Enum

    ''' <summary>
    ''' An undefined value, such as CType(0, SynchronizeStatusEnum), falls to Case Else and reads as
    ''' "Processing", the same text as the real Processing member.
    ''' </summary>
    Public Shared Function GetSynchronizeStatusName(ByVal enumSynchronizeStatus As SmartSyncManager.SynchronizeStatusEnum) As String
        Select Case enumSynchronizeStatus
            Case SmartSyncManager.SynchronizeStatusEnum.Processing
                Return "Processing"
            Case SmartSyncManager.SynchronizeStatusEnum.Success
                Return "Success"
            Case SmartSyncManager.SynchronizeStatusEnum.Failure
                Return "Failure"
            Case Else
                Return "Processing"
        End Select
    End Function

    ''' <summary>
    ''' An undefined value, such as CType(0, SynchronizeMethodEnum), falls to Case Else and is
    ''' reported as "Automatic".
    ''' </summary>
    Public Shared Function GetSynchronizeMethodName(ByVal enumSynchronizeMethod As SmartSyncManager.SynchronizeMethodEnum) As String
        Select Case enumSynchronizeMethod
            Case SmartSyncManager.SynchronizeMethodEnum.ManualDownload
                Return "Manual Download"
            Case SmartSyncManager.SynchronizeMethodEnum.ManualUpload
                Return "Manual Upload"
            Case SmartSyncManager.SynchronizeMethodEnum.Automatic
                Return "Automatic"
            Case Else
                Return "Automatic"
        End Select
    End Function

    Private FTransactionID As String
    Private FIsDownloadAll As Boolean
    Private FIsAutoSync As Boolean
    ''' <summary>
    ''' The interval is a Double, so fractional minutes are allowed, and no lower or upper bound is
    ''' enforced.
    ''' </summary>
    Private FAutoSyncInMinute As Double
    Private FSynchronizeMethod As String
    Private FSynchronizeStatus As String

    Public Property IsDownloadAll As Boolean
        Get
            Return Me.FIsDownloadAll
        End Get
        Set(value As Boolean)
            Me.FIsDownloadAll = value
        End Set
    End Property

    Public Property IsAutoSync As Boolean
        Get
            Return Me.FIsAutoSync
        End Get
        Set(value As Boolean)
            Me.FIsAutoSync = value
        End Set
    End Property

    Public Property AutoSyncInMinute As Double
        Get
            Return Me.FAutoSyncInMinute
        End Get
        Set(value As Double)
            Me.FAutoSyncInMinute = value
        End Set
    End Property

    Public Property SynchronizeMethod As String
        Get
            Return Me.FSynchronizeMethod
        End Get
        Set(value As String)
            Me.FSynchronizeMethod = value
        End Set
    End Property

    Public Property SynchronizeStatus As String
        Get
            Return Me.FSynchronizeStatus
        End Get
        Set(value As String)
            Me.FSynchronizeStatus = value
        End Set
    End Property

    Public Property TransactionID As String
        Get
            Return Me.FTransactionID
        End Get
        Set(value As String)
            Me.FTransactionID = value
        End Set
    End Property

    Private Sub BeforeDoIt()

    End Sub

    ''' <summary>
    ''' BeforeDoIt always runs before AfterDoIt, and no other work happens between them.
    ''' </summary>
    Public Sub DoIt()
        Me.BeforeDoIt()

        Me.AfterDoIt()
    End Sub

    ''' <summary>
    ''' Unlike BeforeDoIt, this hook is Public, so callers can also run it on its own without DoIt.
    ''' </summary>
    Public Sub AfterDoIt()

    End Sub
End Class
