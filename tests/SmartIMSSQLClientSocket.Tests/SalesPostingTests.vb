''' <summary>The Sales Summary Posting panel, run by its button and one timer tick, against the stand-ins.</summary>
<Collection("stand-ins")>
Public Class SalesPostingTests

    ''' <summary>
    ''' Runs the panel twice in the manual summary setting that the other tests restore. The first
    ''' run posts the unconfirmed sales of one day and location as one POS document and copies the
    ''' incomplete sale to the check tables. The second run must add nothing.
    ''' </summary>
    <Fact>
    Public Sub ManualSummaryPostsADayAsOneDocumentConfirmsItsSalesAndPostsNothingTwice()
        StandIns.Login()
        StandIns.Put("AcLocation", "AcLocationID", "CS-L1", "AcCompanyID", "HQ")
        StandIns.Put("AcLocationJobAs", "AcLocationID", "CS-L1", "JobNo", "CS-JOB1", "CreateBy", "ADMIN", "CreateDate", #3/1/2024#)
        StandIns.Put("AcGLPaymentMapping", "AcCompanyID", "HQ", "AcPaymentCode", "CS-CASH", "GLCode", "300-000")
        PutSale("CS-S0", #3/4/2024#, "CS-L1", 5D, "CS-CASH")
        ' A confirm row whose RefNo is its own document marks CS-S0 as already posted, so it must
        ' not appear in any upload.
        StandIns.Put("AcConfirmSalesCSMConfirm", "DocumentNo", "CS-S0", "RefNo", "CS-S0")
        PutSale("CS-S1", #3/4/2024#, "CS-L1", 10.5D, "CS-CASH")
        PutSale("CS-S2", #3/4/2024#, "CS-L1", 20.25D, "CS-CASH")
        ' The tests add this day row only for manual runs. Its IsSync becomes Y once the day
        ' posts.
        StandIns.Put("AcConfirmSalesM", "AcConfirmSalesMID", "CS-DAY1", "AcCompanyID", "HQ", "AcLocationID", "CS-L1", "TransactionDate", #3/4/2024#)
        StandIns.Put("AcCSMIncomplete", "DocumentNo", "CS-I1", "AcCompanyID", "HQ", "DocumentDate", #3/4/2024#, "AcLocationID", "CS-L1", "AcPersonalID", "CS-CASHIER")
        StandIns.Put("AcCSDIncomplete", "DocumentNo", "CS-I1", "ItemNo", 1, "AcStockID", "CS-STK", "ItemQuantity", 1, "ItemTotal", 4)
        StandIns.Put("AcCSDIncomplete", "DocumentNo", "CS-I1", "ItemNo", 2, "AcStockID", "CS-STK2", "ItemQuantity", 3, "ItemTotal", 6)
        Dim posted As Integer = StandIns.Calls("PfPostICenterSalesUpload")
        Using panel As New sql90010SyncConfirmSales
            ' Each run must succeed. The single upload row asserted below shows that the second
            ' run posted no duplicate.
            For run As Integer = 1 To 2
                StandIns.RunOk(panel, panel.btnUpload)
            Next
        End Using
        ' One summary document takes the first sale's number and sums the day: 10.5 + 20.25 =
        ' 30.75, with the location as Counter.
        Assert.Equal({"CS-S1 30.75 CS-L1"}, Pos("Select DocumentNo, Amount, Counter From AcCSMiCenterUpload Where Counter = @V0#s", "CS-L1"))
        ' The two sales' CS-STK lines merge into one: quantity 2 + 2 = 4, total 30.75.
        Assert.Equal({"CS-S1 1 CS-STK 4 30.75"}, Pos("Select DocumentNo, ItemNo, StockID, Qty, ItemTotal From AcCSDiCenterUpload Where DocumentNo = @V0#s", "CS-S1"))
        ' Payments merge the same way, and GLCode comes from HQ's mapping of CS-CASH.
        Assert.Equal({"CS-S1 1 CS-CASH 30.75 300-000"}, Pos("Select DocumentNo, ItemNo, AcPaymentCode, Amount, GLCode From AcCSMPaymentiCenterUpload Where DocumentNo = @V0#s", "CS-S1"))
        ' CS-S0 keeps its own RefNo, while CS-S2 is confirmed against the summary document CS-S1.
        Assert.Equal({"CS-S0 CS-S0", "CS-S1 CS-S1", "CS-S2 CS-S1"}, ICenter("Select DocumentNo, RefNo From AcConfirmSalesCSMConfirm Where DocumentNo Like @V0#s Order By DocumentNo", "CS-S_"))
        Assert.Equal({"Y"}, ICenter("Select IsSync From AcConfirmSalesM Where AcConfirmSalesMID = @V0#s", "CS-DAY1"))
        ' The job assigned to the location appears in POS with its code also as its description.
        Assert.Equal({"CS-JOB1 CS-JOB1"}, Pos("Select Code, Description From AcJob Where Code = @V0#s", "CS-JOB1"))
        ' The incomplete sale is copied with AcPersonalID as CashierID. Its lines keep ItemNo as
        ' RecNo and ItemQuantity as UomQty.
        Assert.Equal({"CS-I1 CS-CASHIER CS-L1"}, Pos("Select DocumentNo, CashierID, Counter From AcCSMCheck Where DocumentNo = @V0#s", "CS-I1"))
        Assert.Equal({"1 CS-STK 1 4", "2 CS-STK2 3 6"}, Pos("Select RecNo, StockID, UomQty, ItemTotal From AcCSDCheck Where DocumentNo = @V0#s Order By RecNo", "CS-I1"))
        Assert.Equal({"CS-I1"}, ICenter("Select RefNo From AcCSMIncompleteConfirm Where DocumentNo = @V0#s", "CS-I1"))
        Assert.Equal(posted + 2, StandIns.Calls("PfPostICenterSalesUpload"))
    End Sub

    ''' <summary>HQ's posting action and method pick the routine: summary posts a day as one document, detail each sale.</summary>
    <Theory>
    <InlineData("MANUAL", "DETAIL", "CS-MD")>
    <InlineData("AUTO", "SUMMARY", "CS-AS")>
    <InlineData("AUTO", "DETAIL", "CS-AD")>
    Public Sub TheCompanySettingPicksThePostingRoutine(ByVal action As String, ByVal method As String, ByVal location As String)
        StandIns.Login()
        ' Each case uses its location as its payment code too, so its mapping and sales stay apart
        ' from the other cases' rows.
        StandIns.Put("AcGLPaymentMapping", "AcCompanyID", "HQ", "AcPaymentCode", location, "GLCode", "301-000")
        PutSale(location & "1", #3/5/2024#, location, 7D, location)
        PutSale(location & "2", #3/5/2024#, location, 8D, location)
        ' Only the manual case gets a day row; the auto cases must post without one.
        If action = "MANUAL" Then StandIns.Put("AcConfirmSalesM", "AcConfirmSalesMID", location, "AcCompanyID", "HQ", "AcLocationID", location, "TransactionDate", #3/5/2024#)
        SetPosting(action, method)
        Try
            Using panel As New sql90010SyncConfirmSales
                StandIns.Click(panel.btnUpload)
                StandIns.Tick(panel)
                Assert.Equal("", panel.ProcessLog.Text)
            End Using
        Finally
            ' Restores the setting even when an assertion fails, so later tests run in manual
            ' summary mode.
            SetPosting("MANUAL", "SUMMARY")
        End Try
        Dim first As String = location & "1", second As String = location & "2"
        ' Summary expects one document of 7 + 8 = 15 named after the first sale; detail expects
        ' each sale as its own document.
        Dim posted As String() = If(method = "SUMMARY", {first & " 15 " & location}, {first & " 7 " & location, second & " 8 " & location})
        Assert.Equal(posted, Pos("Select h.DocumentNo, h.Amount, AcPaymentCode From AcCSMiCenterUpload h Join AcCSMPaymentiCenterUpload p On p.DocumentNo = h.DocumentNo Where Counter = @V0#s Order By h.DocumentNo", location))
        ' In detail mode each sale is confirmed against itself; in summary mode the second sale
        ' points at the first.
        Assert.Equal({first & " " & first, second & " " & If(method = "SUMMARY", first, second)}, ICenter("Select DocumentNo, RefNo From AcConfirmSalesCSMConfirm Where DocumentNo Like @V0#s Order By DocumentNo", location & "_"))
    End Sub

    ''' <summary>
    ''' No mapping row exists for CS-NOMAP, so the run must fail before it uploads anything.
    ''' </summary>
    <Fact>
    Public Sub AnUnmappedPaymentCodeFailsTheRunBeforeAnySaleIsPosted()
        StandIns.Login()
        PutSale("CS-U1", #3/6/2024#, "CS-U", 9D, "CS-NOMAP")
        StandIns.Put("AcConfirmSalesM", "AcConfirmSalesMID", "CS-U", "AcCompanyID", "HQ", "AcLocationID", "CS-U", "TransactionDate", #3/6/2024#)
        Try
            Using panel As New sql90010SyncConfirmSales
                StandIns.Click(panel.btnUpload)
                StandIns.Tick(panel)
                Assert.Equal(SmartSyncControl.ProcessStatusEnum.Failed, panel.ProcessStatus)
                ' The log lists the unmapped codes one per line after the heading.
                Assert.Contains("not set in GL Payment Mapping:" & Environment.NewLine & "CS-NOMAP", panel.ProcessLog.Text)
            End Using
            Assert.Empty(Pos("Select DocumentNo From AcCSMiCenterUpload Where Counter = @V0#s", "CS-U"))
            Dim log As String() = ICenter("Select SyncStatus, SyncLog From AcClientSocketSQLSyncAs Where AcClientSocketSQLID = @V0#s And AcClientSocketSQLSyncID = @V1#s", "SOCKET01", "ConfirmSales")
            ' Rows come back as SyncStatus and SyncLog joined by a space, so "Failed " means the
            ' status is Failed and the log text follows it.
            Assert.StartsWith("Failed ", log(0))
            Assert.Contains("CS-NOMAP", log(0))
        Finally
            ' CS-U% matches both the sale CS-U1 and the day CS-U, so later runs in the collection
            ' do not meet the unmapped sale.
            For Each table As String In {"AcConfirmSalesCSM Where DocumentNo", "AcConfirmSalesCSD Where DocumentNo", "AcConfirmSalesCSMPayment Where DocumentNo", "AcConfirmSalesM Where AcConfirmSalesMID"}
                StandIns.Ic("Delete From " & table & " Like @V0#s", V("CS-U%"))
            Next
        End Try
    End Sub

    ''' <summary>A day whose upload fails in POS is rolled back whole, left unconfirmed in i-Center, keeps the run failed after a later day posts, and is posted by a later run.</summary>
    <Fact>
    Public Sub AFailedUploadConfirmsNothingAndIsPostedByALaterRun()
        StandIns.Login()
        StandIns.Put("AcGLPaymentMapping", "AcCompanyID", "HQ", "AcPaymentCode", "CS-R", "GLCode", "302-000")
        PutSale("CS-R1", #3/7/2024#, "CS-R", 5D, "CS-R")
        PutSale("CS-R2", #3/7/2024#, "CS-R", 6D, "CS-R")
        StandIns.Put("AcConfirmSalesM", "AcConfirmSalesMID", "CS-R", "AcCompanyID", "HQ", "AcLocationID", "CS-R", "TransactionDate", #3/7/2024#)
        PutSale("CS-Q1", #3/8/2024#, "CS-R", 4D, "CS-R")
        StandIns.Put("AcConfirmSalesM", "AcConfirmSalesMID", "CS-Q", "AcCompanyID", "HQ", "AcLocationID", "CS-R", "TransactionDate", #3/8/2024#)
        ' A payment row already in POS for CS-R1 makes the upload of that day fail at
        ' AcCSMPaymentiCenterUpload.
        Pos("Insert Into AcCSMPaymentiCenterUpload (DocumentNo, ItemNo, AcPaymentCode) Values (@V0#s, 1, @V1#s)", "CS-R1", "CS-OLD")
        Using panel As New sql90010SyncConfirmSales
            StandIns.Click(panel.btnUpload)
            StandIns.Tick(panel)
            Assert.Equal(SmartSyncControl.ProcessStatusEnum.Failed, panel.ProcessStatus)
            Assert.Contains("AcCSMPaymentiCenterUpload", panel.ProcessLog.Text)
            ' The header and the lines of CS-R1 are missing too, so the day was rolled back whole
            ' and not only its payment.
            Assert.Empty(Pos("Select DocumentNo From AcCSMiCenterUpload Where DocumentNo = @V0#s", "CS-R1"))
            Assert.Empty(Pos("Select DocumentNo From AcCSDiCenterUpload Where DocumentNo = @V0#s", "CS-R1"))
            Assert.Empty(ICenter("Select DocumentNo From AcConfirmSalesCSMConfirm Where DocumentNo Like @V0#s", "CS-R_"))
            ' The failed day stays at N, while the next day of the same location posts to Y and
            ' the run stays Failed.
            Assert.Equal({"N"}, ICenter("Select IsSync From AcConfirmSalesM Where AcConfirmSalesMID = @V0#s", "CS-R"))
            Assert.Equal({"Y"}, ICenter("Select IsSync From AcConfirmSalesM Where AcConfirmSalesMID = @V0#s", "CS-Q"))
            ' Removing the blocking row lets the next run on the same panel post the day.
            Pos("Delete From AcCSMPaymentiCenterUpload Where DocumentNo = @V0#s", "CS-R1")
            StandIns.Click(panel.btnUpload)
            StandIns.Tick(panel)
            Assert.Equal("", panel.ProcessLog.Text)
        End Using
        ' Header and payment both carry 5 + 6 = 11.
        Assert.Equal({"CS-R1 11 CS-R 11"}, Pos("Select h.DocumentNo, h.Amount, AcPaymentCode, p.Amount From AcCSMiCenterUpload h Join AcCSMPaymentiCenterUpload p On p.DocumentNo = h.DocumentNo Where h.DocumentNo = @V0#s", "CS-R1"))
        Assert.Equal({"CS-R1 CS-R1", "CS-R2 CS-R1"}, ICenter("Select DocumentNo, RefNo From AcConfirmSalesCSMConfirm Where DocumentNo Like @V0#s Order By DocumentNo", "CS-R_"))
        Assert.Equal({"Y"}, ICenter("Select IsSync From AcConfirmSalesM Where AcConfirmSalesMID = @V0#s", "CS-R"))
    End Sub

    ''' <summary>A cash sale of company HQ in i-Center: one line of two units of CS-STK and one payment of the amount.</summary>
    Private Shared Sub PutSale(ByVal doc As String, ByVal day As Date, ByVal location As String, ByVal amount As Decimal, ByVal code As String)
        ' Amount is written as both the total and the cash paid.
        StandIns.Put("AcConfirmSalesCSM", "AcCompanyID", "HQ", "DocumentNo", doc, "DocumentDate", day, "Counter", location, "Amount", amount, "Cash", amount)
        ' The price is half the amount so that two units make up the amount: 10.5 gives 5.25.
        StandIns.Put("AcConfirmSalesCSD", "DocumentNo", doc, "ItemNo", 1, "StockID", "CS-STK", "UOM", "PCS", "Qty", 2, "Price", amount / 2, "ItemTotal", amount)
        StandIns.Put("AcConfirmSalesCSMPayment", "DocumentNo", doc, "ItemNo", 1, "AcPaymentCode", code, "Amount", amount)
    End Sub

    Private Shared Sub SetPosting(ByVal action As String, ByVal method As String)
        StandIns.Ic("Update AcCompanySystemSetting Set SmartSQLPostingAction = @V0#s, SmartSQLPostingMethod = @V1#s Where AcCompanyID = @V2#s", V(action, method, "HQ"))
    End Sub

    ''' <summary>The values as the name, value pairs of the parameters @V0, @V1, ...</summary>
    Private Shared Function V(ByVal ParamArray values() As String) As Object()
        ' Pairs each value with V plus its index: V("A", "B") gives {"V0", "A", "V1", "B"}, which
        ' fills @V0#s and @V1#s.
        Return values.SelectMany(Function(value, i) New Object() {"V" & i, value}).ToArray()
    End Function

    ''' <summary>The rows of sql run on POS with values bound, each as its values joined by spaces (numbers without trailing zeros).</summary>
    Private Shared Function Pos(ByVal sql As String, ByVal ParamArray values() As String) As String()
        Return Rows(StandIns.PosRows(sql, V(values)))
    End Function

    Private Shared Function ICenter(ByVal sql As String, ByVal ParamArray values() As String) As String()
        ' IcRows fails the test if the query reports an error, so a bad i-Center query cannot read
        ' as an empty result.
        Return Rows(StandIns.IcRows(sql, V(values)))
    End Function

    Private Shared Function Rows(ByVal dt As DataTable) As String()
        ' The format rounds to four places and drops trailing zeros: 30.7500 becomes "30.75" and
        ' 4.0000 becomes "4". Strings pass through unchanged.
        Return dt.Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray.Select(Function(v) String.Format("{0:0.####}", v)))).ToArray()
    End Function

End Class
