' Moves cash-in/out records, read through SmartCommand, into AcCshInOut through
' SmartSQLClientCommand, one document at a time. For each row from pfSyncSQLAcCashInOutSelect it
' builds a script that deletes any existing copy of the document and inserts the new one inside a
' transaction. Only when that script reports no error is the document recorded in
' AcCashInOutConfirm. Failures are collected into eRscMaster rather than thrown.
Imports System.Text
Imports SmartAccLibrary

Public Class SyncCashInOut
    Inherits SmartSync


    Sub New(ByVal DownloadAll As Boolean)
        IsFreshDownloadAll = DownloadAll
    End Sub

    Public Sub SynchronizeData(ByVal pbarMaster As DevExpress.XtraEditors.ProgressBarControl, ByRef eRscMaster As SmartAccLibrary.SmartAccErrMsgList)
        ' No last-sync date or IsFreshDownloadAll flag is sent, so the selection depends only on
        ' AcClientSocketID.
        Dim cm As New SmartCommand("Exec pfSyncSQLAcCashInOutSelect @AcClientSocketID#s")
        cm.SetParameter("AcClientSocketID", AcClientSocketID)

        dtServerData = cm.ExecuteDataTable(eRscMaster)

        pbarMaster.Position = 0
        pbarMaster.Properties.Maximum = dtServerData.Rows.Count
        For Each dr As DataRow In dtServerData.Rows
            pbarMaster.Position = pbarMaster.Position + 1
            Application.DoEvents()

            Dim sbScript As New StringBuilder
            sbScript.AppendLine("SET NOCOUNT ON")
            ' XACT_ABORT makes any runtime error roll back the whole transaction, so a failed
            ' insert does not leave the document deleted.
            sbScript.AppendLine("SET XACT_ABORT ON")
            sbScript.AppendLine("BEGIN TRAN")
            ' Deleting before inserting means resending the same DocumentNo replaces the record
            ' instead of duplicating it. The location ID goes into the Counter column and the
            ' terminal ID into Terminal.
            With New SmartSQLClientCommand("Delete AcCshInOut Where DocumentNo=@DocumentNo#s Insert Into AcCshInOut (DocumentNo,DocumentDate,DocumentTime,CashierId,SupervisorId,Amount,CshInOut,Terminal,Notes,CreateBy,CreateDate,EditBy,EditDate,Counter)Values (@DocumentNo#s,@DocumentDate#t,@DocumentTime#t,@CashierId#s,@SupervisorId#s,@Amount#n,@CshInOut#s,@AcTerminalID#s,@Notes#s,@CreateBy#s,@CreateDate#t,@EditBy#s,@EditDate#t,@AcLocationID#s)")
                .SetParameter("DocumentNo", dr.Item("DocumentNo").ToString)
                .SetParameter("DocumentDate", dr.Item("DocumentDate").ToString)
                .SetParameter("DocumentTime", dr.Item("DocumentTime").ToString)
                .SetParameter("CashierId", dr.Item("CashierId").ToString)
                .SetParameter("SupervisorId", dr.Item("SupervisorId").ToString)
                .SetParameter("Amount", dr.Item("Amount").ToString)
                .SetParameter("CshInOut", dr.Item("CshInOut").ToString)
                .SetParameter("AcTerminalID", dr.Item("AcTerminalID").ToString)
                .SetParameter("Notes", dr.Item("Notes").ToString)
                .SetParameter("CreateBy", dr.Item("CreateBy").ToString)
                .SetParameter("CreateDate", dr.Item("CreateDate").ToString)
                .SetParameter("EditBy", dr.Item("EditBy").ToString)
                .SetParameter("EditDate", dr.Item("EditDate").ToString)
                .SetParameter("AcLocationID", dr.Item("AcLocationID").ToString)
                sbScript.AppendLine(.GenerateScript(.SQL))
                ' COMMIT is appended after the generated statement, closing the BEGIN TRAN above.
                sbScript.AppendLine("COMMIT")

                Dim erslt As New SmartAccErrMsgList
                Dim tcm As New SmartSQLClientCommand(sbScript.ToString)
                ' Errors go to a per-row list rather than eRscMaster, so the confirm step can
                ' judge this row alone.
                tcm.ExecuteNonQueryCommand(erslt)

                If erslt.Count = 0 Then
                    ' RefNo repeats DocumentNo, and both CreateBy and EditBy are set to the fixed
                    ' text i-Center.
                    With New SmartCommand("Insert Into AcCashInOutConfirm(DocumentNo,RefNo,CreateBy,CreateDate,EditBy,EditDate,Stamp)Values(@DocumentNo#s,@DocumentNo#s,'i-Center',GETDATE(),'i-Center',GETDATE(),'0')")
                        .SetParameter("DocumentNo", dr.Item("DocumentNo").ToString)
                        .ExecuteNonQueryCommand(eRscMaster)
                    End With
                Else
                    ' A failed copy skips the confirmation insert, so the document is not
                    ' confirmed.
                    eRscMaster.Add(erslt.Text)
                End If
            End With
        Next
    End Sub


End Class
