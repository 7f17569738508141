''' <summary>The Member panel's Synchronize run (cli90110SyncMember.StartProcess as the timer runs it) on the stand-ins.</summary>
<Collection("stand-ins")>
Public Class MemberPanelTests

    <Fact>
    Public Sub SynchronizeCarriesEveryStepAndLogsSuccess()
        StandIns.Login()
        ' Each POS lookup table gets a row whose code and description are MBT- plus the table
        ' name, stamped with the current time; the loop after Synchronize reads each one back from
        ' its i-Center table.
        For Each t In {"AcRace", "AcCardGroup", "AcIncome", "AcInterestType", "AcOccupation", "AcArea"}
            StandIns.Pos("Insert Into " & t & " (Code, Description, EditDate) Values (@Code#s, @Code#s, @Now#t)", "Code", "MBT-" & t, "Now", Now)
        Next
        StandIns.Pos("Insert Into AcTerm (Code, Days, EditDate) Values ('MBT-TERM', 30, @Now#t)", "Now", Now)
        ' These POS point settings come back in AcMemberSetting under other names: AllowPoint as
        ' PointCollectionEnabled and Points as PointRate, giving Y, AMOUNT, 2 and 10.
        StandIns.Pos("Update AcDefAcc Set AllowPoint = 'Y', PointMethod = 'AMOUNT', Points = 2, PointAmount = 10, EditDate = @Now#t", "Now", Now)
        ' A POS member with a GST code is expected in i-Center as GST-registered, with that code
        ' as its number and its balance of 120.
        StandIns.Pos("Insert Into AcCard (Code, Name, IsMember, GstCode, PointBal1, EditDate) Values ('MBT-P1', 'Pos Member', 'Y', 'GST-77', 120, @Now#t)", "Now", Now)
        StandIns.Ic("Insert Into AcCusGroup (AcCusGroupID, AcCusGroupDesc) Values ('MBT-G2', 'Gold')")
        ' An i-Center member in group MBT-G2 goes the other way: it must arrive in POS as a card
        ' in that card group, with the group itself added as a POS AcCardGroup row.
        StandIns.Ic("Insert Into AcCustomer (AcCustomerID, AcCustomerName, AcCusGroupID, IsMember, MemberPointBalance, EditDate) Values ('MBT-I1', 'ICenter Member', 'MBT-G2', 'Y', 45, @Now#t)", "Now", Now)

        Synchronize()

        ' Each entry pairs an i-Center table with the code written to the POS table it is filled
        ' from; the i-Center key column is the table name plus ID.
        For Each tableAndCode In {"AcMemberEthnic/MBT-AcRace", "AcCusGroup/MBT-AcCardGroup", "AcMemberIncome/MBT-AcIncome", "AcMemberInterest/MBT-AcInterestType",
                       "AcMemberOccupation/MBT-AcOccupation", "AcArea/MBT-AcArea"}
            Dim parts As String() = tableAndCode.Split("/"c)
            Assert.Equal(1, StandIns.IcRows("Select 1 From " & parts(0) & " Where " & parts(0) & "ID = @K#s", "K", parts(1)).Rows.Count)
        Next
        ' Fields prints numbers without trailing zeros, so 30 days read back as "30".
        Assert.Equal("30", Fields(StandIns.IcRows("Select TermDays From AcTerm Where AcTermID = 'MBT-TERM'").Rows(0), "TermDays"))
        Assert.Equal("Y|AMOUNT|2|10", Fields(StandIns.IcRows("Select * From AcMemberSetting").Rows(0), "PointCollectionEnabled", "PointMethod", "PointRate", "PointAmount"))
        Assert.Equal("Pos Member|Y|GST-77|120", Fields(StandIns.IcRows("Select * From AcCustomer Where AcCustomerID = 'MBT-P1'").Rows(0), "AcCustomerName", "IsGSTRegister", "GSTRegisterNumber", "MemberPointBalance"))
        Assert.Equal("ICenter Member|Y|MBT-G2|45", Fields(StandIns.PosRows("Select * From AcCard Where Code = 'MBT-I1'").Rows(0), "Name", "IsMember", "CardGroup", "PointBal1"))
        Assert.Equal(1, StandIns.PosRows("Select 1 From AcCardGroup Where Code = 'MBT-G2'").Rows.Count)
        ' The single Synchronize click logs all ten sync IDs, including Salesman, for which this
        ' test adds no rows.
        Dim log As DataTable = StandIns.IcRows("Select SyncStatus, SyncDate From AcClientSocketSQLSyncAs Where AcClientSocketSQLID = 'SOCKET01' And AcClientSocketSQLSyncID In " &
                                               "('Member', 'MemberEthnic', 'CusGroup', 'Salesman', 'MemberIncome', 'MemberInterest', 'MemberOccupation', 'Area', 'Term', 'MemberSetting')")
        Assert.Equal(10, log.Select("SyncStatus = 'Success'").Length)
        ' SyncDate must equal Today exactly, so it is stored as a date with no time of day.
        Assert.All(log.Rows.Cast(Of DataRow), Sub(r) Assert.Equal(Today, CDate(r("SyncDate"))))
    End Sub

    <Fact>
    Public Sub ASecondUpdateRunCarriesOnlyWhatChanged()
        StandIns.Login()
        ' With the Member SyncDate cleared, the first run picks up MBT-U1 even though its EditDate
        ' is two days old.
        StandIns.Ic("Update AcClientSocketSQLSyncAs Set SyncDate = Null Where AcClientSocketSQLID = 'SOCKET01' And AcClientSocketSQLSyncID = 'Member'")
        StandIns.Pos("Insert Into AcCard (Code, Name, IsMember, EditDate) Values ('MBT-U1', 'Before', 'Y', @Then#t)", "Then", Now.AddDays(-2))
        Synchronize()
        Assert.Equal(1, StandIns.IcRows("Select 1 From AcCustomer Where AcCustomerID = 'MBT-U1'").Rows.Count)

        ' MBT-U1 is removed from i-Center, and the second run must not bring it back, since its
        ' EditDate is older than the SyncDate the first run logged, while MBT-U2, edited now, must
        ' arrive.
        StandIns.Ic("Delete From AcCustomer Where AcCustomerID = 'MBT-U1'")
        StandIns.Pos("Insert Into AcCard (Code, Name, IsMember, EditDate) Values ('MBT-U2', 'After', 'Y', @Now#t)", "Now", Now)
        Synchronize()
        Assert.Equal({"MBT-U2"}, StandIns.IcRows("Select AcCustomerID From AcCustomer Where AcCustomerID Like 'MBT-U%'").Rows.Cast(Of DataRow).Select(Function(r) r(0)))
    End Sub

    <Fact>
    Public Sub SalesmenGoBothWaysAndABlankActiveUploadsAsActive()
        StandIns.Login()
        ' The i-Center salesman is inactive with a 2.5 percent commission, and both values must
        ' reach POS.
        StandIns.Ic("Insert Into AcSalesman (AcSalesmanID, AcSalesmanName, CommissionPercentage, Active, EditDate) Values ('MBT-S1', 'From ICenter', 2.5, 'N', @Now#t)", "Now", Now)
        ' The POS salesman has no Active flag and no commission, and it must arrive in i-Center as
        ' active, Y, with 0 commission.
        StandIns.Pos("Insert Into AcSm (Code, Name, EditDate) Values ('MBT-S2', 'From Pos', @Now#t)", "Now", Now)
        Synchronize()
        Assert.Equal("From ICenter|2.5|N", Fields(StandIns.PosRows("Select * From AcSm Where Code = 'MBT-S1'").Rows(0), "Name", "Commission", "Active"))
        Assert.Equal("From Pos|Y|0", Fields(StandIns.IcRows("Select * From AcSalesman Where AcSalesmanID = 'MBT-S2'").Rows(0), "AcSalesmanName", "Active", "CommissionPercentage"))
    End Sub

    <Fact>
    Public Sub APointCutOffKeepsICenterPointsOtherwisePosPointsGoUp()
        StandIns.Login()
        ' i-Center holds 500 points edited 200 days ago against a POS card with 20 points edited
        ' now, so with no cut-off the first run sets i-Center to 20.
        StandIns.Ic("Insert Into AcCustomer (AcCustomerID, AcCustomerName, IsMember, MemberPointBalance, EditDate) Values ('MBT-C1', 'Cut', 'Y', 500, @Then#t)", "Then", Now.AddDays(-200))
        StandIns.Pos("Insert Into AcCard (Code, Name, IsMember, PointBal1, EditDate) Values ('MBT-C1', 'Cut', 'Y', 20, @Now#t)", "Now", Now)
        Synchronize()
        Assert.Equal("20", Fields(StandIns.IcRows("Select * From AcCustomer Where AcCustomerID = 'MBT-C1'").Rows(0), "MemberPointBalance"))

        StandIns.Pos("Update AcCard Set Name = 'Cut Later', PointBal1 = 30, EditDate = @Now#t Where Code = 'MBT-C1'", "Now", Now)
        ' A cut-off date for HQ is added while the card now has 30 points and a new name; after
        ' the run the name changes but the balance stays at 20.
        StandIns.Ic("Insert Into AcCustomerSQLPointCutOffDate (AcCompanyID, CutOffDate, EditDate) Values ('HQ', @Now#t, @Now#t)", "Now", Now)
        Try
            Synchronize()
        Finally
            ' The cut-off row is removed even if the run fails, so later tests run without one.
            StandIns.Ic("Delete From AcCustomerSQLPointCutOffDate Where AcCompanyID = 'HQ'")
        End Try
        Assert.Equal("Cut Later|20", Fields(StandIns.IcRows("Select * From AcCustomer Where AcCustomerID = 'MBT-C1'").Rows(0), "AcCustomerName", "MemberPointBalance"))
    End Sub

    <Fact>
    Public Sub AListedCardCustomerRewritesItsPosCardWithItsGSTNumberAndBringsItsEthnicCode()
        StandIns.Login()
        ' The POS card is older than its i-Center customer, and the AcINCardCustomer row lists the
        ' card, so the run must rewrite the card's name, Race and GstCode from i-Center and add
        ' the ethnic group to AcRace.
        StandIns.Pos("Insert Into AcCard (Code, Name, IsMember, EditDate) Values ('MBT-K1', 'Old Name', 'Y', @Then#t)", "Then", Now.AddDays(-200))
        StandIns.Ic("Insert Into AcMemberEthnic (AcMemberEthnicID, AcMemberEthnicDesc) Values ('MBT-E9', 'Ethnic Nine')")
        StandIns.Ic("Insert Into AcCustomer (AcCustomerID, AcCustomerName, IsMember, AcMemberEthnicID, GSTRegisterNumber, EditDate) Values ('MBT-K1', 'New Name', 'Y', 'MBT-E9', 'GST-K1', @Now#t)", "Now", Now)
        StandIns.Ic("Insert Into AcINCardCustomer (CardNumber, LastSyncDate) Values ('MBT-K1', @Now#t)", "Now", Now)
        Synchronize()
        Assert.Equal("New Name|MBT-E9|GST-K1", Fields(StandIns.PosRows("Select * From AcCard Where Code = 'MBT-K1'").Rows(0), "Name", "Race", "GstCode"))
        Assert.Equal("Ethnic Nine", StandIns.PosRows("Select Description From AcRace Where Code = 'MBT-E9'").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub AFailedRunIsLoggedFailedAndKeepsItsSyncDate()
        StandIns.Login()
        ' A known SyncDate makes it visible that a failed run does not move it.
        StandIns.Ic("Update AcClientSocketSQLSyncAs Set SyncDate = '2020-01-01' Where AcClientSocketSQLID = 'SOCKET01' And AcClientSocketSQLSyncID = 'Member'")
        ' The salesman is inserted without a commission, and the run is expected to fail on the
        ' resulting DBNull.
        StandIns.Ic("Insert Into AcSalesman (AcSalesmanID, AcSalesmanName, Active, EditDate) Values ('MBT-SX', 'No Commission', 'Y', @Now#t)", "Now", Now)
        Dim panel As New cli90110SyncMember
        Try
            StandIns.Click(panel.btnSynchronize)
            StandIns.Tick(panel)
        Finally
            ' The bad salesman is deleted even when the click or tick throws, before any assertion
            ' runs.
            StandIns.Ic("Delete From AcSalesman Where AcSalesmanID = 'MBT-SX'")
        End Try
        Assert.Equal(SmartSyncControl.ProcessStatusEnum.Failed, panel.ProcessStatus)
        Dim log As DataRow = StandIns.IcRows("Select SyncStatus, SyncDate, SyncLog From AcClientSocketSQLSyncAs Where AcClientSocketSQLID = 'SOCKET01' And AcClientSocketSQLSyncID = 'Member'").Rows(0)
        Assert.Equal("Failed", log("SyncStatus"))
        Assert.Equal(New Date(2020, 1, 1), CDate(log("SyncDate")))
        Assert.Contains("DBNull", CStr(log("SyncLog")))
    End Sub

    <Fact>
    Public Sub AFailedStepIsLoggedFailedAndTheStepsAfterItAreLoggedByTheirOwnResult()
        StandIns.Login()
        ' Renaming the POS AcRace table makes the MemberEthnic step fail; Finally renames it back.
        StandIns.Pos("Alter Table AcRace Rename To AcRaceMoved")
        Dim panel As New cli90110SyncMember
        Try
            StandIns.Click(panel.btnSynchronize)
            StandIns.Tick(panel)
        Finally
            StandIns.Pos("Alter Table AcRaceMoved Rename To AcRace")
        End Try
        Assert.Equal(SmartSyncControl.ProcessStatusEnum.Failed, panel.ProcessStatus)
        Assert.Equal("Failed", StandIns.SyncStatus("MemberEthnic"))
        ' CusGroup, a step after the failed one, is still logged Success with an empty or null
        ' log.
        Assert.Equal("Success|", String.Join("|", StandIns.IcRows("Select SyncStatus, SyncLog From AcClientSocketSQLSyncAs Where AcClientSocketSQLID = 'SOCKET01' And AcClientSocketSQLSyncID = 'CusGroup'").Rows(0).ItemArray))
    End Sub

    ''' <summary>Clicks Synchronize on a new Member panel and lets the timer run it; the run must succeed.</summary>
    Private Shared Sub Synchronize()
        Dim panel As New cli90110SyncMember
        StandIns.RunOk(panel, panel.btnSynchronize)
    End Sub

    ''' <summary>The named fields of a row joined by |, numbers without trailing zeros.</summary>
    Private Shared Function Fields(ByVal row As DataRow, ByVal ParamArray names() As String) As String
        ' Values that are not strings, such as decimals from either database, are formatted with
        ' 0.## in the invariant culture, so 2.5000 prints as 2.5 and 120.0000 as 120.
        Return String.Join("|", names.Select(Function(n) If(TypeOf row(n) Is String, CStr(row(n)), String.Format(Globalization.CultureInfo.InvariantCulture, "{0:0.##}", row(n)))))
    End Function

End Class
