Imports System.Text
''' <summary>
''' Copies tax codes from the POS server, then copies the GST on/off flag and the effective date.
''' </summary>
Public Class SyncAcTax
    Inherits SmartSync
    Public Sub New(ByVal DownloadAll As Boolean)
        MyBase.IsFreshDownloadAll = DownloadAll
    End Sub
    ''' <summary>
    ''' Reads the tax rows through a SmartSQLClientCommand, writes each row with its own
    ''' SmartCommand script, then does the same for the GST setting rows. Errors go into eRscMaster,
    ''' which the caller passes by reference and reads once this returns.
    ''' </summary>
    Public Sub SynchronizeData(ByVal pbarMaster As DevExpress.XtraEditors.ProgressBarControl, ByRef eRscMaster As SmartAccErrMsgList)
        Dim cmdMaster As New SmartSQLClientCommand("Exec pfICenterSyncAcTaxSelect @AcClientSocketID#s, @IsUpdateOnly#s, @LastSyncDate#t")
        cmdMaster.SetParameter("AcClientSocketID", AcClientSocketID)
        ' The last sync date for taxes is read under the Term sync type.
        cmdMaster.SetParameter("LastSyncDate", MyBase.GetLastSyncDateByType(SmartSyncControl.AcClientSocketSyncIDEnum.Term))
        ' A fresh download sends "N" for IsUpdateOnly and any other run sends "Y", so the server
        ' procedure gets this choice together with the last sync date.
        If MyBase.IsFreshDownloadAll Then
            cmdMaster.SetParameter("IsUpdateOnly", "N")
        Else
            cmdMaster.SetParameter("IsUpdateOnly", "Y")
        End If
        MyBase.dtServerData = cmdMaster.ExecuteDataTable(eRscMaster)
        ' The bar is reset and sized to the tax row count before the first loop, and each row then
        ' moves it on by one.
        pbarMaster.Position = 0
        pbarMaster.Properties.Maximum = MyBase.dtServerData.Rows.Count
        For Each rowMaster As DataRow In MyBase.dtServerData.Rows
            pbarMaster.Position += 1
            ' DoEvents lets the window repaint the bar and handle input between rows while this
            ' loop runs.
            Application.DoEvents()
            Dim sbSQL As New StringBuilder
            ' Each row gets its own add-or-update call, and Stamp is always sent as 0.
            Dim cmdPOSTax As New SmartCommand("Exec pfSyncSQLAcTaxAddNewUpdateExists @AcTaxID#s, @AcTaxDesc#s, @TaxOption#s, @TaxPercent#n, @TaxRemark#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Stamp#n ")
            With cmdPOSTax
                .SetParameter("AcTaxID", rowMaster.Item("AcGstTaxCode").ToString)
                .SetParameter("AcTaxDesc", rowMaster.Item("AcGstTaxDesc").ToString)
                .SetParameter("TaxOption", rowMaster.Item("TaxOption").ToString)
                ' A NULL GSTTax makes Convert.ToDecimal throw here, outside the Try, which ends
                ' the whole sync.
                .SetParameter("TaxPercent", Convert.ToDecimal(rowMaster.Item("GSTTax")))
                .SetParameter("TaxRemark", rowMaster.Item("Description").ToString)
                ' Both the create and the edit fields are filled from the server's EditBy and
                ' EditDate.
                .SetParameter("CreateBy", rowMaster.Item("EditBy").ToString)
                .SetParameter("CreateDate", rowMaster.Item("EditDate").ToString)
                .SetParameter("EditBy", rowMaster.Item("EditBy").ToString)
                .SetParameter("EditDate", rowMaster.Item("EditDate").ToString)
                .SetParameter("Stamp", 0)
                ' The generated script becomes the SQL text of a new SmartCommand in the Try
                ' below, so an error while running one row's script is caught and the loop goes on
                ' to the next row.
                sbSQL.AppendLine(cmdPOSTax.GenerateScript(cmdPOSTax.SQL))
            End With
            Dim eRcSub As New SmartAccErrMsgList
            Try
                Dim cmdSub As New SmartCommand(sbSQL.ToString)
                cmdSub.ExecuteNonQueryCommand(eRscMaster)
            Catch ex As Exception
                ' The full exception text goes into a new list whose Text is added to eRscMaster,
                ' so each failing row leaves its own entry.
                eRcSub.Add(ex.ToString)
                eRscMaster.Add(eRcSub.Text)
            End Try
        Next
        ' Each row updates the current company's AcCompanySystemSetting row, so the last row read
        ' wins.
        Dim cmdSyncGST As New SmartSQLClientCommand("SELECT sIsGst, GSTEffectiveDate FROM AcDefAcc")
        Dim dtSyncGST As DataTable = cmdSyncGST.ExecuteDataTable(eRscMaster)
        For Each rowMaster As DataRow In dtSyncGST.Rows
            pbarMaster.Position += 1
            Application.DoEvents()
            Dim sbSQL As New StringBuilder
            Dim cmdEditGST As New SmartCommand("UPDATE AcCompanySystemSetting SET IsEnableGST = @IsEnableGST#s, GSTEffectiveDate = @GSTEffectiveDate#d Where AcCompanyID = @AcCompanyID#s")
            With cmdEditGST
                .SetParameter("IsEnableGST", rowMaster.Item("sIsGst").ToString)
                ' The effective date is converted to DateTime here and bound as a #d parameter,
                ' unlike the tax dates above, which are sent as strings.
                .SetParameter("GSTEffectiveDate", Convert.ToDateTime(rowMaster.Item("GSTEffectiveDate")))
                ' GetCompanyID limits the update to the current company's settings row.
                .SetParameter("AcCompanyID", GetCompanyID)
                sbSQL.AppendLine(cmdEditGST.GenerateScript(cmdEditGST.SQL))
            End With
            Dim eRcSub As New SmartAccErrMsgList
            Try
                Dim cmdSub As New SmartCommand(sbSQL.ToString)
                cmdSub.ExecuteNonQueryCommand(eRscMaster)
            Catch ex As Exception
                eRcSub.Add(ex.ToString)
                eRscMaster.Add(eRcSub.Text)
            End Try
        Next
    End Sub
End Class
