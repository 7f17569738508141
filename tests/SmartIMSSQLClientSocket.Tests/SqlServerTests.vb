''' <summary>
''' Checks the POS database layer against the SQL Server process that StandIns starts. The tests
''' cover telling a reachable server from a closed port, refusing a login to an unknown database,
''' round trips of typed parameters through SmartSQLClientCommand, and how a failing statement is
''' reported: as an error list, or as an exception when no list is passed. The connection test saves
''' a different connection string and rebuilds the SmartSQLClient instance, then restores both in
''' Finally, because the rest of the collection shares that saved setting.
''' </summary>
<Collection("stand-ins")>
Public Class SqlServerTests

    <Fact>
    Public Sub CheckConnectionIsOpenTellsARunningServerFromAClosedPort()
        Assert.True(SmartSQLClient.Instance.CheckConnectionIsOpen())
        ' FreePort gives a port that nothing listens on after it returns, and Connect Timeout=1
        ' makes the failed probe end quickly.
        SmartClientEmbeddedDB.Instance.SaveProperty(New Dictionary(Of String, String) From {{"POSDatabaseConnectionString", "Data Source=127.0.0.1," & StandIns.FreePort() & ";Initial Catalog=POS;User ID=sa;Password=sa;Connect Timeout=1"}})
        SmartSQLClient.ReInitInstance()
        Try
            Assert.False(SmartSQLClient.Instance.CheckConnectionIsOpen())
        Finally
            SmartClientEmbeddedDB.Instance.SaveProperty(New Dictionary(Of String, String) From {{"POSDatabaseConnectionString", StandIns.PosConnectionString}})
            SmartSQLClient.ReInitInstance()
        End Try
    End Sub

    <Fact>
    Public Sub ALoginToADatabaseThatDoesNotExistIsRefusedAndMakesNoFile()
        Dim refused As SqlClient.SqlException = Assert.Throws(Of SqlClient.SqlException)(
            Sub() Call New SqlClient.SqlConnection(StandIns.PosConnectionString.Replace("Initial Catalog=POS", "Initial Catalog=NOSUCHDB")).Open())
        ' 4060 is SQL Server's error number for a database the login cannot open.
        Assert.Equal(4060, refused.Number)
        Assert.Contains("Cannot open database ""NOSUCHDB"" requested by the login", refused.Message)
        ' The refused login must leave no file named after the database in the server's data
        ' folder.
        Assert.Empty(IO.Directory.GetFiles(StandIns.DataFolder, "NOSUCHDB*"))
    End Sub

    <Fact>
    Public Sub SmartSQLClientCommandReadsBackWhatAParameterisedInsertWrote()
        Dim errs As New SmartAccErrMsgList
        Call New SmartSQLClientCommand("Create Table TestRows (Name nvarchar(50), Qty decimal(18,4), Made datetime, Note nvarchar(50))").ExecuteNonQueryCommand(errs)
        ' The placeholder suffix gives the type: #s string, #n number, #t date.
        Dim insert As New SmartSQLClientCommand("Insert Into TestRows (Name, Qty, Made, Note) Values (@Name#s, @qty#n, @Made#t, @Note#s)")
        ' SetParameter names need not match the placeholder's case: "name" fills @Name and "Qty"
        ' fills @qty, as the read-back shows.
        insert.SetParameter("name", "O'Brien")
        ' A number passed as the text "12.5" reads back as the decimal 12.5.
        insert.SetParameter("Qty", "12.5")
        insert.SetParameter("Made", New Date(2026, 12, 1, 10, 30, 0))
        ' DBNull.Value is stored as NULL and read back with IsDBNull.
        insert.SetParameter("Note", DBNull.Value)
        insert.ExecuteNonQueryCommand(errs)
        Dim read As New SmartSQLClientCommand("Select Name, Qty, Made, Note From TestRows Where Name=@Name#s")
        read.SetParameter("Name", "O'Brien")
        Dim dt As DataTable = read.ExecuteDataTable(errs)
        Assert.Empty(errs)
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal(12.5D, CDec(dt.Rows(0)("Qty")))
        Assert.Equal(New Date(2026, 12, 1, 10, 30, 0), CDate(dt.Rows(0)("Made")))
        Assert.True(IsDBNull(dt.Rows(0)("Note")))
    End Sub

    <Fact>
    Public Sub ABadStatementPutsItsErrorIntoTheListAndTheNoListFormThrows()
        Dim errs As New SmartAccErrMsgList
        Dim dt As DataTable = New SmartSQLClientCommand("Select Code From NoSuchTable").ExecuteDataTable(errs)
        Assert.Equal(0, dt.Rows.Count)
        Assert.Contains("NoSuchTable", errs.Text)
        ' The overload without an error list throws instead of returning an empty table.
        Assert.ThrowsAny(Of Exception)(Function() New SmartSQLClientCommand("Select Code From NoSuchTable").ExecuteDataTable())
        Dim failed As SmartAccErrMsgList = SmartSQLClient.Instance.ExecuteNonQuery(New SqlClient.SqlCommand("Update NoSuchTable Set X=1"))
        Assert.Contains("NoSuchTable", failed.Text)
    End Sub

End Class
