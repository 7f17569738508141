Imports System.Globalization

<Collection("stand-ins")>
Public Class MemberPointTests

    <Fact>
    Public Sub PostingFilesEachDayOnceAndALatePointAfterTheDaysLines()
        StandIns.Login()
        ' PosText runs inserts too, and the empty result it returns is ignored.
        PosText("Insert Into AcCard (Code, Type, IsMember, PointBal1, PointBal2) Values ('MP-A', 'C', 'Y', 0, 0), ('MP-B', 'C', 'Y', 0, 0), ('MP-C', 'C', 'Y', 0, 0)")
        ' Three point rows: MP-A +5 and MP-B -2 on the first day, and MP-A +3 on the next day.
        Dim points As New SmartCommand("Insert Into AcMemberPoint (AcCompanyID, AcCustomerID, MemberNo, DocumentDate, PointMethod, PointCollect) Values ('HQ', 'MP-A', 'M-A', @D1#d, 'P1', 5), ('HQ', 'MP-B', 'M-B', @D1#d, 'P1', -2), ('HQ', 'MP-A', 'M-A', @D2#d, 'P1', 3)")
        points.SetParameter("D1", New Date(2031, 3, 1))
        points.SetParameter("D2", New Date(2031, 3, 2))
        StandIns.Run(points)
        Using panel As New sql90020SyncMemberPoint
            StandIns.RunOk(panel, panel.btnUpload)
            ' There is one adjustment head per day, numbered by its date: the first day totals 5 +
            ' (-2) = 3, with plus 5 and minus -2, and the second day holds only MP-A's 3.
            Assert.Equal("20310301,3.0000,5.0000,-2.0000;20310302,3.0000,3.0000,0.0000", PosText("Select DocumentNo, TotalPoint, TotalPlusPoint, TotalMinusPoint From AcPointAdjM Where DocumentNo Like '203103%' Order By DocumentNo"))
            ' MP-A's PointBal1 is 5 + 3 = 8 and its PointBal2 matches, while MP-B's negative
            ' points lower PointBal1 to -2 but leave PointBal2 at 0.
            Assert.Equal("MP-A,8.0000,8.0000;MP-B,-2.0000,0.0000", PosText("Select Code, PointBal1, PointBal2 From AcCard Where Code In ('MP-A', 'MP-B') Order By Code"))
            ' Each of the three uploaded point rows gets a confirmation in i-Center.
            Assert.Equal("3", IcText("Select Count(*) From AcMemberPointConfirm Where AcCustomerID Like 'MP-%' And RefNo Like '203103%'"))
            ' A late point for the first day is added after that day has been posted, and a second
            ' run on the same panel uploads it.
            points = New SmartCommand("Insert Into AcMemberPoint (AcCompanyID, AcCustomerID, MemberNo, DocumentDate, PointMethod, PointCollect) Values ('HQ', 'MP-C', 'M-C', @D1#d, 'P1', 4)")
            points.SetParameter("D1", New Date(2031, 3, 1))
            StandIns.Run(points)
            StandIns.RunOk(panel, panel.btnUpload)
        End Using
        ' The late MP-C line joins the first day's document as item 3, numbered after that day's
        ' two earlier lines.
        Assert.Equal("20310301,1,MP-A,5.0000;20310301,2,MP-B,-2.0000;20310301,3,MP-C,4.0000;20310302,1,MP-A,3.0000", PosText("Select DocumentNo, ItemNo, CardID, Point From AcPointAdjD Where DocumentNo Like '203103%' Order By DocumentNo, ItemNo"))
        ' The four lines in all give four history rows.
        Assert.Equal("4", PosText("Select Count(*) From AcPointHistory Where DocumentNo Like '203103%'"))
        ' MP-A still holds 8, so the second run did not apply its points again, and MP-C holds its
        ' 4.
        Assert.Equal("MP-A,8.0000;MP-C,4.0000", PosText("Select Code, PointBal1 From AcCard Where Code In ('MP-A', 'MP-C') Order By Code"))
    End Sub

    <Fact>
    Public Sub ReSyncWithACutOffDateSetsBalancesFromThePointsBeforeIt()
        StandIns.Login()
        PosText("Insert Into AcCard (Code, Type, IsMember) Values ('RC-1', 'C', 'Y'), ('RC-2', 'B', 'Y')")
        ' RC-1 earned 10 points before the cut-off and 5 exactly at it; only the 10 counts,
        ' replacing the 99 held in i-Center.
        PosText("Insert Into AcPointHistory (DocumentNo, DocumentDate, CardID, PointCollected) Values ('RC-OLD', '2031-05-31 10:00:00.000', 'RC-1', 10), ('RC-NEW', '2031-06-01 00:00:00.000', 'RC-1', 5)")
        ' RC-2 has no history, and its 7 points are expected to drop to 0.
        StandIns.Run(New SmartCommand("Insert Into AcCustomer (AcCustomerID, MemberPointBalance, MemberPointAccumulated) Values ('RC-1', 99, 99), ('RC-2', 7, 7)"))
        StandIns.Run(New SmartCommand("Insert Into AcCustomerSQLPointCutOffDate (AcCompanyID, CutOffDate, EditDate) Values ('HQ', '2031-06-01 00:00:00.000', GetDate())"))
        Try
            Using panel As New sql90060ReSyncMemberPoint
                StandIns.RunOk(panel, panel.btnUpdate)
            End Using
        Finally
            StandIns.Run(New SmartCommand("Delete From AcCustomerSQLPointCutOffDate Where CutOffDate = '2031-06-01 00:00:00.000'"))
        End Try
        Assert.Equal("RC-1,10.0000;RC-2,0.0000", IcText("Select AcCustomerID, MemberPointBalance From AcCustomer Where AcCustomerID In ('RC-1', 'RC-2') Order By AcCustomerID"))
    End Sub

    <Fact>
    Public Sub ReSyncWithoutCutOffDatesCopiesTheCardBalancesAndKeepsUnchangedEditDates()
        StandIns.Login()
        ' All cut-off dates are removed so that the re-sync copies the POS card balances directly.
        StandIns.Run(New SmartCommand("Delete From AcCustomerSQLPointCutOffDate"))
        PosText("Insert Into AcCard (Code, Type, IsMember, PointBal1, PointBal2) Values ('RD-1', 'C', 'Y', 12.5, 30), ('RD-2', 'C', 'Y', NULL, NULL)")
        ' RD-1's balances change to 12.5 and 30, so its EditDate moves; RD-2's null POS balances
        ' count as 0, equal to what i-Center already holds, so its old EditDate stays.
        StandIns.Run(New SmartCommand("Insert Into AcCustomer (AcCustomerID, MemberPointBalance, MemberPointAccumulated, EditDate) Values ('RD-1', 1, 1, '2020-01-01 00:00:00.000'), ('RD-2', 0, 0, '2020-01-01 00:00:00.000')"))
        Using panel As New sql90060ReSyncMemberPoint
            StandIns.RunOk(panel, panel.btnUpdate)
        End Using
        Assert.Equal("RD-1,12.5000,30.0000,N;RD-2,0.0000,0.0000,Y", IcText("Select AcCustomerID, MemberPointBalance, MemberPointAccumulated, Case When EditDate = '2020-01-01 00:00:00.000' Then 'Y' Else 'N' End From AcCustomer Where AcCustomerID In ('RD-1', 'RD-2') Order By AcCustomerID"))
    End Sub

    Private Shared Function PosText(ByVal sql As String) As String
        Return Flat(StandIns.PosRows(sql))
    End Function

    Private Shared Function IcText(ByVal sql As String) As String
        Return Flat(StandIns.IcRows(sql))
    End Function

    ''' <summary>The rows as text: values joined by commas, rows by semicolons.</summary>
    Private Shared Function Flat(ByVal dt As DataTable) As String
        ' The invariant culture fixes the decimal point, so values print as 3.0000 on any machine,
        ' and an empty table gives an empty string.
        Return String.Join(";", dt.Rows.Cast(Of DataRow).Select(Function(r) String.Join(",", r.ItemArray.Select(Function(v) Convert.ToString(v, CultureInfo.InvariantCulture)))))
    End Function

End Class
