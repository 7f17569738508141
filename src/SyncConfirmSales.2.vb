' Pushes confirmed-sales documents to the central SQL Server, one document at a time.
' SynchronizeData first reads the document list for the current company. For each document it
' clears that document's posting rows on both sides, then runs the local JE and ADJ insert
' procedures. It copies every row of the two local posting tables to the central side through
' SmartSQLClient and runs the central posting procedure. A document is marked IsSync='Y' only if
' its steps added nothing to the shared error list eRscMaster, and the Finally block clears its
' posting rows on both sides again.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Public Class SyncConfirmSales
    Inherits SmartSync

    ''' <summary>
    ''' Stores the caller's choice in IsFreshDownloadAll, the field inherited from SmartSync.
    ''' </summary>
    Public Sub New(ByVal DownloadAll As Boolean)
        IsFreshDownloadAll = DownloadAll
    End Sub
    ''' <summary>
    ''' Errors are collected rather than thrown: each step appends to eRscMaster, which is shared
    ''' with the caller, so the caller sees every document's messages after the loop. An exception
    ''' from the first fetch or from the Finally block still leaves the method.
    ''' </summary>
    Public Sub SynchronizeData(ByVal pbarMaster As ProgressBarControl, ByRef eRscMaster As SmartAccErrMsgList)
        'Call Data From Server
        Dim v_Cmd, v_CmdLocal As SmartCommand
        Dim v_CmdSQLCenterLocal As SmartSQLClientCommand
        Dim v_Row As DataRow
        Dim y_Row As DataRow, ySQLCmd As SqlCommand, v_dtTrxMain As DataTable
        Dim y_Row2 As DataRow
        Dim vCmd As SmartCommand
        Dim vSCmd As SmartSQLClientCommand
        ' Each returned row must carry AcConfirmSalesMDocNo, AcConfirmSalesMID, TransactionDate
        ' and AcLocationID, because the loop reads all four.
        v_Cmd = New SmartCommand("Exec pfSyncSQLAcConfirmSalesMSelect @AcCompanyID#s")
        v_Cmd.SetParameter("AcCompanyID", GetCompanyID)
        dtServerData = v_Cmd.ExecuteDataTable(eRscMaster)


        ' The bar runs from 0 to the document count and moves one step as each document starts.
        ' With no rows the loop is skipped and the bar stays at 0.
        pbarMaster.Position = 0
        pbarMaster.Properties.Maximum = dtServerData.Rows.Count
        For Each v_Row In dtServerData.Rows
            pbarMaster.Position += 1
            ' DoEvents lets the form repaint and handle input between documents while this loop
            ' holds the UI thread.
            Application.DoEvents()
            ' Example: if the list already holds 3 entries, intErrStart is 3, and one failed ADJ
            ' push makes the count 4, so the IsSync update below is skipped for this document
            ' only.
            Dim intErrStart As Integer = eRscMaster.Count

            ' New command objects are created for each document, and their SQL and parameters are
            ' reassigned before every step.
            v_CmdLocal = New SmartCommand(String.Empty)
            v_CmdSQLCenterLocal = New SmartSQLClientCommand(String.Empty)
            Try
                ' The same local and central deletes, keyed by document number, run again in
                ' Finally, so each document's posting work starts and ends with them.
                v_CmdLocal.SQL = "Exec pfSyncSQLAcConfirmSalesMPostTrxDeleteByDocumentNo @DocumentNo#s"
                v_CmdLocal.SetParameter("DocumentNo", v_Row.Item("AcConfirmSalesMDocNo").ToString)
                v_CmdLocal.ExecuteNonQueryCommand(eRscMaster)

                v_CmdSQLCenterLocal.SQL = "Exec pfICenterSyncPostTrxDeleteByDocumentNo @DocumentNo#s"
                v_CmdSQLCenterLocal.SetParameter("DocumentNo", v_Row.Item("AcConfirmSalesMDocNo").ToString)
                v_CmdSQLCenterLocal.ExecuteNonQueryCommand(eRscMaster)

                'AcConfirmSalesPostTrxJE
                v_CmdLocal.SQL = "Exec pfSyncSQLAcConfirmSalesMPostTrxJEInsert @DocumentNo#s, @DocumentDate#d, @AcLocationID#s"
                v_CmdLocal.SetParameter("DocumentNo", v_Row.Item("AcConfirmSalesMDocNo").ToString)
                ' Convert.ToDateTime throws on a DBNull or unparsable TransactionDate. That goes
                ' to Catch, which skips every later step for this document, the IsSync update
                ' included.
                v_CmdLocal.SetParameter("DocumentDate", Convert.ToDateTime(v_Row.Item("TransactionDate")))
                v_CmdLocal.SetParameter("AcLocationID", v_Row.Item("AcLocationID").ToString)
                v_CmdLocal.ExecuteNonQueryCommand(eRscMaster)

                ' The query has no filter, so every row the table holds at this point is sent, one
                ' central stored-procedure call per row. AcLocationID is passed as @Counter.
                v_CmdLocal.SQL = "Select * From AcConfirmSalesPostTrxJE"
                v_dtTrxMain = v_CmdLocal.ExecuteDataTable(eRscMaster)
                For Each y_Row In v_dtTrxMain.Rows
                    ySQLCmd = New SqlCommand()
                    ySQLCmd.CommandType = CommandType.StoredProcedure
                    ySQLCmd.CommandText = "pfICenterSyncPostConfirmSalesTrxJEInsert"
                    Using ySQLCmd
                        With ySQLCmd
                            ' A DBNull column value is sent as SQL NULL, while a missing column
                            ' makes Item throw into Catch.
                            .Parameters.Add("@DocumentNo", SqlDbType.NVarChar).Value = y_Row.Item("DocumentNo")
                            .Parameters.Add("@DocumentDate", SqlDbType.DateTime).Value = y_Row.Item("DocumentDate")
                            .Parameters.Add("@Counter", SqlDbType.NVarChar).Value = y_Row.Item("AcLocationID")
                            .Parameters.Add("@Type", SqlDbType.NVarChar).Value = y_Row.Item("Type")
                            .Parameters.Add("@CardType", SqlDbType.NVarChar).Value = y_Row.Item("CardType")
                            .Parameters.Add("@CardAccount", SqlDbType.NVarChar).Value = y_Row.Item("CardAccount")
                            .Parameters.Add("@DateFrom", SqlDbType.DateTime).Value = y_Row.Item("DateFrom")
                            .Parameters.Add("@JobNo", SqlDbType.NVarChar).Value = y_Row.Item("JobNo")
                            .Parameters.Add("@Amount", SqlDbType.Decimal).Value = y_Row.Item("Amount")

                            ' The errors of each call are added to eRscMaster, after the entries
                            ' it already holds.
                            Dim eRscSQL As SmartAccErrMsgList = SmartSQLClient.Instance.ExecuteNonQuery(ySQLCmd)
                            If eRscSQL.Count > 0 Then eRscMaster.Add(eRscSQL.Text)
                        End With
                    End Using
                Next

                ' This follows the JE pattern: run the local ADJ insert for this document, read
                ' the whole ADJ table back, and push each row to the central side.
                v_CmdLocal.SQL = "Exec pfSyncSQLAcConfirmSalesMPostTrxADJInsert @DocumentNo#s, @DocumentDate#d, @AcLocationID#s"
                v_CmdLocal.SetParameter("DocumentNo", v_Row.Item("AcConfirmSalesMDocNo").ToString)
                v_CmdLocal.SetParameter("DocumentDate", Convert.ToDateTime(v_Row.Item("TransactionDate")))
                v_CmdLocal.SetParameter("AcLocationID", v_Row.Item("AcLocationID").ToString)
                v_CmdLocal.ExecuteNonQueryCommand(eRscMaster)

                v_CmdLocal.SQL = "Select * From AcConfirmSalesPostTrxAdj"
                v_dtTrxMain = v_CmdLocal.ExecuteDataTable(eRscMaster)
                For Each y_Row2 In v_dtTrxMain.Rows
                    ySQLCmd = New SqlCommand()
                    ySQLCmd.CommandType = CommandType.StoredProcedure
                    ySQLCmd.CommandText = "pfICenterSyncPostConfirmSalesTrxAdjInsert"
                    Using ySQLCmd
                        With ySQLCmd
                            .Parameters.Add("@DocumentNo", SqlDbType.NVarChar).Value = y_Row2.Item("DocumentNo")
                            .Parameters.Add("@DocumentDate", SqlDbType.DateTime).Value = y_Row2.Item("DocumentDate")
                            .Parameters.Add("@Counter", SqlDbType.NVarChar).Value = y_Row2.Item("AcLocationID")
                            .Parameters.Add("@ItemNo", SqlDbType.Int).Value = y_Row2.Item("ItemNo")
                            .Parameters.Add("@StockID", SqlDbType.NVarChar).Value = y_Row2.Item("StockID")
                            .Parameters.Add("@UomQty", SqlDbType.Decimal).Value = y_Row2.Item("UomQty")
                            .Parameters.Add("@CreateBy", SqlDbType.NVarChar).Value = y_Row2.Item("CreateBy")
                            .Parameters.Add("@CreateDate", SqlDbType.DateTime).Value = y_Row2.Item("CreateDate")
                            .Parameters.Add("@EditBy", SqlDbType.NVarChar).Value = y_Row2.Item("EditBy")
                            .Parameters.Add("@EditDate", SqlDbType.DateTime).Value = y_Row2.Item("EditDate")
                            .Parameters.Add("@UOM", SqlDbType.NVarChar).Value = y_Row2.Item("UOM")
                            ' Central errors come back as a list instead of an exception, and
                            ' their combined text is added as one entry that counts against
                            ' intErrStart.
                            Dim eRscSQL As SmartAccErrMsgList = SmartSQLClient.Instance.ExecuteNonQuery(ySQLCmd)
                            If eRscSQL.Count > 0 Then eRscMaster.Add(eRscSQL.Text)
                        End With
                    End Using
                Next

                ' This is reached only after both push loops finish without throwing, and it
                ' passes the document number with its location as the counter.
                v_CmdSQLCenterLocal.SQL = "Exec pfICenterSyncPostConfirmSales @vcDocumentNo#s, @vcDocumentCounter#s"
                v_CmdSQLCenterLocal.SetParameter("vcDocumentNo", v_Row.Item("AcConfirmSalesMDocNo").ToString)
                v_CmdSQLCenterLocal.SetParameter("vcDocumentCounter", v_Row.Item("AcLocationID").ToString)
                v_CmdSQLCenterLocal.ExecuteNonQueryCommand(eRscMaster)

                ' IsSync is set last, and only when no earlier step of this document threw or
                ' reported an error; otherwise the document stays unmarked.
                If eRscMaster.Count = intErrStart Then
                    v_CmdLocal.SQL = "Update AcConfirmSalesM Set IsSync='Y' WHERE AcConfirmSalesMID = @AcConfirmSalesMID#s"
                    v_CmdLocal.SetParameter("AcConfirmSalesMID", v_Row.Item("AcConfirmSalesMID").ToString)
                    v_CmdLocal.ExecuteNonQueryCommand(eRscMaster)
                End If

            Catch ex As Exception
                ' The full exception text is logged, then both sides' posting rows for the
                ' document are deleted. Those delete calls also report into eRscMaster.
                eRscMaster.Add(ex.ToString)
                vCmd = New SmartCommand("Exec pfSyncSQLAcConfirmSalesMPostTrxDeleteByDocumentNo @DocumentNo#s")
                vCmd.SetParameter("DocumentNo", v_Row.Item("AcConfirmSalesMDocNo").ToString)
                vCmd.ExecuteNonQueryCommand(eRscMaster)

                vSCmd = New SmartSQLClientCommand("Exec pfICenterSyncPostTrxDeleteByDocumentNo @DocumentNo#s")
                vSCmd.SetParameter("DocumentNo", v_Row.Item("AcConfirmSalesMDocNo").ToString)
                vSCmd.ExecuteNonQueryCommand(eRscMaster)
            Finally
                ' This runs after both success and failure, so the document's posting rows are
                ' removed on both sides every time, repeating the Catch deletes on failure. An
                ' exception thrown here is not caught and ends the whole method.
                vCmd = New SmartCommand("Exec pfSyncSQLAcConfirmSalesMPostTrxDeleteByDocumentNo @DocumentNo#s")
                vCmd.SetParameter("DocumentNo", v_Row.Item("AcConfirmSalesMDocNo").ToString)
                vCmd.ExecuteNonQueryCommand(eRscMaster)

                vSCmd = New SmartSQLClientCommand("Exec pfICenterSyncPostTrxDeleteByDocumentNo @DocumentNo#s")
                vSCmd.SetParameter("DocumentNo", v_Row.Item("AcConfirmSalesMDocNo").ToString)
                vSCmd.ExecuteNonQueryCommand(eRscMaster)
            End Try

        Next

    End Sub
End Class
