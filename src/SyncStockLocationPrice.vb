' Downloads per-location POS prices for stock items into the local database, with two separate
' paths chosen by the constructor flag. A full download first deletes recent SQLSTKPRICETEMP rows
' from the Acvw_SmartBizSQLAcStockLocation staging view. It then handles each location listed for
' this client socket: it fetches that location's prices, bulk-copies them into staging, runs
' pfSyncSQLAcStockLocationDownloadAll, and deletes staging rows carrying that batch's session
' GUID. It ends by removing AcStockLocation rows at locations the socket does not list. An
' incremental run fetches changed prices in one call and applies each row through an add-or-update
' procedure.
Imports System.Text
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Public Class SyncStockLocationPrice
    Inherits SmartSync
#Region "Sub New"
    Public Sub New(ByVal DownloadAll As Boolean)
        IsFreshDownloadAll = DownloadAll

    End Sub
#End Region
#Region "Synchronize Data"

    Public Sub SynchronizeData(ByVal pbarMaster As DevExpress.XtraEditors.ProgressBarControl, ByRef eRscMaster As SmartAcc.SmartAccErrMsgList)
        If IsFreshDownloadAll = True Then
            'S01.Remove the Previous SyncStockLocation'
            Dim cmd1 As SmartCommand = New SmartCommand("DELETE Acvw_SmartBizSQLAcStockLocation WHERE TempID='SQLSTKPRICETEMP' AND EditDate>GetDate()-3")
            ' GetDate()-3 is three days back and the test is EditDate greater than that, so a
            ' tagged row edited two days ago is deleted while one edited a week ago stays.
            cmd1.ExecuteNonQueryCommand(eRscMaster)
            'S01.Remove the Previous SyncStockLocation'
            'S02.Download all location price'
            Dim cmd As SmartCommand = New SmartCommand("SELECT * FROM AcClientSocketSQLCounter WHERE AcClientSocketSQLID=@AcClientSocketSQLID#s")
            ' Each AcClientSocketSQLCounter row for this socket supplies one AcLocationID; with no
            ' rows nothing is downloaded, and the cleanup at the end matches no company and
            ' deletes nothing.
            cmd.SetParameter("AcClientSocketSQLID", AcClientSocketID)
            'dtClientSocket Table
            Dim dtClientSocket As DataTable = cmd.ExecuteDataTable(eRscMaster)

            For Each dr As DataRow In dtClientSocket.Rows
                Dim objcmd As SmartSQLClientCommand
                Dim slCompanyID As String = GetCompanyID()
                ' A new GUID for each location is sent to the select as AcSessionID and reused as
                ' AcObjectID for the load procedure and for the staging delete in Finally.
                Dim slAcSessionID As String = System.Guid.NewGuid.ToString() 'tempID for table Acvw_SmartBizSQLAcStockLocation
                objcmd = New SmartSQLClientCommand("Exec pfICenterSyncAcStkPosPriceSelect @AcClientSocketID#s, @AcSessionID#s, @AcCompanyID#s, @IsUpdateOnly#s, @LastSyncDate#t, @AcLocationID#s")
                objcmd.SetParameter("AcClientSocketID", AcClientSocketID)
                objcmd.SetParameter("AcSessionID", slAcSessionID)
                objcmd.SetParameter("AcCompanyID", slCompanyID)
                objcmd.SetParameter("LastSyncDate", GetLastSyncDateByType(SmartSyncControl.AcClientSocketSyncIDEnum.StockLocation))
                ' Inside this branch the flag is already True, so 'N' is always sent here.
                If IsFreshDownloadAll = True Then
                    objcmd.SetParameter("IsUpdateOnly", "N") 'Update Only = Delete + Insert
                Else
                    objcmd.SetParameter("IsUpdateOnly", "Y") 'Insert New Only
                End If
                objcmd.SetParameter("AcLocationID", dr("AcLocationID").ToString)
                ' Debug.Print writes the generated script to the debug output only in Debug
                ' builds.
                Debug.Print(objcmd.GenerateScript(objcmd.SQL))
                dtServerData = objcmd.ExecuteDataTable(eRscMaster) 'Download the data and put into the table Acvw_SmartBizSQLAcStockLocation in SQLSvr Client Db for further process.
                ' No ColumnMappings are added to the bulk copy, so columns map by ordinal and the
                ' select's column order must match the staging view's.
                dtServerData.TableName = "Acvw_SmartBizSQLAcStockLocation"
                ' Maximum is the row count, but inside the Try the bar is only set to 1, 2 and 3
                ' as each step finishes, then jumped to Maximum in Finally.
                pbarMaster.Position = 0 : pbarMaster.Properties.Maximum = dtServerData.Rows.Count

                'Do the bulk copy'
                Dim sqlbulkcopy1 As New SqlBulkCopy(SmartIMS.SmartConnectionLib.Instance().SmartLoginService.GetConnectionString(SmartIMS.SmartClientEmbeddedDB.Instance.LastDatabaseName).Replace("MSSQL.NET?Server=", "Data Source=").Replace("Database=", "Initial Catalog="). _
                Replace("UserID=", "User ID="))

                ' 18000 seconds is five hours; the bulk copy opens its own connection from the
                ' rewritten connection string.
                sqlbulkcopy1.BulkCopyTimeout = 18000 '5 Hours'
                sqlbulkcopy1.DestinationTableName = "Acvw_SmartBizSQLAcStockLocation"
                Try
                    pbarMaster.Position = 1 : Application.DoEvents()
                    sqlbulkcopy1.WriteToServer(dtServerData)
                    pbarMaster.Position = 2 : Application.DoEvents()
                    'S02.Download all location price'
                    'S03.Insert into AcStockLocation'
                    Dim objcmd1 As New SmartCommand("Exec pfSyncSQLAcStockLocationDownloadAll @AcCompanyID#s, @AcObjectID#s, @AcLocationID#s")
                    objcmd1.SetParameter("AcCompanyID", slCompanyID)
                    objcmd1.SetParameter("AcObjectID", slAcSessionID)
                    objcmd1.SetParameter("AcLocationID", dr("AcLocationID").ToString)
                    objcmd1.ExecuteNonQueryCommand(eRscMaster)
                    pbarMaster.Position = 3 : Application.DoEvents()
                    'S03.Insert into AcStockLocation'
                Catch ex As Exception
                    eRscMaster.Add(ex.ToString)
                Finally
                    sqlbulkcopy1.Close()
                    ' Being in Finally, the staging delete runs whether or not the copy or the
                    ' load failed.
                    Dim cmdE1 As New SmartCommand("DELETE Acvw_SmartBizSQLAcStockLocation WHERE AcObjectID = @AcObjectID#s")
                    cmdE1.SetParameter("AcObjectID", slAcSessionID)
                    cmdE1.ExecuteNonQueryCommand(eRscMaster)
                    pbarMaster.Position = pbarMaster.Properties.Maximum
                End Try


            Next
            ' Deletes rows of any company listed for this socket at a location the socket does not
            ' list; for example, if the socket lists L1 and L2 for a company, that company's L3
            ' rows are removed.
            Dim cmd3 As SmartCommand = New SmartCommand("DELETE AcStockLocation WHERE AcCompanyID IN (SELECT AcCompanyID FROM AcClientSocketSQLCounter WHERE AcClientSocketSQLID=@AcClientSocketSQLID#s) AND AcLocationID NOT IN (SELECT AcLocationID FROM AcClientSocketSQLCounter WHERE AcClientSocketSQLID=@AcClientSocketSQLID#s)")
            cmd3.SetParameter("AcClientSocketSQLID", AcClientSocketID)
            cmd3.ExecuteNonQueryCommand(eRscMaster)
        Else
            ' The incremental path makes one fetch with one session GUID, passes 'NA' as the
            ' location instead of looping over locations, and does not use the bulk copy.
            Dim slCompanyID As String = GetCompanyID()
            Dim slAcSessionID As String = System.Guid.NewGuid.ToString() 'tempID for table Acvw_SmartBizSQLAcStockLocation
            Dim objcmd As SmartSQLClientCommand = New SmartSQLClientCommand("Exec pfICenterSyncAcStkPosPriceSelect @AcClientSocketID#s, @AcSessionID#s, @AcCompanyID#s, @IsUpdateOnly#s, @LastSyncDate#t, @AcLocationID#s")
            objcmd.SetParameter("AcClientSocketID", AcClientSocketID)
            objcmd.SetParameter("AcSessionID", slAcSessionID)
            objcmd.SetParameter("AcCompanyID", slCompanyID)
            objcmd.SetParameter("LastSyncDate", GetLastSyncDateByType(SmartSyncControl.AcClientSocketSyncIDEnum.StockLocation))
            ' Here the flag is False, so 'Y' is always sent.
            If IsFreshDownloadAll = True Then
                objcmd.SetParameter("IsUpdateOnly", "N") 'Update Only = Delete + Insert
            Else
                objcmd.SetParameter("IsUpdateOnly", "Y") 'Insert New Only
            End If
            objcmd.SetParameter("AcLocationID", "NA")
            dtServerData = objcmd.ExecuteDataTable(eRscMaster) 'Download the data and put into the table Acvw_SmartBizSQLAcStockLocation in SQLSvr Client Db for further process.
            dtServerData.TableName = "Acvw_SmartBizSQLAcStockLocation"
            pbarMaster.Position = 0 : pbarMaster.Properties.Maximum = dtServerData.Rows.Count
            For Each dr As DataRow In dtServerData.Rows
                'Update the progress bar form
                pbarMaster.Position = pbarMaster.Position + 1
                Application.DoEvents()
                Dim sb As New System.Text.StringBuilder
                Dim sqlcmd As SmartCommand
                ' Counter supplies the location ID, and StockID and Uom supply the stock and unit
                ' keys; each row is scripted and executed as its own batch.
                sqlcmd = New SmartCommand("Exec pfSyncSQLAcStockLocationAddNewUpdateExists @AcCompanyID#s, @AcLocationID#s, @AcStockID#s, @AcStockUOMID#s, @StockPosPrice#n, @StockIsActiveAtPOS#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Stamp#n ")
                With sqlcmd
                    .SetParameter("AcCompanyID", slCompanyID)
                    .SetParameter("AcLocationID", dr.Item("Counter").ToString)
                    .SetParameter("AcStockID", dr.Item("StockID").ToString)
                    .SetParameter("AcStockUOMID", dr.Item("Uom").ToString)

                    ' ToString of DBNull is an empty string, so a NULL PosPrice is sent as 0;
                    ' otherwise the price's text form is passed.
                    If String.IsNullOrEmpty(dr.Item("PosPrice").ToString) Then
                        .SetParameter("StockPosPrice", 0)
                    Else
                        .SetParameter("StockPosPrice", dr.Item("PosPrice").ToString)
                    End If

                    .SetParameter("StockIsActiveAtPOS", dr.Item("Active").ToString)
                    .SetParameter("CreateBy", dr.Item("CreateBy").ToString)
                    .SetParameter("CreateDate", dr.Item("CreateDate").ToString)
                    .SetParameter("EditBy", dr.Item("EditBy").ToString)
                    .SetParameter("EditDate", dr.Item("EditDate").ToString)
                    .SetParameter("Stamp", 0)
                    sb.AppendLine(sqlcmd.GenerateScript(sqlcmd.SQL))
                End With
                Dim eMsg As New SmartAcc.SmartAccErrMsgList
                ' A failing row is logged to eRscMaster, and the loop continues with the next row.
                Try
                    Dim objexec As SmartCommand = New SmartCommand(sb.ToString)
                    objexec.ExecuteNonQueryCommand(eRscMaster)
                Catch ex As Exception
                    eMsg.Add(ex.ToString)
                    eRscMaster.Add(eMsg.Text)
                End Try
                sqlcmd = Nothing
            Next
        End If
    End Sub

#End Region

End Class
