' Synchronizes cash-sales data for the current company in a fixed order. DoInitSettings loads the
' posting settings into FPostingAction and FPostingMethod, DoUploadJobNo copies location job
' numbers into AcJob, and one of four posting routines is then chosen from those two settings.
' After that, the PfPostICenterSalesUpload procedure runs, and DoIncompleteSales moves unconfirmed
' incomplete sales into the check tables. Every step adds its failures to the shared eRscMaster
' list instead of stopping, so later steps still run after an earlier one reports an error.
Imports SmartAccLibrary
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient

Partial Public Class SyncCashSales
    Inherits SmartSync

    ''' <summary>
    ''' Set only by DoInitSettings and read by SynchronizeData to choose between manual and
    ''' automatic posting, so the settings must be loaded before the dispatch.
    ''' </summary>
    Private FPostingAction As enumSmartSQLPostingAction
    Private FPostingMethod As enumSmartSQLPostingMethod

    ''' <summary>
    ''' DownloadAll is only stored here, in the inherited IsFreshDownloadAll flag.
    ''' </summary>
    Public Sub New(ByVal DownloadAll As Boolean)
        IsFreshDownloadAll = DownloadAll
    End Sub

    Public Sub SynchronizeData(ByVal pbarMaster As ProgressBarControl, ByRef eRscMaster As SmartAccErrMsgList)
        DoInitSettings(eRscMaster)
        DoUploadJobNo(eRscMaster)

        ' Two settings give four routes. For example, action AUTO with method DETAIL calls
        ' DoAutoPostingInDetail, and any action value other than AUTO falls into the manual
        ' branch.
        If FPostingAction = enumSmartSQLPostingAction.MANUAL Then
            If FPostingMethod = enumSmartSQLPostingMethod.SUMMARY Then
                DoManualPostingInSummary(pbarMaster, eRscMaster)
            Else
                DoManualPostingInDetail(pbarMaster, eRscMaster)
            End If
        Else
            If FPostingMethod = enumSmartSQLPostingMethod.SUMMARY Then
                DoAutoPostingInSummary(pbarMaster, eRscMaster)
            Else
                DoAutoPostingInDetail(pbarMaster, eRscMaster)
            End If
        End If

        Try
            Using Cmd As New SqlCommand
                Cmd.CommandType = CommandType.Text
                With Cmd
                    .CommandText = "Exec PfPostICenterSalesUpload"
                    ' CommandTimeout is counted in seconds, so 60000 lets the procedure run for
                    ' about 16.7 hours before the client gives up.
                    .CommandTimeout = 60000
                    Dim Err As SmartAccErrMsgList = SmartSQLClient.Instance.ExecuteNonQuery(Cmd)
                    ' Both the error list returned by the client and any thrown exception are
                    ' appended to eRscMaster, so DoIncompleteSales still runs afterwards.
                    If Err.Count > 0 Then
                        eRscMaster.Add(Err.Text)
                    End If
                End With
            End Using
        Catch ex As Exception
            eRscMaster.Add(String.Format("Error on PfPostICenterSalesUpload.{0}{1}", vbCrLf, ex.ToString))
        End Try

        'Post into incomplete sales
        DoIncompleteSales(eRscMaster)
    End Sub

    Private Sub DoInitSettings(ByRef eRscMaster As SmartAccErrMsgList)
        Dim Cmd As New SmartCommand("Select SmartSQLPostingAction, SmartSQLPostingMethod From AcCompanySystemSetting Where AcCompanyID = @AcCompanyID#s")
        Cmd.SetParameter("AcCompanyID", GetCompanyID())
        ' At least one settings row is expected, because Rows(0) below throws when the company has
        ' none.
        dtServerData = Cmd.ExecuteDataTable(eRscMaster)

        ' The stored text is compared with the enum name, so only an exact AUTO gives automatic
        ' posting. Null, empty or any other text gives MANUAL.
        If dtServerData.Rows(0).Item("SmartSQLPostingAction").ToString = enumSmartSQLPostingAction.AUTO.ToString Then
            FPostingAction = enumSmartSQLPostingAction.AUTO
        Else
            FPostingAction = enumSmartSQLPostingAction.MANUAL
        End If

        ' The same rule applies here: only the text SUMMARY selects summary posting, and anything
        ' else means DETAIL.
        If dtServerData.Rows(0).Item("SmartSQLPostingMethod").ToString = enumSmartSQLPostingMethod.SUMMARY.ToString Then
            FPostingMethod = enumSmartSQLPostingMethod.SUMMARY
        Else
            FPostingMethod = enumSmartSQLPostingMethod.DETAIL
        End If
    End Sub

    Private Sub DoUploadJobNo(ByRef eRscMaster As SmartAccErrMsgList)
        Dim Cmd As New SmartCommand("Select * From AcLocationJobAs jb Where Exists(Select 1 From AcLocation loc Where jb.AcLocationID=loc.AcLocationID And loc.AcCompanyID=@AcCompanyID#s)")
        Cmd.SetParameter("AcCompanyID", GetCompanyID())
        Dim dt As DataTable = Cmd.ExecuteDataTable(eRscMaster)

        Dim Sql As New System.Text.StringBuilder

        For Each dr As DataRow In dt.Rows
            ' Each statement inserts a job only if its Code is absent. The job number serves as
            ' both Code and Description, and the creator and creation date are reused for the edit
            ' fields. The statements run in order in one batch, so a JobNo repeated across
            ' locations is inserted once and its later copies are skipped.
            Dim iCmd As New SmartSQLClientCommand("Insert Into AcJob (Code,Description,CreateBy,CreateDate,EditBy,EditDate) Select @Code#s,@Code#s,@CreateBy#s,@CreateDate#t,@CreateBy#s,@CreateDate#t Where Not Exists (Select 1 From AcJob Where Code = @Code#s) ")
            iCmd.SetParameter("Code", dr.Item("JobNo").ToString)
            iCmd.SetParameter("CreateBy", dr.Item("CreateBy").ToString)
            iCmd.SetParameter("CreateDate", dr.Item("CreateDate").ToString)
            Sql.AppendLine(iCmd.GenerateScript(iCmd.SQL))
        Next

        ' With no job rows the script is empty, and nothing is sent to the server.
        If Not Sql.ToString = String.Empty Then
            Dim ssCmd As New SmartSQLClientCommand(Sql.ToString)
            ssCmd.ExecuteNonQueryCommand(eRscMaster)
        End If
    End Sub

    Private Sub DoIncompleteSales(ByRef eRscMaster As SmartAccErrMsgList)
        Try
            ' Selects this company's incomplete sales headers that have no confirmation row yet. A
            ' document stays in this set until its confirmation insert succeeds, so a failed
            ' document is tried again on every run.
            Dim Cmd As New SmartCommand("Select * From AcCSMIncomplete inc Where inc.AcCompanyID=@AcCompanyID#s And Not Exists(Select 1 From AcCSMIncompleteConfirm con Where con.DocumentNo=inc.DocumentNo)")
            Cmd.SetParameter("AcCompanyID", GetCompanyID())
            Dim dt As DataTable = Cmd.ExecuteDataTable(eRscMaster)

            For Each dr As DataRow In dt.Rows
                Dim Sql As New System.Text.StringBuilder
                Sql.AppendLine("SET NOCOUNT ON")
                ' XACT_ABORT makes any runtime error roll back the whole transaction, so a
                ' document's header and lines are stored together or not at all.
                Sql.AppendLine("SET XACT_ABORT ON")
                Sql.AppendLine("BEGIN TRAN")
                ' Deleting the document's existing check rows first lets a retried document
                ' replace its earlier copies instead of adding duplicates.
                Dim iCmd As New SmartCommand("Delete AcCSDCheck Where DocumentNo=@DocumentNo#s ; Delete AcCSMCheck Where DocumentNo=@DocumentNo#s" & _
                                             "Insert Into AcCSMCheck (DocumentNo,RefDocNo,DocumentDate,CashierID,SalesPerson,CardID,Counter,Terminal)" & _
                                             "Values (@DocumentNo#s,@RefDocNo#s,@DocumentDate#t,@AcPersonalID#s,@AcSalesmanID#s,@AcCustomerID#s,@AcLocationID#s,@AcTerminalID#s)")
                iCmd.SetParameter("DocumentNo", dr.Item("DocumentNo").ToString)
                iCmd.SetParameter("RefDocNo", dr.Item("RefDocNo").ToString)
                iCmd.SetParameter("DocumentDate", dr.Item("DocumentDate").ToString)
                iCmd.SetParameter("AcPersonalID", dr.Item("AcPersonalID").ToString)
                iCmd.SetParameter("AcSalesmanID", dr.Item("AcSalesmanID").ToString)
                iCmd.SetParameter("AcCustomerID", dr.Item("AcCustomerID").ToString)
                iCmd.SetParameter("AcLocationID", dr.Item("AcLocationID").ToString)
                iCmd.SetParameter("AcTerminalID", dr.Item("AcTerminalID").ToString)
                Sql.AppendLine(iCmd.GenerateScript(iCmd.SQL))

                ' A failed line read goes into Err, so the document is not confirmed below.
                Dim Err As New SmartAccErrMsgList
                Dim iDtlCmd As New SmartCommand("Select * From AcCSDIncomplete Where DocumentNo=@DocumentNo#s")
                iDtlCmd.SetParameter("DocumentNo", dr.Item("DocumentNo").ToString)
                Dim dtDtl As DataTable = iDtlCmd.ExecuteDataTable(Err)
                ' Each detail row becomes one insert, with ItemNo stored as RecNo.
                For Each drDtl As DataRow In dtDtl.Rows
                    Dim iiCmd As New SmartCommand("Insert Into AcCSDCheck(DocumentNo,RecNo,StockID,Barcode,Notes,UOM,UomQty,Price,Discount,ItemAmount,ItemTotal)" & _
                                                  "Values (@DocumentNo#s,@ItemNo#s,@AcStockID#s,@StockBarcode#s,@ItemNotes#s,@AcStockUOMID#s,@ItemQuantity#s,@ItemPrice#s,@ItemDiscountAmount#s,@ItemAmount#s,@ItemTotal#s)")
                    iiCmd.SetParameter("DocumentNo", drDtl.Item("DocumentNo").ToString)
                    iiCmd.SetParameter("ItemNo", drDtl.Item("ItemNo").ToString)
                    iiCmd.SetParameter("AcStockID", drDtl.Item("AcStockID").ToString)
                    iiCmd.SetParameter("StockBarcode", drDtl.Item("StockBarcode").ToString)
                    iiCmd.SetParameter("ItemNotes", drDtl.Item("ItemNotes").ToString)
                    iiCmd.SetParameter("AcStockUOMID", drDtl.Item("AcStockUOMID").ToString)
                    iiCmd.SetParameter("ItemQuantity", drDtl.Item("ItemQuantity").ToString)
                    iiCmd.SetParameter("ItemPrice", drDtl.Item("ItemPrice").ToString)
                    iiCmd.SetParameter("ItemDiscountAmount", drDtl.Item("ItemDiscountAmount").ToString)
                    iiCmd.SetParameter("ItemAmount", drDtl.Item("ItemAmount").ToString)
                    iiCmd.SetParameter("ItemTotal", drDtl.Item("ItemTotal").ToString)
                    Sql.AppendLine(iiCmd.GenerateScript(iiCmd.SQL))
                Next
                Sql.AppendLine("COMMIT")
                If Not Sql.ToString = String.Empty Then
                    Dim ssCmd As New SmartSQLClientCommand(Sql.ToString)
                    ssCmd.ExecuteNonQueryCommand(Err)
                    ' Err is created fresh for each document, so only this document's detail read
                    ' or batch failure blocks its confirmation. In that case the error text goes
                    ' to eRscMaster and the loop moves on to the next document.
                    If Err.Count = 0 Then
                        ' The confirmation uses the document number as RefNo and the fixed user
                        ' i-Center. If this insert fails, the error is reported to eRscMaster and
                        ' the document is posted again on the next run.
                        Dim cCmd As New SmartCommand("Insert Into AcCSMIncompleteConfirm(DocumentNo,RefNo,CreateBy,CreateDate,EditBy,EditDate,Stamp)Values(@DocumentNo#s,@DocumentNo#s,'i-Center',GETDATE(),'i-Center',GETDATE(),'0')")
                        cCmd.SetParameter("DocumentNo", dr.Item("DocumentNo").ToString)
                        cCmd.ExecuteNonQueryCommand(eRscMaster)
                    Else
                        eRscMaster.Add(Err.Text)
                    End If
                End If
            Next
        Catch ex As Exception
            ' An exception ends the whole loop, so documents after the failing one wait for the
            ' next run.
            eRscMaster.Add("Error posting incomplete sales." & ex.ToString)
        End Try
    End Sub

End Class
