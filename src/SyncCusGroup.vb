' Downloads customer-group rows from the remote station and adds or updates each one in the local
' database. The select is scoped by the client socket ID and by the last sync date recorded for
' customer groups, and IsFreshDownloadAll chooses between a full download and updates only. Each
' downloaded row is turned into a script for the add-or-update procedure, which is then run. Any
' failure is added to the shared error list, and the loop goes on to the next row.
Imports SmartAcc
Imports System.Data
Imports DevExpress.XtraEditors
Imports System.Text

Public Class SyncCusGroup
    Inherits SmartSync

    ''' <summary>
    ''' The flag is read in SynchronizeData to choose between a full download and updates only.
    ''' </summary>
    Sub New(ByVal DownloadAll As Boolean)
        IsFreshDownloadAll = DownloadAll
    End Sub

    Public Sub SynchronizeData(ByVal pbarMaster As ProgressBarControl, ByRef eRscMaster As SmartAccErrMsgList)
        Dim scmd As SmartSQLClientCommand

        scmd = New SmartSQLClientCommand("Exec pfICenterSyncAcCardGroupSelect @AcClientSocketID#s, @IsUpdateOnly#s, @LastSyncDate#t")
        scmd.SetParameter("AcClientSocketID", Me.AcClientSocketID)
        ' The last sync date recorded for the customer-group type limits which rows the remote
        ' select returns.
        scmd.SetParameter("LastSyncDate", Me.GetLastSyncDateByType(SmartSyncControl.AcClientSocketSyncIDEnum.CusGroup))

        ' True sends "N", asking for all rows, and False sends "Y", asking for updates only.
        If IsFreshDownloadAll = True Then
            scmd.SetParameter("IsUpdateOnly", "N")
        Else
            scmd.SetParameter("IsUpdateOnly", "Y")
        End If

        'Download from Remote Station
        dtServerData = scmd.ExecuteDataTable(eRscMaster)

        Dim scmdSMS As SmartCommand
        Dim scmdExec As SmartCommand
        Dim eMsgSMS As SmartAccErrMsgList

        pbarMaster.Position = 0
        pbarMaster.Properties.Maximum = dtServerData.Rows.Count

        For Each dr As DataRow In dtServerData.Rows
            pbarMaster.Position += 1
            System.Windows.Forms.Application.DoEvents()

            ' A new builder per row means each executed script holds only that row's statement.
            Dim sb As New StringBuilder
            scmdSMS = New SmartCommand("Exec pfSyncSQLAcCusGroupAddNewUpdateExists @AcCusGroupID#s, @AcCusGroupDesc#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Stamp#n ")
            With scmdSMS
                .SetParameter("AcCusGroupID", dr("Code").ToString)
                .SetParameter("AcCusGroupDesc", dr("Description").ToString)
                .SetParameter("CreateBy", dr("CreateBy").ToString)
                ' Dates are passed as their ToString text into the date-time parameters.
                .SetParameter("CreateDate", dr("CreateDate").ToString)
                .SetParameter("EditBy", dr("EditBy").ToString)
                .SetParameter("EditDate", dr("EditDate").ToString)
                ' Every row is written with a stamp of 0.
                .SetParameter("Stamp", 0)

                ' The text GenerateScript returns for the command is what gets executed, through a
                ' second SmartCommand.
                sb.AppendLine(scmdSMS.GenerateScript(scmdSMS.SQL))

                ' This list only receives caught exception text, which is then copied into
                ' eRscMaster.
                eMsgSMS = New SmartAccErrMsgList
                Try
                    scmdExec = New SmartCommand(sb.ToString)
                    ' Errors reported by the execute call go straight into eRscMaster, while
                    ' thrown exceptions are caught below, so one bad row does not end the
                    ' download.
                    scmdExec.ExecuteNonQueryCommand(eRscMaster)
                Catch ex As Exception
                    eMsgSMS.Add(ex.ToString)
                    eRscMaster.Add(eMsgSMS.Text)
                End Try

            End With
        Next

    End Sub


End Class
