Imports System
Imports System.Windows.Forms
Imports RemObjects.DataAbstract
Imports RemObjects.DataAbstract.Linq
Imports RemObjects.SDK

Public Class cli90140SyncCashSales
    Inherits SmartIMSSQLClientSocket.SmartSyncControlBase

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Stores the name text "CashSales", not the value 1.
        Me.AcClientSocketSyncID = AcClientSocketSyncIDEnum.CashSales.ToString()
    End Sub

    Protected Overrides Sub StartProcess()

        ' Lets pending window messages run first, so the form repaints before the sync call below
        ' blocks the UI thread.
        Application.DoEvents()
        Dim SyncCashSales As SyncCashSales
        ' The download-all flag comes from the base class and is fixed when this object is built.
        SyncCashSales = New SyncCashSales(ProcessIsDownloadAll)

        SyncCashSales.SynchronizeData(Me.pbarMaster, ProcessLog)

    End Sub

    Private Sub btnUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpload.Click
        ' The upload button goes to the base class's DoUploadNow rather than StartProcess.
        DoUploadNow()
    End Sub
End Class
