''' <summary>
''' Holds the settings and status of one sync run, with helpers that turn the status and method
''' enums into display text; SynchronizeStatus and SynchronizeMethod themselves are plain strings.
''' </summary>
Public Class SmartSyncManager
    Public Property TransactionID As String
    Public Property IsDownloadAll As Boolean
    Public Property IsAutoSync As Boolean
    Public Property AutoSyncInMinute As Double
    Public Property SynchronizeMethod As String
    Public Property SynchronizeStatus As String
    Public Enum SynchronizeStatusEnum
        Processing = 1
        Success = 2
        Failure = 3
    End Enum
    Public Enum SynchronizeMethodEnum
        ManualDownload = 1
        ManualUpload = 2
        Automatic = 3
    End Enum
    ''' <summary>
    ''' Any value outside the enum, such as 0, maps to Processing.
    ''' </summary>
    Public Shared Function GetSynchronizeStatusName(ByVal enumSynchronizeStatus As SynchronizeStatusEnum) As String
        Select Case enumSynchronizeStatus
            Case SynchronizeStatusEnum.Processing
                Return "Processing"
            Case SynchronizeStatusEnum.Success
                Return "Success"
            Case SynchronizeStatusEnum.Failure
                Return "Failure"
            Case Else
                Return "Processing"
        End Select
    End Function
    ''' <summary>
    ''' ManualDownload gives Manual Download; any value outside the enum maps to Automatic.
    ''' </summary>
    Public Shared Function GetSynchronizeMethodName(ByVal enumSynchronizeMethod As SynchronizeMethodEnum) As String
        Select Case enumSynchronizeMethod
            Case SynchronizeMethodEnum.ManualDownload
                Return "Manual Download"
            Case SynchronizeMethodEnum.ManualUpload
                Return "Manual Upload"
            Case SynchronizeMethodEnum.Automatic
                Return "Automatic"
            Case Else
                Return "Automatic"
        End Select
    End Function
    Private Sub BeforeDoIt()

    End Sub
    ''' <summary>
    ''' Calls BeforeDoIt and then AfterDoIt; AfterDoIt is public and can also be called on its own.
    ''' </summary>
    Public Sub DoIt()
        BeforeDoIt()
        AfterDoIt()
    End Sub
    Public Sub AfterDoIt()

    End Sub
End Class
