' Copies master data between two databases: salesmen, stock items, stock brands, stock categories
' and stock colours. Each class's constructor stores DownloadAll in the inherited
' IsFreshDownloadAll. Its SynchronizeData then reads rows through a SmartSQLClientCommand
' procedure and writes each one through a SmartCommand add-or-update procedure. The classes share
' inherited state: AcClientSocketID, the per-type last sync date and the dtServerData table, which
' each download replaces. Errors are added to the caller's eRscMaster list so that later rows can
' still be processed, and the progress bar is pumped with DoEvents so the form keeps repainting
' during the long loops.
Imports DevExpress.XtraEditors
Imports RemObjects.DataAbstract
Imports RemObjects.DataAbstract.Linq
Imports System.Linq
Imports System.Text
Imports RemObjects.SDK
Imports DevExpress.XtraGrid
Imports System.Data.Linq
Imports System.Data.Common
Imports System.Data.SqlTypes
Imports System.Data.SqlClient

''' <summary>
''' Salesman sync runs in both directions: local salesmen are pushed out one insert per row, then
''' the other side's salesmen are applied locally.
''' </summary>
Public Class SyncSalesman : Inherits SmartSync


    ''' <summary>
    ''' DownloadAll True makes every download send IsUpdateOnly "N"; False sends "Y" together with
    ''' the last sync date for this type.
    ''' </summary>
    Sub New(ByVal DownloadAll As Boolean)
        MyBase.New()
        IsFreshDownloadAll = DownloadAll
    End Sub


    ''' <summary>
    ''' eRscMaster is the shared error collector: every command receives it, and caught exceptions
    ''' are appended to it instead of ending the method.
    ''' </summary>
    Public Sub SynchronizeData(ByVal pbarMaster As ProgressBarControl, ByRef eRscMaster As SmartAccErrMsgList)

        'Upload first
        Dim ccmd As New SmartCommand("Exec pfSyncSQLAcSalesmanSelect @AcCompanyID#s")
        ' Placeholder suffixes follow one pattern throughout: #s marks a text value, #n a numeric
        ' value and #t a date value, matching what SetParameter is given.
        ccmd.SetParameter("AcCompanyID", GetCompanyID())

        Dim dtToUpload As DataTable = ccmd.ExecuteDataTable(eRscMaster)
        pbarMaster.Position = 0
        ' Maximum equals the number of rows, so the bar is full after the last row; with no rows,
        ' Maximum is 0 and the loop is skipped.
        pbarMaster.Properties.Maximum = dtToUpload.Rows.Count

        For Each row In dtToUpload.Rows
            pbarMaster.Position = pbarMaster.Position + 1
            ' DoEvents lets the UI thread repaint the bar and process queued input between rows,
            ' because the whole loop runs on that thread.
            System.Windows.Forms.Application.DoEvents()

            Dim cmd As New SmartSQLClientCommand("Exec pfICenterSyncAcSMInsert @Code#s, @Name#s, @Commission#n, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @IsNew#s, @Active#s ")

            With cmd
                .SetParameter("Code", row!AcSalesmanID.ToString)
                .SetParameter("Name", row!AcSalesmanName.ToString)
                .SetParameter("Commission", Convert.ToDouble(row!CommissionPercentage))
                .SetParameter("CreateBy", row!CreateBy.ToString)
                .SetParameter("CreateDate", row!CreateDate.ToString)
                .SetParameter("EditBy", row!EditBy.ToString)
                .SetParameter("EditDate", row!EditDate.ToString)
                ' Every uploaded salesman is sent with IsNew "N", whatever its state locally.
                .SetParameter("IsNew", "N")
                .SetParameter("Active", row!Active.ToString)

                .ExecuteNonQueryCommand(eRscMaster)
            End With
        Next

        'Download later
        Dim cmd2 As New SmartSQLClientCommand("Exec pfICenterSyncAcSmSelect @AcClientSocketID#s, @IsUpdateOnly#s, @LastSyncDate#t")
        ' AcClientSocketID is inherited state that identifies this client to the select procedure.
        cmd2.SetParameter("AcClientSocketID", AcClientSocketID)
        ' The last sync date is kept separately for each sync type, so salesmen, stock, brands,
        ' categories and colours each track their own progress.
        cmd2.SetParameter("LastSyncDate", GetLastSyncDateByType(SmartSyncControl.AcClientSocketSyncIDEnum.Salesman))
        If IsFreshDownloadAll Then
            cmd2.SetParameter("IsUpdateOnly", "N")
        Else
            cmd2.SetParameter("IsUpdateOnly", "Y")
        End If

        ' The result replaces the inherited dtServerData table, so afterwards it holds only this
        ' download's rows.
        dtServerData = cmd2.ExecuteDataTable(eRscMaster)
        pbarMaster.Position = 0
        pbarMaster.Properties.Maximum = dtServerData.Rows.Count
        For Each row As DataRow In dtServerData.Rows
            pbarMaster.Position = pbarMaster.Position + 1
            System.Windows.Forms.Application.DoEvents()

            ' A new builder is created for each row, so each script holds exactly one procedure
            ' call.
            Dim sb As New System.Text.StringBuilder
            Dim cmd As New SmartCommand("Exec pfSyncSQLAcSalesmanAddNewUpdateExists @AcSalesmanID#s, @AcSalesmanName#s, @AcSalesmanGroupID#s, @SmPhoneNumber#s, @SmEmail#s, @SmCountry#s, @SmRegion#s, @SmCity#s, @SmPostalCode#s, @SmAddress#s, @SmNotes#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Stamp#n, @Active#s, @CommissionPercentage#n ")

            With cmd
                .SetParameter("AcSalesmanID", row!Code.ToString)
                .SetParameter("AcSalesmanName", row!Name.ToString)
                ' The downloaded data has no salesman group or contact details, so the group is
                ' fixed as "NA" and the contact and address fields are sent as empty strings.
                .SetParameter("AcSalesmanGroupID", "NA")
                .SetParameter("SmPhoneNumber", "")
                .SetParameter("SmEmail", "")
                .SetParameter("SmCountry", "")
                .SetParameter("SmRegion", "")
                .SetParameter("SmCity", "")
                .SetParameter("SmPostalCode", "")
                .SetParameter("SmAddress", "")
                .SetParameter("SmNotes", "")
                .SetParameter("CreateBy", row!CreateBy.ToString)
                .SetParameter("CreateDate", row!CreateDate.ToString)
                .SetParameter("EditBy", row!EditBy.ToString)
                .SetParameter("EditDate", row!EditDate.ToString)
                ' Stamp is always sent as 0 from this sync.
                .SetParameter("Stamp", 0)

                ' A DBNull Active value converts to an empty string, so both null and blank rows
                ' are stored as "Y".
                If String.IsNullOrEmpty(row!Active.ToString) Then

                    'For bug in Server. Not Updating the Active Item Properly

                    .SetParameter("Active", "Y")
                Else
                    .SetParameter("Active", row!Active.ToString)
                End If

                ' A null commission becomes 0; any other value is converted to Double, which
                ' throws if the text is not numeric.
                If IsDBNull(row!Commission) Then
                    .SetParameter("CommissionPercentage", 0)
                Else
                    .SetParameter("CommissionPercentage", Convert.ToDouble(row!Commission))
                End If

                ' The parameterised command is turned into script text, and that text is run
                ' through a separate SmartCommand inside the Try below.
                sb.AppendLine(.GenerateScript(.SQL))

                ' A row's exception text goes first into its own message list and then into
                ' eRscMaster, so one bad row does not stop the loop.
                Dim msg As New SmartAccErrMsgList
                Try
                    Dim cmdSQL As New SmartCommand(sb.ToString)
                    cmdSQL.ExecuteNonQueryCommand(eRscMaster)
                Catch ex As Exception
                    msg.Add(ex.ToString)
                    eRscMaster.Add(msg.Text)
                End Try

            End With
        Next

    End Sub


