''' <summary>The Deposit Sales panel, run by its button and one timer tick, against the stand-ins.</summary>
<Collection("stand-ins")>
Public Class DepositSalesTests

    <Fact>
    Public Sub UploadBringsTwoDepositsWithItemsAndPaymentsIntoPOSOnce()
        ' Each test logs in first; the two mappings give DP-CASH and DP-CARD the GL codes that the
        ' payment rows in POS are expected to carry.
        StandIns.Login()
        StandIns.Put("AcGLPaymentMapping", "AcCompanyID", "HQ", "AcPaymentCode", "DP-CASH", "GLCode", "310-000")
        StandIns.Put("AcGLPaymentMapping", "AcCompanyID", "HQ", "AcPaymentCode", "DP-CARD", "GLCode", "320-000")
        ' DP-1 is 100 paid by one code; DP-2 is 60 split over two codes, so PutDeposit writes two
        ' payments of 60 / 2 = 30 each.
        PutDeposit("DP-1", 100D, "DP-CASH")
        PutDeposit("DP-2", 60D, "DP-CASH", "DP-CARD")
        ' The call count is read before the runs so that the final check counts only the calls
        ' made by this test.
        Dim posted As Integer = StandIns.Calls("PfPostICenterDepositUpload")
        Using panel As New sql90040SyncDepositSales
            ' Two runs on one panel: the exact pair of head rows asserted below shows the second
            ' run added no duplicates.
            For run As Integer = 1 To 2
                StandIns.RunOk(panel, panel.btnUpload)
            Next
        End Using
        Dim heads As DataTable = PosRows("Select * From AcCSMDepositiCenterUpload Where DocumentNo Like @Doc#s Order By DocumentNo")
        Assert.Equal({"DP-1", "DP-2"}, heads.Rows.Cast(Of DataRow).Select(Function(r) r("DocumentNo")))
        ' The first head row, DP-1, keeps the i-Center amount, deposit, remark and creation time
        ' as PutDeposit wrote them.
        Assert.Equal({100D, 100D, "cake", #5/6/2024 10:30:00 AM#}, {"Amount", "Deposit", "DepositRemark", "CreateDate"}.Select(Function(c) heads.Rows(0)(c)))
        Dim items As DataTable = PosRows("Select * From AcCSDDepositiCenterUpload Where DocumentNo Like @Doc#s Order By DocumentNo")
        ' DP-1's single item is two units at 100 / 2 = 50 with RecNo 1, and the row count after it
        ' shows each deposit brought exactly one item.
        Assert.Equal({"DP-1", "DP-CAKE", 2D, 50D, 1D}, {"DocumentNo", "StockID", "Qty", "Price", "RecNo"}.Select(Function(c) items.Rows(0)(c)))
        Assert.Equal(2, items.Rows.Count)
        Dim pays As DataTable = PosRows("Select * From AcCSMPaymentDepositiCenterUpload Where DocumentNo Like @Doc#s Order By DocumentNo, ItemNo")
        ' Ordered by document and item number, DP-2's cash line (item 1) comes before its card
        ' line, and each line carries the GL code mapped for its payment code.
        Assert.Equal({"DP-1 DP-CASH 310-000 100", "DP-2 DP-CASH 310-000 30", "DP-2 DP-CARD 320-000 30"},
                     pays.Rows.Cast(Of DataRow).Select(Function(r) String.Format("{0} {1} {2} {3:0.##}", r("DocumentNo"), r("AcPaymentCode"), r("GLCode"), r("Amount"))))
        ' Back in i-Center, each uploaded deposit gets a confirmation whose RefNo repeats its
        ' document number and whose creator is i-Center.
        Dim confirmed As New SmartCommand("Select DocumentNo, RefNo, CreateBy From AcCSMDepositConfirm Where DocumentNo Like @Doc#s Order By DocumentNo")
        confirmed.SetParameter("Doc", "DP-%")
        Assert.Equal({"DP-1 DP-1 i-Center", "DP-2 DP-2 i-Center"},
                     confirmed.ExecuteDataTable(New SmartAccErrMsgList).Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)))
        Assert.Equal(posted + 2, StandIns.Calls("PfPostICenterDepositUpload"))
        Assert.Equal("Success", StandIns.SyncStatus("DepositSales"))
    End Sub

    <Fact>
    Public Sub AnUnmappedPaymentCodeStopsTheRunBeforeAnyDepositIsUploaded()
        StandIns.Login()
        ' DQ-NOMAP has no row in AcGLPaymentMapping, and the whole run is expected to fail on it,
        ' naming the code in the process log.
        PutDeposit("DQ-1", 50D, "DQ-NOMAP")
        Try
            Using panel As New sql90040SyncDepositSales
                StandIns.Click(panel.btnUpload)
                StandIns.Tick(panel)
                Assert.Equal(SmartSyncControl.ProcessStatusEnum.Failed, panel.ProcessStatus)
                Assert.Contains("DQ-NOMAP", panel.ProcessLog.Text)
            End Using
            ' No DQ head row may reach POS; the pattern passed here replaces the helper's default
            ' DP-%.
            Assert.Equal(0, PosRows("Select DocumentNo From AcCSMDepositiCenterUpload Where DocumentNo Like @Doc#s", "DQ-%").Rows.Count)
        Finally
            ' Cleanup runs even when an assertion fails, removing DQ-1 from each i-Center table
            ' PutDeposit writes to, plus any confirmation, so later runs of this panel do not meet
            ' the unmapped deposit.
            For Each table As String In {"AcCSMPaymentDeposit", "AcCSDDeposit", "AcCSMDeposit", "AcCSMDepositConfirm"}
                Dim cmd As New SmartCommand("Delete From " & table & " Where DocumentNo = @Doc#s")
                cmd.SetParameter("Doc", "DQ-1")
                StandIns.Run(cmd)
            Next
        End Try
    End Sub

    ''' <summary>A deposit whose upload fails in POS is left unconfirmed in i-Center and uploaded by a later run.</summary>
    <Fact>
    Public Sub AFailedUploadLeavesTheDepositUnconfirmedForALaterRun()
        StandIns.Login()
        StandIns.Put("AcGLPaymentMapping", "AcCompanyID", "HQ", "AcPaymentCode", "DR-CASH", "GLCode", "330-000")
        PutDeposit("DR-1", 40D, "DR-CASH")
        ' A payment row for DR-1 item 1 already sitting in the POS upload table is what the first
        ' run is expected to fail on.
        StandIns.Pos("Insert Into AcCSMPaymentDepositiCenterUpload (DocumentNo, ItemNo, AcPaymentCode) Values ('DR-1', 1, 'DR-OLD')")
        Using panel As New sql90040SyncDepositSales
            StandIns.Click(panel.btnUpload)
            StandIns.Tick(panel)
            Assert.Equal(SmartSyncControl.ProcessStatusEnum.Failed, panel.ProcessStatus)
            Assert.Empty(StandIns.IcRows("Select DocumentNo From AcCSMDepositConfirm Where DocumentNo = 'DR-1'").Rows)
            ' With the blocking row removed, the same panel's next run must succeed.
            StandIns.Pos("Delete From AcCSMPaymentDepositiCenterUpload Where DocumentNo = 'DR-1'")
            StandIns.RunOk(panel, panel.btnUpload)
        End Using
        ' Only one head row for DR-1 exists after both runs, and it carries the 40 from i-Center.
        Assert.Equal({"DR-1 40"}, PosRows("Select DocumentNo, Amount From AcCSMDepositiCenterUpload Where DocumentNo = @Doc#s", "DR-1").Rows.Cast(Of DataRow).Select(Function(r) String.Format("{0} {1:0.##}", r(0), r(1))))
        Assert.Single(StandIns.IcRows("Select DocumentNo From AcCSMDepositConfirm Where DocumentNo = 'DR-1'").Rows)
    End Sub

    ''' <summary>A deposit of company HQ in i-Center: one item of two units and one equal payment per payment code.</summary>
    Private Shared Sub PutDeposit(ByVal doc As String, ByVal amount As Decimal, ByVal ParamArray codes() As String)
        StandIns.Put("AcCSMDeposit", "AcCompanyID", "HQ", "DocumentNo", doc, "CardID", "DP-CUST", "DocumentDate", #5/6/2024#, "Amount", amount, "Deposit", amount,
            "DepositRemark", "cake", "CreateBy", "ADMIN", "CreateDate", #5/6/2024 10:30:00 AM#)
        StandIns.Put("AcCSDDeposit", "DocumentNo", doc, "ItemNo", 1, "StockID", "DP-CAKE", "Qty", 2, "Price", amount / 2)
        For i As Integer = 0 To codes.Length - 1
            StandIns.Put("AcCSMPaymentDeposit", "DocumentNo", doc, "ItemNo", i + 1, "AcPaymentCode", codes(i), "Amount", amount / codes.Length,
                "DepositDate", #5/6/2024#, "DepositTime", #5/6/2024 10:30:00 AM#)
        Next
    End Sub

    ''' <summary>
    ''' Every query here binds the parameter Doc; by default it matches the DP- documents of the
    ''' first test.
    ''' </summary>
    Private Shared Function PosRows(ByVal sql As String, Optional ByVal doc As String = "DP-%") As DataTable
        Return StandIns.PosRows(sql, "Doc", doc)
    End Function

End Class
