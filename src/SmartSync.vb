''' <summary>
''' Base for the per-table sync classes: it keeps the fresh-download flag and the server DataTable
''' for subclasses to set and read. It also looks up stored sync state for the current client socket
''' from the AcClientSocketSQL tables.
''' </summary>
Public Class SmartSync
    Protected FIsFreshDownloadAll As Boolean = False
    Property IsFreshDownloadAll() As Boolean
        Get
            Return Me.FIsFreshDownloadAll
        End Get
        Set(ByVal value As Boolean)
            Me.FIsFreshDownloadAll = value
        End Set
    End Property
    Protected FdtServerData As DataTable
    Property dtServerData() As DataTable
        Get
            Return Me.FdtServerData
        End Get
        Set(ByVal value As DataTable)
            Me.FdtServerData = value
        End Set
    End Property
    ReadOnly Property AcClientSocketID() As String
        Get
            Return SmartClientEmbeddedDB.Instance.AcClientSocketID
        End Get
    End Property
    Public Function GetLastSyncDateByType(ByVal enumSyncID As SmartSyncControl.AcClientSocketSyncIDEnum) As Date
        ' A NULL SyncDate becomes 99 years before now, so an item never synced yet is treated as
        ' last synced then. The query expects a row to exist, since Rows(0) is read without a
        ' check.
        Dim cmd As New SmartCommand("Select IsNull(SyncDate,DateAdd(yyyy,-99,GetDate())) As SyncDate From AcClientSocketSQLSyncAs WITH (NOLOCK) WHERE AcClientSocketSQLID = @AcClientSocketSQLID#s AND AcClientSocketSQLSyncID = @AcClientSocketSQLSyncID#s")
        cmd.SetParameter("AcClientSocketSQLID", AcClientSocketID)
        ' The enum member's name, such as Area, is the stored key, so renaming a member changes
        ' which row is read.
        cmd.SetParameter("AcClientSocketSQLSyncID", enumSyncID.ToString)
        Dim eRcMaster As New SmartAccErrMsgList
        Dim dtMaster As DataTable = cmd.ExecuteDataTable(eRcMaster)
        Return dtMaster.Rows(0).Item("SyncDate")
    End Function
    Public Function GetCompanyID() As String
        Dim cmd As New SmartCommand("Select AcCompanyID FROM AcClientSocketSQL WITH (NOLOCK) WHERE AcClientSocketSQLID= @AcClientSocketSQLID#s ")
        cmd.SetParameter("AcClientSocketSQLID", AcClientSocketID)
        Dim eRcMaster As New SmartAccErrMsgList
        Dim dtMaster As DataTable = cmd.ExecuteDataTable(eRcMaster)
        Return dtMaster.Rows(0).Item("AcCompanyID")
    End Function
End Class
