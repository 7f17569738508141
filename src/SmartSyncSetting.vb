''' <summary>
''' Base of the sync settings panel (SmartSyncSettingBase): the settings it edits, shared by every panel.
''' SyncSetting has AcClientSocketSQLSyncID, SyncAutoRunEnabled, SyncIsUseFixedTime and
''' SyncAutoRunInMinute; TimeSetting has AcClientSocketSQLSyncID and SyncFixedTime.
''' </summary>
Public Class SmartSyncSetting
    Inherits DevExpress.XtraEditors.XtraUserControl

    Public Shared SyncSetting As DataTable
    Public Shared TimeSetting As DataTable
    Public Shared AcClientSocketSQLID As String

End Class
