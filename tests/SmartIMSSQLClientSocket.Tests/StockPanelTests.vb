''' <summary>
''' Drives the stock sync panel against the POS and i-Center processes. Each test gets a fresh panel
''' from RunPanel, clicks Update or Download All, and lets one timer tick run the process. Update
''' carries only rows edited since each job's last SyncDate and then stamps today's date on every
''' stock job. Download All carries all stock and leaves the staging views empty. The tests also
''' cover failed runs: duplicated barcodes, and a missing POS table that fails only its own job.
''' Each test that changes shared data undoes the change in Finally.
''' </summary>
<Collection("stand-ins")>
Public Class StockPanelTests

    ''' <summary>
    ''' Each name maps the POS table Ac plus name to the i-Center table AcStock plus name, whose
    ''' columns are AcStock plus name plus ID and Desc.
    ''' </summary>
    Private Shared ReadOnly CodeTables As String() = {"Brand", "Group", "Category", "Color", "Size", "Uom"}
    ''' <summary>
    ''' Lists the nine stock jobs whose SyncDate the Update run sets.
    ''' </summary>
    Private Const Jobs As String = "AcClientSocketSQLID = 'SOCKET01' And AcClientSocketSQLSyncID In ('Stock', 'StockBrand', 'StockGroup', 'StockCategory', 'StockColor', 'StockSize', 'StockUom', 'Location', 'StockLocation')"

    <Fact>
    Public Sub UpdateCarriesWhatChangedSinceTheLastSyncAndRecordsTheSyncDate()
        StandIns.Login()
        ' Setting the last sync to yesterday makes rows edited now count as changed.
        ICenter("Update AcClientSocketSQLSyncAs Set SyncDate = @Day#t Where " & Jobs, Today.AddDays(-1))
        For Each t As String In CodeTables
            ' Every code table gets the code STK-U, the brand that AddStock gives each item.
            Pos("Insert Into Ac" & t & " (Code, Description, EditDate) Values ('STK-U', 'New " & t & "', @Edited#t)", Now)
        Next
        ' The POS counter becomes an i-Center location of HQ, and Tel1 is carried as Phone1.
        Pos("Insert Into AcStkCt (Code, Description, Tel1, EditDate) Values ('STK-C1', 'Shop 1', '555-1', @Edited#t)", Now)
        AddStock("STK-U1", "STK-U1-B", Now)
        AddStock("STK-U2", "STK-U2-B", Now)
        ' STK-U3 was edited before yesterday's sync, so Update must leave it out.
        AddStock("STK-U3", "STK-U3-B", Now.AddDays(-3))
        Pos("Insert Into AcStkPosPrice (Counter, StockID, Uom, PosPrice, Active, EditDate) Values ('STK-C1', 'STK-U1', 'UNIT', 4.5, 'Y', @Edited#t)", Now)
        Dim panel As cli90070SyncStock = RunPanel(False)
        Assert.Equal("", panel.ProcessLog.Text)
        Assert.Equal(SmartSyncControl.ProcessStatusEnum.Success, panel.ProcessStatus)
        For Each t As String In CodeTables
            Assert.Equal("New " & t, ICenter("Select AcStock" & t & "Desc From AcStock" & t & " Where AcStock" & t & "ID = 'STK-U'").Rows(0)(0))
        Next
        Assert.Equal("555-1", ICenter("Select Phone1 From AcLocation Where AcLocationID = 'STK-C1' And AcCompanyID = 'HQ'").Rows(0)(0))
        Dim stock As DataTable = ICenter("Select AcStockID, StockBarcode, StockPrice1, AcCostingMethodID From AcStockCompany Where AcCompanyID = 'HQ' And AcStockID Like 'STK-U_' Order By AcStockID")
        Assert.Equal({"STK-U1", "STK-U2"}, stock.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))
        Assert.Equal("STK-U1-B", stock.Rows(0)("StockBarcode"))
        Assert.Equal(12.5, Convert.ToDouble(stock.Rows(0)("StockPrice1")))
        ' The POS costing method Average arrives as WEIGHTED AVERAGE.
        Assert.Equal("WEIGHTED AVERAGE", stock.Rows(0)("AcCostingMethodID"))
        Assert.Equal(4.5, Convert.ToDouble(ICenter("Select StockPosPrice From AcStockLocation Where AcLocationID = 'STK-C1' And AcStockID = 'STK-U1'").Rows(0)(0)))
        ' Nine rows means every job in Jobs got today's SyncDate.
        Assert.Equal(9, ICenter("Select SyncDate From AcClientSocketSQLSyncAs Where SyncDate = @Day#t And " & Jobs, Today).Rows.Count)
    End Sub

    <Fact>
    Public Sub DownloadAllCarriesAllStockThroughTheStagingTablesAndLeavesNoStagingRows()
        StandIns.Login()
        ' The old edit date shows that Download All ignores SyncDate.
        AddStock("STK-D1", "STK-D1-B", New Date(2020, 1, 1))
        Pos("Insert Into AcStkUOM (StockID, Uom, Conversion_Rate, Barcode, Price1) Values ('STK-D1', 'BOX', 12, 'STK-D1-X', 140)", Now)
        Pos("Insert Into AcStkPosPrice (Counter, StockID, Uom, PosPrice, Active, EditDate) Values ('STK-D', 'STK-D1', 'BOX', 130, 'Y', @Edited#t)", New Date(2020, 1, 1))
        ' STK-D is registered as a counter of SOCKET01. STK-GONE is not, and its i-Center price
        ' row must be removed by the run.
        ICenter("Insert Into AcClientSocketSQLCounter (AcClientSocketSQLID, AcCompanyID, AcLocationID, IsSync) Values ('SOCKET01', 'HQ', 'STK-D', 'Y')", Now)
        ICenter("Insert Into AcStockLocation (AcCompanyID, AcLocationID, AcStockID, AcStockUOMID, StockPosPrice) Values ('HQ', 'STK-GONE', 'STK-D1', 'BOX', 1)", Now)
        Try
            Dim panel As cli90070SyncStock = RunPanel(True)
            Assert.Equal("", panel.ProcessLog.Text)
            Assert.Equal(SmartSyncControl.ProcessStatusEnum.Success, panel.ProcessStatus)
        Finally
            ICenter("Delete From AcClientSocketSQLCounter Where AcLocationID = 'STK-D'", Now)
        End Try
        Dim stock As DataTable = ICenter("Select AcStockUOMID, StockDescription1, StockUOMRate, StockBarcode, AcCostingMethodID, StockNotes From AcStockCompany Where AcCompanyID = 'HQ' And AcStockID = 'STK-D1' Order By AcStockUOMID")
        Assert.Equal({"BOX", "UNIT"}, stock.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))
        ' The BOX unit, inserted without UomDescription, is expected to arrive with the
        ' description NA.
        Assert.Equal("NA", stock.Rows(0)("StockDescription1"))
        Assert.Equal(12, Convert.ToDouble(stock.Rows(0)("StockUOMRate")))
        Assert.Equal("STK-D1-X", stock.Rows(0)("StockBarcode"))
        Assert.Equal("WEIGHTED AVERAGE", stock.Rows(1)("AcCostingMethodID"))
        Assert.Equal("Notes", stock.Rows(1)("StockNotes"))
        Dim prices As DataTable = ICenter("Select AcLocationID, StockPosPrice From AcStockLocation Where AcStockID = 'STK-D1'")
        Assert.Equal("STK-D", prices.Rows.Cast(Of DataRow).Single()(0))
        ' Both staging views must be empty once the run ends.
        Assert.Equal(0, ICenter("Select * From Acvw_SmartBizSQLAcStockCompany").Rows.Count + ICenter("Select * From Acvw_SmartBizSQLAcStockLocation").Rows.Count)
    End Sub

    <Fact>
    Public Sub DownloadAllReportsDuplicatedBarcodesAsAFailedRun()
        StandIns.Login()
        AddStock("STK-B1", "STK-DUP", Now)
        AddStock("STK-B2", "STK-DUP", Now)
        Try
            Dim panel As cli90070SyncStock = RunPanel(True)
            Assert.Equal(SmartSyncControl.ProcessStatusEnum.Failed, panel.ProcessStatus)
            ' Two items that share one barcode count as one record.
            Assert.Contains("Duplicated barcode stock found and unable to download. Total 1 records.", panel.ProcessLog.Text)
            Assert.Contains("STK-DUP", panel.ProcessLog.Text)
        Finally
            ' Removes only the unit rows, so no later Download All meets the shared barcode.
            Pos("Delete From AcStkUOM Where StockID In ('STK-B1', 'STK-B2')", Now)
        End Try
    End Sub

    <Fact>
    Public Sub AFailedPOSReadGoesIntoThePanelLogAndFailsTheRun()
        StandIns.Login()
        ' With no SyncDate the brand job reads POS in full, so renaming the table makes that read
        ' fail.
        ICenter("Update AcClientSocketSQLSyncAs Set SyncDate = Null Where AcClientSocketSQLID = 'SOCKET01' And AcClientSocketSQLSyncID = 'StockBrand'", Now)
        Pos("Alter Table AcBrand Rename To AcBrandMoved", Now)
        Try
            Dim panel As cli90070SyncStock = RunPanel(False)
            Assert.Equal(SmartSyncControl.ProcessStatusEnum.Failed, panel.ProcessStatus)
            Assert.Contains("AcBrand", panel.ProcessLog.Text)
        Finally
            Pos("Alter Table AcBrandMoved Rename To AcBrand", Now)
        End Try
        ' The failed job keeps its empty SyncDate.
        Assert.True(IsDBNull(ICenter("Select SyncDate From AcClientSocketSQLSyncAs Where AcClientSocketSQLID = 'SOCKET01' And AcClientSocketSQLSyncID = 'StockBrand'").Rows(0)(0)))
        ' Another job still succeeds with an empty log, so one failed read does not stop the
        ' others.
        Assert.Equal("Success|", String.Join("|", ICenter("Select SyncStatus, SyncLog From AcClientSocketSQLSyncAs Where AcClientSocketSQLID = 'SOCKET01' And AcClientSocketSQLSyncID = 'StockGroup'").Rows(0).ItemArray))
    End Sub

    ''' <summary>A stock item with notes and one unit, UNIT, priced 12.5 and costed by average, created and edited at edited.</summary>
    Private Shared Sub AddStock(ByVal code As String, ByVal barcode As String, ByVal edited As Date)
        Pos("Insert Into AcStk (Code, Description1, Cost, CostingMethod, Brand, Active, Notes, CreateDate, EditDate) Values ('" & code & "', 'Item " & code & "', 10, 'Average', 'STK-U', 'Y', 'Notes', @Edited#t, @Edited#t)", edited)
        Pos("Insert Into AcStkUOM (StockID, Uom, UomDescription, Conversion_Rate, Barcode, Price1) Values ('" & code & "', 'UNIT', 'Unit', 1, '" & barcode & "', 12.5)", edited)
    End Sub

    ''' <summary>
    ''' A new panel on every call, so no state from an earlier run carries over.
    ''' </summary>
    Private Shared Function RunPanel(ByVal downloadAll As Boolean) As cli90070SyncStock
        Dim panel As New cli90070SyncStock
        StandIns.Click(If(downloadAll, panel.btnDownloadAll, panel.btnUpdate))
        StandIns.Tick(panel)
        Return panel
    End Function

    Private Shared Sub Pos(ByVal sql As String, ByVal edited As Date)
        ' Always binds @Edited, so callers whose SQL does not use it pass Now as filler.
        StandIns.Pos(sql, "Edited", edited)
    End Sub

    Private Shared Function ICenter(ByVal sql As String, Optional ByVal day As Date = Nothing) As DataTable
        ' Always binds @Day; when no day is given it holds Date's default value.
        Return StandIns.IcRows(sql, "Day", day)
    End Function

End Class