End Class

''' <summary>
''' This base class is named with its namespace, unlike the other classes that inherit SmartSync.
''' </summary>
Public Class SyncStock : Inherits SmartIMSSQLClientSocket.SmartSync


    Sub New(ByVal DownloadAll As Boolean)
        MyBase.New()
        IsFreshDownloadAll = DownloadAll
    End Sub


    ''' <summary>
    ''' A fresh download stages every row with a single bulk copy and merges them with one procedure
    ''' call; an incremental download runs an add-or-update call per row.
    ''' </summary>
    Public Sub SynchronizeData(ByVal pbarMaster As ProgressBarControl, ByRef eRscMaster As SmartAccErrMsgList)
        Dim CompanyID As String
        Dim AcObjectID As String
        CompanyID = GetCompanyID()

        ' A new GUID ties this run together: it is sent as AcSessionID to the select, as
        ' AcObjectID to the merge procedure, and it is the key for the staging cleanup.
        AcObjectID = Guid.NewGuid.ToString

        Dim cmd2 As New SmartSQLClientCommand("Exec pfICenterSyncAcStkSelect @AcClientSocketID#s, @AcSessionID#s, @AcCompanyID#s, @IsUpdateOnly#s, @LastSyncDate#t")
        cmd2.SetParameter("AcClientSocketID", AcClientSocketID)
        cmd2.SetParameter("AcSessionID", AcObjectID)
        cmd2.SetParameter("AcCompanyID", CompanyID)
        cmd2.SetParameter("LastSyncDate", GetLastSyncDateByType(SmartSyncControl.AcClientSocketSyncIDEnum.Stock))
        If IsFreshDownloadAll Then
            cmd2.SetParameter("IsUpdateOnly", "N")
        Else
            cmd2.SetParameter("IsUpdateOnly", "Y")
        End If

        dtServerData = cmd2.ExecuteDataTable(eRscMaster)
        dtServerData.TableName = "Acvw_SmartBizSQLAcStockCompany"

        pbarMaster.Position = 0
        ' In fresh mode the bar has four fixed steps: 1 before the bulk copy, 2 after it, 3 after
        ' the merge, and Maximum once cleanup is done.
        If IsFreshDownloadAll Then
            pbarMaster.Properties.Maximum = 4
        Else
            pbarMaster.Properties.Maximum = dtServerData.Rows.Count
        End If
        System.Windows.Forms.Application.DoEvents()

        If IsFreshDownloadAll Then
            ' GetDate()-3 subtracts three days, so only 'SQLSTKTEMP' rows edited during the last
            ' three days are removed. For example, a run at noon removes those edited after noon
            ' three days earlier.
            Dim qc As New SmartCommand("DELETE Acvw_SmartBizSQLAcStockLocation WHERE TempID='SQLSTKTEMP' AND EditDate>GetDate()-3")
            qc.ExecuteNonQueryCommand(eRscMaster)

            ' The stored connection string is rewritten into SqlClient keywords. For example,
            ' "MSSQL.NET?Server=X;Database=Y;UserID=Z" becomes "Data Source=X;Initial
            ' Catalog=Y;User ID=Z"; other keys pass through unchanged.
            Dim bulkCopy As New System.Data.SqlClient.SqlBulkCopy(SmartConnectionLib.Instance().SmartLoginService.GetConnectionString(SmartClientEmbeddedDB.Instance().LastDatabaseName).Replace("MSSQL.NET?Server=", "Data Source=").Replace("Database=", "Initial Catalog=").Replace("UserID=", "User ID="))
            ' The timeout is in seconds, so 18000 allows the bulk copy up to five hours.
            bulkCopy.BulkCopyTimeout = 18000
            ' No ColumnMappings are added, so SqlBulkCopy matches columns by position: the
            ' selected table's column order must line up with the destination's columns.
            bulkCopy.DestinationTableName = "Acvw_SmartBizSQLAcStockCompany"
            Try

                pbarMaster.Position = 1
                System.Windows.Forms.Application.DoEvents()

                bulkCopy.WriteToServer(dtServerData)

                pbarMaster.Position = 2
                System.Windows.Forms.Application.DoEvents()

                ' The merge runs only after the bulk copy has finished without an exception,
                ' because both share one Try block.
                Dim cmd As New SmartCommand("Exec pfSyncSQLAcStockCompanyDownloadAll @AcCompanyID#s, @AcObjectID#s")
                cmd.SetParameter("AcCompanyID", CompanyID)
                cmd.SetParameter("AcObjectID", AcObjectID)
                cmd.ExecuteNonQueryCommand(eRscMaster)

                pbarMaster.Position = 3
                System.Windows.Forms.Application.DoEvents()

            Catch Ex As Exception
                eRscMaster.Add(Ex.ToString)
            Finally
                bulkCopy.Close()

                ' The staged rows for this run's GUID are deleted whether or not the merge
                ' succeeded, so a failed run leaves no rows with that GUID.
                Dim qcd As New SmartCommand("DELETE Acvw_SmartBizSQLAcStockCompany WHERE AcObjectID = @AcObjectID#s")
                qcd.SetParameter("AcObjectID", AcObjectID)
                qcd.ExecuteNonQueryCommand(eRscMaster)

                pbarMaster.Position = pbarMaster.Properties.Maximum


                ' The query lists each non-blank barcode that appears on more than one
                ' unit-of-measure row across stock items. For example, one barcode shared by two
                ' UOM rows returns Total 2.
                Dim cmd As New SmartSQLClientCommand("SELECT b.Barcode, Count(*) As Total FROM AcStk a JOIN AcStkUOM b ON b.StockID = a.Code WHERE ISNULL(b.Barcode,'') <> '' GROUP BY b.Barcode HAVING Count(*)> 1 ORDER BY b.Barcode")
                Dim dtData As DataTable = cmd.ExecuteDataTable(eRscMaster)
                If dtData.Rows.Count > 0 Then
                    ' The count reported is the number of distinct duplicated barcodes, not the
                    ' number of rows that carry them. Each barcode is then listed on its own line.
                    eRscMaster.AddFmt("Duplicated barcode stock found and unable to download. Total {0} records.{1}", dtData.Rows.Count.ToString, ControlChars.NewLine)
                    For Each row As DataRow In dtData.Rows
                        eRscMaster.AddFmt("{0}{1}", row!Barcode.ToString, ControlChars.NewLine)
                    Next
                End If


            End Try
        Else
            ' Incremental path: each changed row becomes one add-or-update call, advancing the bar
            ' by one per row.
            For Each row As DataRow In dtServerData.Rows
                pbarMaster.Position = pbarMaster.Position + 1
                System.Windows.Forms.Application.DoEvents()

                Dim sb As New System.Text.StringBuilder
                Dim cmd As New SmartCommand("Exec pfSyncSQLAcStockCompanyAddNewUpdateExists @AcCompanyID#s, @AcStockID#s, @AcStockUOMID#s , @StockDescription1#s , @StockDescription2#s , @StockUOMRate#n , @StockCost#n , @StockPrice1#n , @StockPrice2#n , @StockPrice3#n , @StockPrice4#n , @StockPrice5#n , @StockGovernmentTaxRate#n , @AcCostingMethodID#s , @StockBarcode#s , @AcStockBrandID#s , @AcStockCategoryID#s, @AcStockGroupID#s, @AcStockColorID#s, @AcStockSizeID#s, @AcStockUDGroup1ID#s, @AcStockUDGroup2ID#s, @AcStockUDGroup3ID#s, @StockIsNotAllowDiscount#s, @StockIsActive#s, @StockIsOpenPrice#s, @StockIsWeightItem#s, @StockNotes#s , @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Stamp#n ")

                Dim msg As New SmartAccErrMsgList
                ' The Try also covers parameter setting, so a failure while reading one row's
                ' fields is recorded and the loop moves on to the next row.
                Try
                    With cmd
                        .SetParameter("AcCompanyID", CompanyID)
                        .SetParameter("AcStockID", row!StockID.ToString)
                        .SetParameter("AcStockUOMID", row!Uom.ToString)
                        ' A blank or null unit-of-measure description is stored as "NA";
                        ' Description1 becomes the second description.
                        If String.IsNullOrEmpty(row!UomDescription.ToString) Then
                            .SetParameter("StockDescription1", "NA")
                        Else
                            .SetParameter("StockDescription1", row!UomDescription.ToString)
                        End If
                        .SetParameter("StockDescription2", row!Description1.ToString)
                        ' Numeric fields are passed as the text from ToString rather than being
                        ' converted here.
                        .SetParameter("StockUOMRate", row!Conversion_Rate.ToString)
                        ' Cost and the five price levels each fall back to 0 when the value is
                        ' null or blank.
                        If String.IsNullOrEmpty(row!Cost.ToString) Then
                            .SetParameter("StockCost", 0)
                        Else
                            .SetParameter("StockCost", row!Cost.ToString)
                        End If
                        If String.IsNullOrEmpty(row!Price1.ToString) Then
                            .SetParameter("StockPrice1", 0)
                        Else
                            .SetParameter("StockPrice1", row!Price1.ToString)
                        End If
                        If String.IsNullOrEmpty(row!Price2.ToString) Then
                            .SetParameter("StockPrice2", 0)
                        Else
                            .SetParameter("StockPrice2", row!Price2.ToString)
                        End If
                        If String.IsNullOrEmpty(row!Price3.ToString) Then
                            .SetParameter("StockPrice3", 0)
                        Else
                            .SetParameter("StockPrice3", row!Price3.ToString)
                        End If
                        If String.IsNullOrEmpty(row!Price4.ToString) Then
                            .SetParameter("StockPrice4", 0)
                        Else
                            .SetParameter("StockPrice4", row!Price4.ToString)
                        End If
                        If String.IsNullOrEmpty(row!Price5.ToString) Then
                            .SetParameter("StockPrice5", 0)
                        Else
                            .SetParameter("StockPrice5", row!Price5.ToString)
                        End If
                        ' Tax follows the same rule: null or empty text is sent as 0.
                        If row!Tax.ToString.Equals(String.Empty) Then
                            .SetParameter("StockGovernmentTaxRate", 0)
                        Else
                            .SetParameter("StockGovernmentTaxRate", row!Tax.ToString)
                        End If
                        ' Costing methods are renamed: "Standard" to "FIXED COST", "Most Recent"
                        ' to "MOST RECENT", "Average" to "WEIGHTED AVERAGE". Any other text skips
                        ' SetParameter for AcCostingMethodID entirely.
                        If row!CostingMethod.ToString.Equals("Standard") Then
                            .SetParameter("AcCostingMethodID", "FIXED COST")
                        ElseIf row!CostingMethod.ToString.Equals("Most Recent") Then
                            .SetParameter("AcCostingMethodID", "MOST RECENT")
                        ElseIf row!CostingMethod.ToString.Equals("Average") Then
                            .SetParameter("AcCostingMethodID", "WEIGHTED AVERAGE")
                        End If

                        .SetParameter("StockBarcode", row!Barcode.ToString)
                        .SetParameter("AcStockBrandID", row!Brand.ToString)
                        .SetParameter("AcStockCategoryID", row!Category.ToString)

                        .SetParameter("AcStockGroupID", row!Grp.ToString)
                        .SetParameter("AcStockColorID", row!Colour.ToString)
                        .SetParameter("AcStockSizeID", row!Sizes.ToString)

                        ' The source has no user-defined groups, so all three are sent as "NA";
                        ' the discount flag is fixed at "N" on the next line.
                        .SetParameter("AcStockUDGroup1ID", "NA")
                        .SetParameter("AcStockUDGroup2ID", "NA")
                        .SetParameter("AcStockUDGroup3ID", "NA")

                        .SetParameter("StockIsNotAllowDiscount", "N")
                        .SetParameter("StockIsActive", row!Active.ToString)
                        ' The open-price flag comes from the chPriceExc column, and the
                        ' weight-item flag comes from IsWeight.
                        .SetParameter("StockIsOpenPrice", row!chPriceExc.ToString)
                        .SetParameter("StockIsWeightItem", row!IsWeight.ToString)
                        .SetParameter("StockNotes", row!Notes.ToString)

                        .SetParameter("CreateBy", row!CreateBy.ToString)
                        .SetParameter("CreateDate", row!CreateDate.ToString)
                        .SetParameter("EditBy", row!EditBy.ToString)
                        .SetParameter("EditDate", row!EditDate.ToString)
                        .SetParameter("Stamp", 0)

                        ' As with salesmen, the command is rendered to script text and run through
                        ' a fresh SmartCommand.
                        sb.AppendLine(.GenerateScript(.SQL))
                    End With

                    Dim cmdSQL As New SmartCommand(sb.ToString)
                    cmdSQL.ExecuteNonQueryCommand(eRscMaster)

                Catch ex As Exception
                    msg.Add(ex.ToString)
                    eRscMaster.Add(msg.Text)
                End Try

            Next

        End If
    End Sub
End Class

''' <summary>
''' Brand sync only downloads: each row's Code and Description become the brand ID and description.
''' </summary>
Public Class SyncStockBrand : Inherits SmartSync


    Sub New(ByVal DownloadAll As Boolean)
        MyBase.New()
        IsFreshDownloadAll = DownloadAll
    End Sub

    ''' <summary>
    ''' The select follows the shared pattern: the IsUpdateOnly flag and the brand-specific last
    ''' sync date decide which rows come back.
    ''' </summary>
    Public Sub SynchronizeData(ByVal pbarMaster As ProgressBarControl, ByRef eRscMaster As SmartAccErrMsgList)

        Dim cmd As New SmartSQLClientCommand("Exec pfICenterSyncAcBrandSelect @AcClientSocketID#s, @IsUpdateOnly#s, @LastSyncDate#t")
        cmd.SetParameter("AcClientSocketID", AcClientSocketID)
        cmd.SetParameter("LastSyncDate", GetLastSyncDateByType(SmartSyncControl.AcClientSocketSyncIDEnum.StockBrand))
        If IsFreshDownloadAll Then
            cmd.SetParameter("IsUpdateOnly", "N")
        Else
            cmd.SetParameter("IsUpdateOnly", "Y")
        End If
        dtServerData = cmd.ExecuteDataTable(eRscMaster)

        pbarMaster.Position = 0
        ' Zero rows gives Maximum 0 and skips the loop, so nothing is written.
        pbarMaster.Properties.Maximum = dtServerData.Rows.Count

        For Each row As DataRow In dtServerData.Rows
            pbarMaster.Position = pbarMaster.Position + 1
            System.Windows.Forms.Application.DoEvents()

            Dim sb As New System.Text.StringBuilder
            Dim cmd2 As New SmartCommand("Exec pfSyncSQLAcStockBrandAddNewUpdateExists @AcStockBrandID#s, @AcStockBrandDesc#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Stamp#n ")

            With cmd2
                .SetParameter("AcStockBrandID", row!Code.ToString)
                .SetParameter("AcStockBrandDesc", row!Description.ToString)

                .SetParameter("CreateBy", row!CreateBy.ToString)
                .SetParameter("CreateDate", row!CreateDate.ToString)
                .SetParameter("EditBy", row!EditBy.ToString)
                .SetParameter("EditDate", row!EditDate.ToString)
                .SetParameter("Stamp", 0)

                ' Only one procedure call is in the builder, so each row's script is run and fails
                ' on its own.
                sb.AppendLine(.GenerateScript(.SQL))
            End With

            Dim msg As New SmartAccErrMsgList
            Try
                Dim cmdSQL As New SmartCommand(sb.ToString)
                cmdSQL.ExecuteNonQueryCommand(eRscMaster)

            Catch ex As Exception
                msg.Add(ex.ToString)
                eRscMaster.Add(msg.Text)
            End Try

        Next
    End Sub

