' Private enumerations of a posting method (summary = 1, detail = 2) and a posting action (auto =
' 1, manual = 2) for cash-sales sync.
Imports SmartAcc
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Partial Class SyncCashSales
    Inherits SmartSync

    Private Enum enumSmartSQLPostingMethod
        SUMMARY = 1
        DETAIL = 2
    End Enum

    Private Enum enumSmartSQLPostingAction
        AUTO = 1
        MANUAL = 2
    End Enum
End Class
