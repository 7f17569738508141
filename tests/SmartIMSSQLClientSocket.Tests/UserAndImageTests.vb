Imports System.Data.SqlClient

''' <summary>The POS User and Stock Image panels, run by their buttons and one timer tick each, against the stand-ins.</summary>
<Collection("stand-ins")>
Public Class UserAndImageTests

    <Fact>
    Public Sub UploadBringsTheCompanysUsersIntoPOSOnce()
        StandIns.Login()
        ' Ann has an edit date and Ben has none, so the upload is checked both with a set EditDate
        ' and with one that must come back as DBNull.
        PutUser("UI-U1", "Ann", "pw1", "Y", 12.5, "Y", #3/2/2024 10:00:00 AM#)
        PutUser("UI-U2", "Ben", "pw2", "N", 0, "N", Nothing)
        Using panel As New sql90030SyncAcPersonal
            ' The second upload must not add copies, since the check below still expects exactly
            ' two users.
            For run As Integer = 1 To 2
                StandIns.RunOk(panel, panel.btnUpload)
            Next
        End Using
        ' The pattern UI-U% limits the check to this test's users, and ordering by Code puts Ann
        ' (UI-U1) in row 0 and Ben in row 1.
        Dim users As DataTable = StandIns.PosRows("Select * From AcPersonal Where Code Like @Codes#s Order By Code", "Codes", "UI-U%")
        Assert.Equal(2, users.Rows.Count)
        ' Ann's password is expected in both Password and FNBPassword, and IsChgPrice is expected
        ' as "N" even though PutUser sets no such column.
        Assert.Equal({"Ann", "pw1", "pw1", "Y", "Y", "N"}, {"Name", "Password", "FNBPassword", "IsSupervisor", "Active", "IsChgPrice"}.Select(Function(c) users.Rows(0)(c)))
        Assert.Equal(12.5, CDbl(users.Rows(0)("MaxDiscPercD")))
        Assert.Equal(#3/2/2024 10:00:00 AM#, CDate(users.Rows(0)("EditDate")))
        Assert.Equal({"Ben", "N", DBNull.Value}, {"Name", "Active", "EditDate"}.Select(Function(c) users.Rows(1)(c)))
        Assert.Equal("Success", StandIns.SyncStatus("POSUser"))
    End Sub

    <Fact>
    Public Sub DownloadAllCarriesPicturesUpToTheLimitAndNamesTheOnesOver()
        StandIns.Login()
        Try
            ' The two pictures are 100000 and 100001 bytes, one byte apart: the smaller one must
            ' be carried and the larger must not, and only its barcode UI-B2 should be named in
            ' the log.
            PutStock("UI-DA1", "PCS", Picture(100000, 1), "UI-B1", #1/5/2020#)
            PutStock("UI-DA2", "BOX", Picture(100001, 2), "UI-B2", #1/5/2020#)
            Using panel As New sql90050SyncStockImage
                ' Both runs must report Failed because of the oversized picture, and the second
                ' run must not add another copy of UI-DA1.
                For run As Integer = 1 To 2
                    StandIns.Click(panel.btnDownloadAll)
                    StandIns.Tick(panel)
                    Assert.Equal(SmartSyncControl.ProcessStatusEnum.Failed, panel.ProcessStatus)
                    Assert.Contains("UI-B2", panel.ProcessLog.Text)
                    Assert.DoesNotContain("UI-B1", panel.ProcessLog.Text)
                Next
            End Using
            Dim images As DataTable = StockImages("UI-DA%")
            Assert.Equal(1, images.Rows.Count)
            ' A first copy is expected with Stamp 0.
            Assert.Equal({"UI-DA1", "PCS", "HQ", "0"}, {"AcStockID", "AcStockUOMID", "AcCompanyID", "Stamp"}.Select(Function(c) images.Rows(0)(c).ToString))
            Assert.Equal(Picture(100000, 1), CType(images.Rows(0)("ImageDisplay"), Byte()))
        Finally
            ' The test rows are deleted even when an assert fails, so other tests in the
            ' collection don't see them.
            DeleteStock("UI-DA%")
        End Try
    End Sub

    <Fact>
    Public Sub UpdateCarriesPicturesEditedSinceTheLastSyncAndReplacesOnlyOlderCopies()
        StandIns.Login()
        ' With this socket's StockImage SyncDate cleared, the first update treats every picture as
        ' new, so UI-UP1, dated 2019, is carried on run 1.
        StandIns.Ic("Update AcClientSocketSQLSyncAs Set SyncDate=Null Where AcClientSocketSQLID=@ID#s And AcClientSocketSQLSyncID=@SyncID#s", "ID", "SOCKET01", "SyncID", "StockImage")
        ' This is today at the current hour and minute with the seconds dropped, so at 14:37:52 it
        ' is 14:37:00 today.
        Dim edited As Date = Today.AddHours(Now.Hour).AddMinutes(Now.Minute)
        Try
            PutStock("UI-UP1", "PCS", Picture(9000, 3), "UI-B3", #6/1/2019#)
            Using panel As New sql90050SyncStockImage
                For run As Integer = 1 To 3
                    ' Before run 2, UI-UP1 gets a new picture stamped edited, and UI-UP2 is added
                    ' with yesterday's date; the final checks expect UI-UP2 never to be carried.
                    If run = 2 Then PutStock("UI-UP1", "PCS", Picture(700, 5), "UI-B3", edited) : PutStock("UI-UP2", "PCS", Picture(500, 4), "UI-B4", Today.AddDays(-1))
                    StandIns.RunOk(panel, panel.btnUpdate)
                    ' After run 1 the copy must still be the first 9000-byte picture.
                    If run = 1 Then Assert.Equal(Picture(9000, 3), CType(StockImages("UI-UP%").Rows(0)("ImageDisplay"), Byte()))
                Next
            End Using
            Dim images As DataTable = StockImages("UI-UP%")
            Assert.Equal(1, images.Rows.Count)
            ' Stamp "1" means the copy was replaced exactly once, so run 3 must not replace it
            ' again.
            Assert.Equal({"UI-UP1", "1"}, {"AcStockID", "Stamp"}.Select(Function(c) images.Rows(0)(c).ToString))
            Assert.Equal(Picture(700, 5), CType(images.Rows(0)("ImageDisplay"), Byte()))
            Assert.Equal(edited, CDate(images.Rows(0)("EditDate")))
            Assert.Equal("Success", StandIns.SyncStatus("StockImage"))
        Finally
            DeleteStock("UI-UP%")
        End Try
    End Sub

    ''' <summary>A user of company HQ in i-Center, created by ADMIN and, when editDate is set, edited by ADMIN.</summary>
    Private Shared Sub PutUser(ByVal code As String, ByVal name As String, ByVal password As String, ByVal supervisor As String,
                               ByVal maxDisc As Double, ByVal active As String, ByVal editDate As Object)
        StandIns.Put("AcPersonal", "AcCompanyID", "HQ", "Code", code, "Name", name, "Password", password, "IsSupervisor", supervisor, "MaxDiscPercD", maxDisc,
            "Active", active, "CreateBy", "ADMIN", "CreateDate", #3/1/2024 9:30:00 AM#, "EditBy", If(editDate Is Nothing, Nothing, "ADMIN"), "EditDate", editDate)
    End Sub

    ''' <summary>A stock row in POS with its picture (replacing the row with that code), created and edited by UI at editDate.</summary>
    Private Shared Sub PutStock(ByVal code As String, ByVal uom As String, ByVal picture As Byte(), ByVal barcode As String, ByVal editDate As Date)
        ' Delete and insert go in one batch, so calling this again with the same code replaces the
        ' row; CreateDate and EditDate both take editDate.
        Using cn As SqlConnection = SmartSQLClient.Instance.OpenConnection(),
              cmd As New SqlCommand("Delete From AcStk Where Code=@Code; Insert Into AcStk (Code, UnitOfMeasure, Picture1, Barcode, CreateDate, CreateBy, EditDate, EditBy) " &
                                    "Values (@Code, @Uom, @Picture, @Barcode, @EditDate, @By, @EditDate, @By)", cn)
            cmd.Parameters.AddWithValue("@Code", code)
            cmd.Parameters.AddWithValue("@Uom", uom)
            ' The picture parameter is given the Image type explicitly, not the type that
            ' AddWithValue would infer from a Byte array.
            cmd.Parameters.Add("@Picture", SqlDbType.Image).Value = picture
            cmd.Parameters.AddWithValue("@Barcode", barcode)
            cmd.Parameters.AddWithValue("@EditDate", editDate)
            cmd.Parameters.AddWithValue("@By", "UI")
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Shared Sub DeleteStock(ByVal codes As String)
        ' This is a LIKE pattern, so "UI-DA%" removes every stock row whose code starts with
        ' UI-DA.
        Dim cmd As New SmartSQLClientCommand("Delete From AcStk Where Code Like @Codes#s")
        cmd.SetParameter("Codes", codes)
        cmd.ExecuteNonQueryCommand(New SmartAccErrMsgList)
    End Sub

    Private Shared Function Picture(ByVal size As Integer, ByVal seed As Integer) As Byte()
        ' Byte i is (i*seed+seed) mod 251, so seed 3 gives 3, 6, 9 and so on. Every value stays
        ' within 0 to 250, so CByte cannot overflow. Pictures with different seeds differ even
        ' when they are the same size.
        Return Enumerable.Range(0, size).Select(Function(i) CByte((i * seed + seed) Mod 251)).ToArray()
    End Function

    Private Shared Function StockImages(ByVal codes As String) As DataTable
        ' Copies are read with IcRows, while users are read with PosRows.
        Return StandIns.IcRows("Select * From AcStockPOSImage Where AcStockID Like @Codes#s", "Codes", codes)
    End Function

End Class