End Class

''' <summary>
''' Category sync mirrors brand sync, mapping Code and Description to the category ID and
''' description.
''' </summary>
Public Class SyncStockCategory : Inherits SmartSync

    Sub New(ByVal DownloadAll As Boolean)
        MyBase.New()
        IsFreshDownloadAll = DownloadAll
    End Sub

    Public Sub SynchronizeData(ByVal pbarMaster As ProgressBarControl, ByRef eRscMaster As SmartAccErrMsgList)

        Dim cmd As New SmartSQLClientCommand("Exec pfICenterSyncAcCategorySelect @AcClientSocketID#s, @IsUpdateOnly#s, @LastSyncDate#t")
        cmd.SetParameter("AcClientSocketID", AcClientSocketID)
        ' Categories use their own last sync date, so an incremental run returns only categories
        ' changed since then.
        cmd.SetParameter("LastSyncDate", GetLastSyncDateByType(SmartSyncControl.AcClientSocketSyncIDEnum.StockCategory))
        If IsFreshDownloadAll Then
            cmd.SetParameter("IsUpdateOnly", "N")
        Else
            cmd.SetParameter("IsUpdateOnly", "Y")
        End If
        dtServerData = cmd.ExecuteDataTable(eRscMaster)

        pbarMaster.Position = 0
        pbarMaster.Properties.Maximum = dtServerData.Rows.Count

        For Each row As DataRow In dtServerData.Rows
            pbarMaster.Position = pbarMaster.Position + 1
            System.Windows.Forms.Application.DoEvents()

            Dim sb As New System.Text.StringBuilder
            Dim cmd2 As New SmartCommand("Exec pfSyncSQLAcStockCategoryAddNewUpdateExists @AcStockCategoryID#s, @AcStockCategoryDesc#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Stamp#n ")

            With cmd2
                .SetParameter("AcStockCategoryID", row!Code.ToString)
                .SetParameter("AcStockCategoryDesc", row!Description.ToString)

                .SetParameter("CreateBy", row!CreateBy.ToString)
                .SetParameter("CreateDate", row!CreateDate.ToString)
                .SetParameter("EditBy", row!EditBy.ToString)
                .SetParameter("EditDate", row!EditDate.ToString)
                .SetParameter("Stamp", 0)

                sb.AppendLine(.GenerateScript(.SQL))
            End With

            Dim msg As New SmartAccErrMsgList
            Try
                ' Each row is executed on its own, so an error in one category does not roll back
                ' the categories already written.
                Dim cmdSQL As New SmartCommand(sb.ToString)
                cmdSQL.ExecuteNonQueryCommand(eRscMaster)

            Catch ex As Exception
                msg.Add(ex.ToString)
                eRscMaster.Add(msg.Text)
            End Try

        Next

    End Sub

