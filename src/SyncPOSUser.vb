''' <summary>
''' Copies this company's personal records into the client database as POS cashier accounts.
''' </summary>
Public Class SyncPOSUser
    Inherits SmartSync

    ''' <summary>
    ''' Stores the flag in IsFreshDownloadAll, which is inherited from SmartSync.
    ''' </summary>
    Sub New(ByVal DownloadAll As Boolean)
        IsFreshDownloadAll = DownloadAll
    End Sub

    ''' <summary>
    ''' Reads this company's personal rows with one select, then runs one insert command per row
    ''' against the client database. Both the select and the inserts report errors into the same
    ''' eRscMaster list, which the caller passes ByRef.
    ''' </summary>
    Public Sub SynchronizeData(ByVal pbarMaster As DevExpress.XtraEditors.ProgressBarControl, ByRef eRscMaster As SmartAccErrMsgList)


        Dim cmdPersonalSelect As New SmartCommand("Exec pfSyncSQLAcPersonalSelect @AcCompanyID#s")
        cmdPersonalSelect.SetParameter("AcCompanyID", GetCompanyID)
        Dim dt As DataTable = cmdPersonalSelect.ExecuteDataTable(eRscMaster)

        ' The bar's maximum equals the row count, so it reaches its end on the last row. For
        ' example, 3 rows step the position through 1, 2 and 3. With no rows, the maximum is 0 and
        ' the loop never runs.
        pbarMaster.Position = 0
        pbarMaster.Properties.Maximum = dt.Rows.Count

        For Each LoopData In dt.Rows
            pbarMaster.Position = pbarMaster.Position + 1
            ' Lets the UI thread repaint the progress bar between inserts.
            Application.DoEvents()

            ' Every permission flag is sent as "N" and OpeningAmt as 0, whatever the source holds.
            ' Only the fields read from LoopData carry over.
            Dim cmdPOSUserInsert As New SmartSQLClientCommand("Exec pfICenterSyncAcPersonalInsert @Code#s, @Name#s, @Password#s, @IsSupervisor#s, @OpeningAmt#n, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Active#s, @IsDelItem#s, @IsDelAllItem#s, @IsGiveDiscM#s, @IsGiveDiscD#s, @MaxDiscPercD#n, @IsChgPrice#s, @IsChgNegQty#s, @IsVoidHoldSales#s, @FNBPassword#s, @IsExcMinPrice#s")
            With cmdPOSUserInsert
                .SetParameter("Code", LoopData("Code").ToString)
                .SetParameter("Name", LoopData("Name").ToString)
                .SetParameter("Password", LoopData("Password").ToString)
                .SetParameter("IsSupervisor", LoopData("IsSupervisor").ToString)
                .SetParameter("OpeningAmt", 0)
                .SetParameter("CreateBy", LoopData("CreateBy").ToString)
                ' The dates travel as text from ToString, so their format follows the current
                ' culture.
                .SetParameter("CreateDate", LoopData("CreateDate").ToString)
                .SetParameter("EditBy", LoopData("EditBy").ToString)
                .SetParameter("EditDate", LoopData("EditDate").ToString)
                .SetParameter("Active", LoopData("Active").ToString)
                .SetParameter("IsDelItem", "N")
                .SetParameter("IsDelAllItem", "N")
                .SetParameter("IsGiveDiscM", "N")
                .SetParameter("IsGiveDiscD", "N")
                ' MaxDiscPercD is the only numeric value taken from the source row. For example,
                ' 12.5 is sent as 12.5.
                .SetParameter("MaxDiscPercD", Convert.ToDouble(LoopData("MaxDiscPercD")))
                .SetParameter("IsChgPrice", "N")
                .SetParameter("IsChgNegQty", "N")
                .SetParameter("IsVoidHoldSales", "N")
                ' The FNB password is set to the same value as the login password.
                .SetParameter("FNBPassword", LoopData("Password").ToString)
                .SetParameter("IsExcMinPrice", "N")
                ' Runs once per row, and any error goes into eRscMaster.
                .ExecuteNonQueryCommand(eRscMaster)
            End With
        Next

    End Sub
End Class
