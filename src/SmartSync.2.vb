' Provides the shared base for sync jobs. The client socket id comes from the embedded DB
' singleton and is used to read the last sync date for a sync type and the company id. Subclasses
' such as SyncArea set IsFreshDownloadAll and keep the server rows they fetch in dtServerData.
Imports SmartAccLibrary

Public Class SmartSync
    Protected FIsFreshDownloadAll As Boolean = False
    Public Property IsFreshDownloadAll() As Boolean
        Get
            Return Me.FIsFreshDownloadAll
        End Get
        Set(ByVal value As Boolean)
            Me.FIsFreshDownloadAll = value
        End Set
    End Property
    ''' <summary>
    ''' Subclasses assign this table and then read it back, so it is valid only after their download
    ''' step has run.
    ''' </summary>
    Protected FdtServerData As DataTable
    Public Property dtServerData() As DataTable
        Get
            Return Me.FdtServerData
        End Get
        Set(ByVal value As DataTable)
            Me.FdtServerData = value
        End Set
    End Property

    Public ReadOnly Property AcClientSocketID() As String
        Get
            Return SmartClientEmbeddedDB.Instance.AcClientSocketID
        End Get
    End Property

    ''' <summary>
    ''' When SyncDate is null, the SQL returns the current date minus 99 years, so a first sync asks
    ''' for effectively all records. If no row matches, Rows(0) throws. The enum member name is
    ''' passed as the sync id, so renaming a member changes which row is matched.
    ''' </summary>
    Public Function GetLastSyncDateByType(ByVal enumSyncID As SmartSyncControl.AcClientSocketSyncIDEnum) As DateTime
        Dim cmdSyncDate As New SmartCommand("Select IsNull(SyncDate,DateAdd(yyyy,-99,GetDate())) As SyncDate From AcClientSocketSQLSyncAs WITH (NOLOCK) WHERE AcClientSocketSQLID = @AcClientSocketSQLID#s AND AcClientSocketSQLSyncID = @AcClientSocketSQLSyncID#s")
        cmdSyncDate.SetParameter("AcClientSocketSQLID", Me.AcClientSocketID)
        cmdSyncDate.SetParameter("AcClientSocketSQLSyncID", enumSyncID.ToString)
        Return CDate(cmdSyncDate.ExecuteDataTable(New SmartAccErrMsgList).Rows(0)("SyncDate"))
    End Function

    ''' <summary>
    ''' Throws when the socket has no row, because Rows(0) is read directly, and CStr also fails on
    ''' a DBNull company id.
    ''' </summary>
    Public Function GetCompanyID() As String
        Dim cmdCompanyID As New SmartCommand("Select AcCompanyID FROM AcClientSocketSQL WITH (NOLOCK) WHERE AcClientSocketSQLID= @AcClientSocketSQLID#s ")
        cmdCompanyID.SetParameter("AcClientSocketSQLID", Me.AcClientSocketID)
        Return CStr(cmdCompanyID.ExecuteDataTable(New SmartAccErrMsgList).Rows(0)("AcCompanyID"))
    End Function

    Public Sub New()

    End Sub
End Class
