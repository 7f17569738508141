' Pulls location rows changed since the last Location sync through a SmartSQLClientCommand
' procedure into the inherited dtServerData field, then writes each row through a SmartCommand
' add-or-update procedure. The constructor's flag only sets the IsUpdateOnly value sent with the
' select. A progress bar counts the rows, and a failing row adds its error to eRscMaster without
' stopping the loop.
Imports DevExpress.XtraEditors


Public Class SyncLocation
    Inherits SmartSync


    Public Sub New(ByVal DownloadAll As Boolean)
        Me.IsFreshDownloadAll = DownloadAll
    End Sub
    Public Sub SynchronizeData(ByVal pbarMaster As ProgressBarControl, ByRef eRscMaster As SmartAccErrMsgList)
        Dim scmd As New SmartSQLClientCommand("Exec pfICenterSyncAcStkCtSelect @AcClientSocketID#s, @IsUpdateOnly#s, @LastSyncDate#t")
        scmd.SetParameter("AcClientSocketID", Me.AcClientSocketID)
        scmd.SetParameter("LastSyncDate", Me.GetLastSyncDateByType(SmartSyncControl.AcClientSocketSyncIDEnum.Location))
        ' New(True) sends "N" and New(False) sends "Y"; the last-sync date is passed in both
        ' cases.
        If Me.IsFreshDownloadAll = True Then
            scmd.SetParameter("IsUpdateOnly", "N")
        Else
            scmd.SetParameter("IsUpdateOnly", "Y")
        End If

        Me.dtServerData = scmd.ExecuteDataTable(eRscMaster)
        pbarMaster.Position = 0
        ' An empty result sets Maximum to 0, so the loop never runs; DoEvents below lets the form
        ' repaint while rows are written.
        pbarMaster.Properties.Maximum = dtServerData.Rows.Count


        For Each dr As DataRow In dtServerData.Rows
            pbarMaster.Position += 1
            Application.DoEvents()


            'Execute Saving Procedure
            Dim msql As New Text.StringBuilder
            Dim scmdInsert As New SmartCommand("Exec pfSyncSQLAcLocationAddNewUpdateExists @AcLocationID#s, @AcCompanyID#s, " & _
                                               "@AcLocationDesc#s, @Address1#s, @Address2#s, @Address3#s, @Address4#s, " & _
                                               "@Phone1#s, @Phone2#s, @Fax#s, @Contact1#s, @Contact2#s, @Attention#s, " & _
                                               "@CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Stamp#n, " & _
                                               "@AcClientSocketSQLID#s")
            With scmdInsert
                .SetParameter("AcLocationID", dr("Code").ToString)
                ' The company ID comes from GetCompanyID and not from the row, and the socket ID
                ' is sent as AcClientSocketSQLID.
                .SetParameter("AcCompanyID", Me.GetCompanyID)
                .SetParameter("AcLocationDesc", dr("Description").ToString)
                .SetParameter("Address1", dr("Address1").ToString)
                .SetParameter("Address2", dr("Address2").ToString)
                .SetParameter("Address3", dr("Address3").ToString)
                .SetParameter("Address4", dr("Address4").ToString)
                .SetParameter("Phone1", dr("Tel1").ToString)
                .SetParameter("Phone2", dr("Tel2").ToString)
                .SetParameter("Fax", dr("Fax").ToString)
                .SetParameter("Contact1", dr("Contact1").ToString)
                .SetParameter("Contact2", dr("Contact2").ToString)
                .SetParameter("Attention", dr("Attention").ToString)

                .SetParameter("CreateBy", dr("CreateBy").ToString)
                .SetParameter("CreateDate", dr("CreateDate").ToString)
                .SetParameter("EditBy", dr("EditBy").ToString)
                .SetParameter("EditDate", dr("EditDate").ToString)
                ' Stamp is always 0; a DBNull column reaches SetParameter as an empty string
                ' through ToString.
                .SetParameter("Stamp", 0)
                .SetParameter("AcClientSocketSQLID", Me.AcClientSocketID)


                'Execute Again
                msql.AppendLine(scmdInsert.GenerateScript(.SQL))
            End With


            ' msql is new for each row, so every script holds one generated statement; an
            ' exception is logged with its full text and the next row still runs.
            Dim eRsc As New SmartAccErrMsgList
            Try
                'Execute Insert Statement here to SQL
                Dim scmdX As New SmartCommand(msql.ToString)
                scmdX.ExecuteNonQueryCommand(eRscMaster)
            Catch ex As Exception
                eRsc.Add(ex.ToString)
                eRscMaster.Add(eRsc.Text)
            End Try
        Next

    End Sub

End Class