End Class

''' <summary>
''' Colour sync mirrors brand sync, mapping Code and Description to the colour ID and description.
''' </summary>
Public Class SyncStockColor : Inherits SmartSync

    Sub New(ByVal DownloadAll As Boolean)
        MyBase.New()
        IsFreshDownloadAll = DownloadAll
    End Sub


    Public Sub SynchronizeData(ByVal pbarMaster As ProgressBarControl, ByRef eRscMaster As SmartAccErrMsgList)

        Dim cmd As New SmartSQLClientCommand("Exec pfICenterSyncAcColorSelect @AcClientSocketID#s, @IsUpdateOnly#s, @LastSyncDate#t")
        cmd.SetParameter("AcClientSocketID", AcClientSocketID)
        ' Colours use their own last sync date, which is independent of the other types.
        cmd.SetParameter("LastSyncDate", GetLastSyncDateByType(SmartSyncControl.AcClientSocketSyncIDEnum.StockColor))
        If IsFreshDownloadAll Then
            cmd.SetParameter("IsUpdateOnly", "N")
        Else
            cmd.SetParameter("IsUpdateOnly", "Y")
        End If
        dtServerData = cmd.ExecuteDataTable(eRscMaster)

        pbarMaster.Position = 0
        pbarMaster.Properties.Maximum = dtServerData.Rows.Count

        For Each row As DataRow In dtServerData.Rows
            pbarMaster.Position = pbarMaster.Position + 1
            System.Windows.Forms.Application.DoEvents()

            Dim sb As New System.Text.StringBuilder
            Dim cmd2 As New SmartCommand("Exec pfSyncSQLAcStockColorAddNewUpdateExists @AcStockColorID#s, @AcStockColorDesc#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Stamp#n ")

            With cmd2
                .SetParameter("AcStockColorID", row!Code.ToString)
                .SetParameter("AcStockColorDesc", row!Description.ToString)

                .SetParameter("CreateBy", row!CreateBy.ToString)
                .SetParameter("CreateDate", row!CreateDate.ToString)
                .SetParameter("EditBy", row!EditBy.ToString)
                .SetParameter("EditDate", row!EditDate.ToString)
                ' Stamp is always sent as 0 for colours, as for the other types.
                .SetParameter("Stamp", 0)

                sb.AppendLine(.GenerateScript(.SQL))
            End With

            Dim msg As New SmartAccErrMsgList
            Try

                Dim cmdSQL As New SmartCommand(sb.ToString)
                cmdSQL.ExecuteNonQueryCommand(eRscMaster)

            Catch ex As Exception
                ' The exception text, including its stack trace, is added to the caller's list,
                ' and the next colour is processed.
                msg.Add(ex.ToString)
                eRscMaster.Add(msg.Text)
            End Try
        Next

    End Sub

End Class
