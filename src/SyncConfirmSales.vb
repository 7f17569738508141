' Sends each confirmed-sales document selected for the current company from the local database to
' the ICenter side, which is reached through SmartSQLClientCommand and SmartSQLClient. For each
' document it first clears staging rows on both sides. Local procedures then build journal-entry
' and adjustment staging rows, and those rows are read back and inserted one by one on the ICenter
' side. After that, an ICenter procedure posts the document. The whole pass shares one error list,
' eRscMaster. A document is flagged as synced only if its own steps added nothing to that list,
' and its staging rows on both sides are deleted in Finally whatever the outcome.
Imports SmartAcc
Imports System.Data
Imports System.Data.SqlClient
Imports System.Transactions
Imports DevExpress.XtraEditors

Public Class SyncConfirmSales
    Inherits SmartSync

    ''' <summary>
    ''' The flag is kept in the inherited IsFreshDownloadAll field.
    ''' </summary>
    Public Sub New(ByVal DownloadAll As Boolean)
        IsFreshDownloadAll = DownloadAll
    End Sub

    ''' <summary>
    ''' Failures are gathered in eRscMaster, as returned error lists and as caught exception text,
    ''' so one failing document does not stop the loop over the rest.
    ''' </summary>
    Public Sub SynchronizeData(ByVal pbarMaster As ProgressBarControl, ByRef eRscMaster As SmartAccErrMsgList)

        Dim scmdSync As SmartCommand
        ' The driving list of documents comes from this company-scoped select, and each of its
        ' rows is one document to send.
        scmdSync = New SmartCommand("Exec pfSyncSQLAcConfirmSalesMSelect @AcCompanyID#s")
        scmdSync.SetParameter("AcCompanyID", Me.GetCompanyID)
        dtServerData = scmdSync.ExecuteDataTable(eRscMaster)

        Dim scmd As SmartCommand
        Dim scmdICenterTemp As SmartSQLClientCommand
        Dim dtTempData As DataTable
        Dim drTemp As DataRow

        pbarMaster.Position = 0
        ' The bar advances once per document, so with 5 documents it runs from 0 to 5.
        pbarMaster.Properties.Maximum = dtServerData.Rows.Count

        For Each _drMaster As DataRow In dtServerData.Rows
            pbarMaster.Position += 1
            ' Lets the window repaint the progress bar between documents during the long loop.
            System.Windows.Forms.Application.DoEvents()
            ' The error count before this document is compared with the count after its steps, so
            ' only this document's new errors decide whether it is flagged as synced.
            Dim intErrStart As Integer = eRscMaster.Count

            ' Fresh commands for each document keep the SQL and parameters from the previous
            ' document from carrying over.
            scmd = New SmartCommand(String.Empty)
            scmdICenterTemp = New SmartSQLClientCommand(String.Empty)
            Try
                'Delete data di Temp Table di Server
                scmd.SQL = "Exec pfSyncSQLAcConfirmSalesMPostTrxDeleteByDocumentNo @DocumentNo#s"
                ' Staging rows left from an earlier run of the same document are removed before
                ' they are rebuilt.
                scmd.SetParameter("DocumentNo", _drMaster("AcConfirmSalesMDocNo").ToString)
                scmd.ExecuteNonQueryCommand(eRscMaster)

                scmdICenterTemp.SQL = "Exec pfICenterSyncPostTrxDeleteByDocumentNo @DocumentNo#s"
                scmdICenterTemp.SetParameter("DocumentNo", _drMaster("AcConfirmSalesMDocNo").ToString)
                scmdICenterTemp.ExecuteNonQueryCommand(eRscMaster)

                scmd.SQL = "Exec pfSyncSQLAcConfirmSalesMPostTrxJEInsert @DocumentNo#s, @DocumentDate#d, @AcLocationID#s"
                scmd.SetParameter("DocumentNo", _drMaster("AcConfirmSalesMDocNo").ToString)
                ' Convert.ToDateTime throws on a DBNull date, which sends the document to the
                ' Catch block.
                scmd.SetParameter("DocumentDate", Convert.ToDateTime(_drMaster("TransactionDate")))
                scmd.SetParameter("AcLocationID", _drMaster("AcLocationID").ToString)
                scmd.ExecuteNonQueryCommand(eRscMaster)

                ' The select reads the whole staging table, not just this document's rows, so it
                ' yields only this document if the deletes have cleared all earlier documents'
                ' rows.
                scmd.SQL = "Select * From AcConfirmSalesPostTrxJE"
                dtTempData = scmd.ExecuteDataTable(eRscMaster)

                For Each drTemp In dtTempData.Rows
                    ' Each row gets its own stored-procedure command, disposed after use, and is
                    ' run through the shared SmartSQLClient instance, which returns its own error
                    ' list.
                    Using MSsqlcmdPOS As New SqlCommand
                        MSsqlcmdPOS.CommandType = CommandType.StoredProcedure
                        MSsqlcmdPOS.CommandText = "pfICenterSyncPostConfirmSalesTrxJEInsert"
                        With MSsqlcmdPOS
                            .Parameters.Add("@DocumentNo", SqlDbType.NVarChar).Value = drTemp("DocumentNo")
                            .Parameters.Add("@DocumentDate", SqlDbType.DateTime).Value = drTemp("DocumentDate")
                            ' The location ID is sent as the counter, the same value later passed
                            ' as the document counter when posting.
                            .Parameters.Add("@Counter", SqlDbType.NVarChar).Value = drTemp("AcLocationID")
                            .Parameters.Add("@Type", SqlDbType.NVarChar).Value = drTemp("Type")
                            .Parameters.Add("@CardType", SqlDbType.NVarChar).Value = drTemp("CardType")
                            .Parameters.Add("@CardAccount", SqlDbType.NVarChar).Value = drTemp("CardAccount")
                            .Parameters.Add("@DateFrom", SqlDbType.DateTime).Value = drTemp("DateFrom")
                            .Parameters.Add("@JobNo", SqlDbType.NVarChar).Value = drTemp("JobNo")
                            ' Column values are assigned as they are, so a DBNull cell becomes SQL
                            ' NULL.
                            .Parameters.Add("@Amount", SqlDbType.Decimal).Value = drTemp("Amount")

                            Dim eRscSQL As SmartAccErrMsgList = SmartSQLClient.Instance.ExecuteNonQuery(MSsqlcmdPOS)
                            ' A failed row is logged rather than thrown, so the remaining rows are
                            ' still inserted, but the added error keeps the document from being
                            ' flagged.
                            If eRscSQL.Count > 0 Then eRscMaster.Add(eRscSQL.Text)
                        End With
                    End Using
                Next

                'ADJUSTMENT
                scmd.SQL = "Exec pfSyncSQLAcConfirmSalesMPostTrxADJInsert @DocumentNo#s, @DocumentDate#d, @AcLocationID#s"
                scmd.SetParameter("DocumentNo", _drMaster("AcConfirmSalesMDocNo").ToString)
                scmd.SetParameter("DocumentDate", Convert.ToDateTime(_drMaster("TransactionDate")))
                scmd.SetParameter("AcLocationID", _drMaster("AcLocationID").ToString)
                ' The adjustment staging rows are built the same way as the journal entries, for
                ' the same document, date and location.
                scmd.ExecuteNonQueryCommand(eRscMaster)

                ' This is also an unfiltered read, so it depends on the same cleanup as the
                ' journal-entry staging table.
                scmd.SQL = "Select * From AcConfirmSalesPostTrxAdj"
                dtTempData = scmd.ExecuteDataTable(eRscMaster)

                For Each drTemp In dtTempData.Rows
                    Using MSsqlcmdPOS As New SqlCommand
                        MSsqlcmdPOS.CommandType = CommandType.StoredProcedure
                        MSsqlcmdPOS.CommandText = "pfICenterSyncPostConfirmSalesTrxAdjInsert"
                        With MSsqlcmdPOS
                            .Parameters.Add("@DocumentNo", SqlDbType.NVarChar).Value = drTemp("DocumentNo")
                            .Parameters.Add("@DocumentDate", SqlDbType.DateTime).Value = drTemp("DocumentDate")
                            .Parameters.Add("@Counter", SqlDbType.NVarChar).Value = drTemp("AcLocationID")
                            .Parameters.Add("@ItemNo", SqlDbType.Int).Value = drTemp("ItemNo")
                            .Parameters.Add("@StockID", SqlDbType.NVarChar).Value = drTemp("StockID")
                            .Parameters.Add("@UomQty", SqlDbType.Decimal).Value = drTemp("UomQty")
                            .Parameters.Add("@CreateBy", SqlDbType.NVarChar).Value = drTemp("CreateBy")
                            .Parameters.Add("@CreateDate", SqlDbType.DateTime).Value = drTemp("CreateDate")
                            .Parameters.Add("@EditBy", SqlDbType.NVarChar).Value = drTemp("EditBy")
                            .Parameters.Add("@EditDate", SqlDbType.DateTime).Value = drTemp("EditDate")
                            .Parameters.Add("@UOM", SqlDbType.NVarChar).Value = drTemp("UOM")

                            Dim eRscSQL As SmartAccErrMsgList = SmartSQLClient.Instance.ExecuteNonQuery(MSsqlcmdPOS)
                            If eRscSQL.Count > 0 Then eRscMaster.Add(eRscSQL.Text)
                        End With
                    End Using
                Next

                'Call Store Procedure for ICenter Sync
                scmdICenterTemp.SQL = "Exec pfICenterSyncPostConfirmSales @vcDocumentNo#s, @vcDocumentCounter#s"
                ' Posting runs after both sets of staging rows have been inserted, even if some
                ' inserts logged errors.
                scmdICenterTemp.SetParameter("vcDocumentNo", _drMaster("AcConfirmSalesMDocNo").ToString)
                scmdICenterTemp.SetParameter("vcDocumentCounter", _drMaster("AcLocationID").ToString)
                scmdICenterTemp.ExecuteNonQueryCommand(eRscMaster)

                'UPDATE SOURCE TABALE FOR SYNC STATUS
                ' Only a document whose steps reported no error is flagged; any other is sent again
                ' by a later run.
                If eRscMaster.Count = intErrStart Then
                    scmd.SQL = "Update AcConfirmSalesM Set IsSync='Y' WHERE AcConfirmSalesMID = @AcConfirmSalesMID#s"
                    scmd.SetParameter("AcConfirmSalesMID", _drMaster("AcConfirmSalesMID").ToString)
                    scmd.ExecuteNonQueryCommand(eRscMaster)
                End If

            Catch ex As Exception
                ' The exception text counts as a new error, and the flag update is skipped because
                ' the throw left the Try block.
                eRscMaster.Add(ex.ToString)
                'Delete data di Temp Table di Server
                Dim scmdErr As New SmartCommand("Exec pfSyncSQLAcConfirmSalesMPostTrxDeleteByDocumentNo @DocumentNo#s")
                scmdErr.SetParameter("DocumentNo", _drMaster("AcConfirmSalesMDocNo").ToString)
                scmdErr.ExecuteNonQueryCommand(eRscMaster)

                Dim scmdICenterErr As New SmartSQLClientCommand("Exec pfICenterSyncPostTrxDeleteByDocumentNo @DocumentNo#s")
                scmdICenterErr.SetParameter("DocumentNo", _drMaster("AcConfirmSalesMDocNo").ToString)
                scmdICenterErr.ExecuteNonQueryCommand(eRscMaster)
            Finally
                ' Finally runs on both success and failure, so no staging rows for this document
                ' are left behind for the next document's unfiltered selects. Errors from this
                ' cleanup come after the flag decision and do not affect it.
                Dim scmdClean As New SmartCommand("Exec pfSyncSQLAcConfirmSalesMPostTrxDeleteByDocumentNo @DocumentNo#s")
                scmdClean.SetParameter("DocumentNo", _drMaster("AcConfirmSalesMDocNo").ToString)
                scmdClean.ExecuteNonQueryCommand(eRscMaster)

                ' The ICenter staging rows for the document are cleared as well, matching the
                ' delete at the start of the iteration.
                Dim scmdICenterClean As New SmartSQLClientCommand("Exec pfICenterSyncPostTrxDeleteByDocumentNo @DocumentNo#s")
                scmdICenterClean.SetParameter("DocumentNo", _drMaster("AcConfirmSalesMDocNo").ToString)
                scmdICenterClean.ExecuteNonQueryCommand(eRscMaster)
            End Try
        Next

    End Sub

End Class
