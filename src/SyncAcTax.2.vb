' Pulls tax codes and company tax settings through SmartSQLClientCommand and writes them through
' SmartCommand, in three passes that share one progress bar. The first pass fetches tax rows with
' pfICenterSyncAcTaxSelect, in full or as changes only depending on IsFreshDownloadAll, and
' upserts each one through a stored procedure. The second pass copies GST and SST settings from
' AcDefAcc into AcCompanySystemSetting for the current company. The third copies the sales and
' service tax registration numbers from SysCompanyProfile into AcCompany. Each row is rendered to
' a script with GenerateScript and executed on its own, so a thrown exception on one row does not
' stop the rest.
Imports System.Text
Imports SmartAccLibrary

''' <summary>
''' Holds no state of its own and relies on the inherited AcClientSocketID, dtServerData,
''' GetLastSyncDateByType and GetCompanyID.
''' </summary>
Public Class SyncAcTax
    Inherits SmartSync

    ''' <summary>
    ''' The flag decides whether the server select returns all tax rows or only those changed since
    ''' the last sync date.
    ''' </summary>
    Sub New(ByVal DownloadAll As Boolean)
        IsFreshDownloadAll = DownloadAll
    End Sub

    Public Sub SynchronizeData(ByVal pbarMaster As DevExpress.XtraEditors.ProgressBarControl, ByRef eRscMaster As SmartAccLibrary.SmartAccErrMsgList)
        Dim cm As New SmartSQLClientCommand("Exec pfICenterSyncAcTaxSelect @AcClientSocketID#s, @IsUpdateOnly#s, @LastSyncDate#t")
        cm.SetParameter("AcClientSocketID", AcClientSocketID)
        ' The last-sync date is looked up under the Term sync type, and it is sent in both modes.
        cm.SetParameter("LastSyncDate", GetLastSyncDateByType(SmartSyncControl.AcClientSocketSyncIDEnum.Term))
        ' A fresh download sends IsUpdateOnly = N; any other case sends Y.
        If IsFreshDownloadAll = True Then
            cm.SetParameter("IsUpdateOnly", "N")
        Else
            cm.SetParameter("IsUpdateOnly", "Y")
        End If
        dtServerData = cm.ExecuteDataTable(eRscMaster)

        pbarMaster.Position = 0
        ' Maximum counts only the tax rows. The two later passes keep incrementing Position from
        ' wherever this pass left it, without resetting.
        pbarMaster.Properties.Maximum = dtServerData.Rows.Count
        For Each dr As DataRow In dtServerData.Rows
            pbarMaster.Position = pbarMaster.Position + 1
            Application.DoEvents()

            Dim sb As New StringBuilder
            With New SmartCommand("Exec pfSyncSQLAcTaxAddNewUpdateExists @AcTaxID#s, @AcTaxDesc#s, @TaxOption#s, @TaxPercent#n, @TaxRemark#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Stamp#n, @TaxType#s ")
                .SetParameter("AcTaxID", dr.Item("AcGstTaxCode").ToString)
                .SetParameter("AcTaxDesc", dr.Item("AcGstTaxDesc").ToString)
                .SetParameter("TaxOption", dr.Item("TaxOption").ToString)
                ' Convert.ToDecimal runs outside the Try below, so an exception here leaves
                ' SynchronizeData entirely.
                .SetParameter("TaxPercent", Convert.ToDecimal(dr.Item("GSTTax")))
                .SetParameter("TaxRemark", dr.Item("Description").ToString)
                ' The server row supplies only edit fields, so EditBy and EditDate fill both the
                ' create and the edit columns, and Stamp is always 0.
                .SetParameter("CreateBy", dr.Item("EditBy").ToString)
                .SetParameter("CreateDate", dr.Item("EditDate").ToString)
                .SetParameter("EditBy", dr.Item("EditBy").ToString)
                .SetParameter("EditDate", dr.Item("EditDate").ToString)
                .SetParameter("Stamp", 0)
                .SetParameter("TaxType", dr.Item("TaxType").ToString)
                ' GenerateScript turns the parameterised SQL into plain text, which then runs as a
                ' separate SmartCommand. The StringBuilder is new for each row, so each script
                ' holds one statement.
                sb.AppendLine(.GenerateScript(.SQL))

                Dim erslt As New SmartAccErrMsgList
                ' Errors that ExecuteNonQueryCommand reports go straight into eRscMaster. The
                ' Catch handles only thrown exceptions, copying their text into eRscMaster through
                ' a throw-away list.
                Try
                    Dim dcm As New SmartCommand(sb.ToString)
                    dcm.ExecuteNonQueryCommand(eRscMaster)
                Catch ex As Exception
                    erslt.Add(ex.ToString)
                    eRscMaster.Add(erslt.Text)
                End Try
            End With
        Next

        Dim cmGST As New SmartSQLClientCommand("SELECT sIsGst, GSTEffectiveDate, IsPriceSSTExclusive, IsEnableSSTService, SSTServiceEffectiveFromDate, SSTServiceEffectiveToDate, IsEnableSSTSales, SSTSalesEffectiveFromDate, SSTSalesEffectiveToDate FROM AcDefAcc")
        ' Every AcDefAcc row issues the same update keyed on the company, so when there are
        ' several rows the last one wins.
        For Each dr As DataRow In cmGST.ExecuteDataTable(eRscMaster).Rows
            pbarMaster.Position = pbarMaster.Position + 1
            Application.DoEvents()

            Dim sb As New StringBuilder
            With New SmartCommand("UPDATE AcCompanySystemSetting SET IsEnableGST = @IsEnableGST#s, GSTEffectiveDate = @GSTEffectiveDate#d, IsPriceSSTExclusive = @IsPriceSSTExclusive#s, IsEnableSLT = @IsEnableSLT#s, SLTEffectiveFromDate = @SLTEffectiveFromDate#d, SLTEffectiveToDate = @SLTEffectiveToDate#d, IsEnableSVT = @IsEnableSVT#s, SVTEffectiveFromDate = @SVTEffectiveFromDate#d, SVTEffectiveToDate = @SVTEffectiveToDate#d Where AcCompanyID = @AcCompanyID#s")
                .SetParameter("IsEnableGST", dr.Item("sIsGst").ToString)
                ' The GST date is converted and throws on DBNull, while the SST dates below are
                ' passed as raw column values.
                .SetParameter("GSTEffectiveDate", Convert.ToDateTime(dr.Item("GSTEffectiveDate")))
                .SetParameter("AcCompanyID", GetCompanyID)
                .SetParameter("IsPriceSSTExclusive", dr.Item("IsPriceSSTExclusive").ToString)
                ' SST sales settings map to the SLT columns, and SST service settings map to the
                ' SVT columns.
                .SetParameter("IsEnableSLT", dr.Item("IsEnableSSTSales").ToString)
                .SetParameter("SLTEffectiveFromDate", dr.Item("SSTSalesEffectiveFromDate"))
                .SetParameter("SLTEffectiveToDate", dr.Item("SSTSalesEffectiveToDate"))
                .SetParameter("IsEnableSVT", dr.Item("IsEnableSSTService").ToString)
                .SetParameter("SVTEffectiveFromDate", dr.Item("SSTServiceEffectiveFromDate"))
                .SetParameter("SVTEffectiveToDate", dr.Item("SSTServiceEffectiveToDate"))
                sb.AppendLine(.GenerateScript(.SQL))
                Dim erslt As New SmartAccErrMsgList
                Try
                    Dim dcm As New SmartCommand(sb.ToString)
                    dcm.ExecuteNonQueryCommand(eRscMaster)
                Catch ex As Exception
                    erslt.Add(ex.ToString)
                    eRscMaster.Add(erslt.Text)
                End Try
            End With
        Next

        Dim cmRegNo As New SmartSQLClientCommand("SELECT SalesTaxRegNo, ServiceTaxRegNo FROM SysCompanyProfile")
        ' As in the previous pass, each profile row overwrites the same AcCompany record.
        For Each dr As DataRow In cmRegNo.ExecuteDataTable(eRscMaster).Rows
            pbarMaster.Position = pbarMaster.Position + 1
            Application.DoEvents()

            Dim sb As New StringBuilder
            With New SmartCommand("UPDATE AcCompany SET TaxSVTRegistrationNo = @TaxSVTRegistrationNo#s, TaxSLTRegistrationNo = @TaxSLTRegistrationNo#s Where AcCompanyID = @AcCompanyID#s")
                .SetParameter("TaxSLTRegistrationNo", dr.Item("SalesTaxRegNo").ToString)
                .SetParameter("TaxSVTRegistrationNo", dr.Item("ServiceTaxRegNo").ToString)
                .SetParameter("AcCompanyID", GetCompanyID)
                sb.AppendLine(.GenerateScript(.SQL))
                Dim erslt As New SmartAccErrMsgList
                Try
                    Dim dcm As New SmartCommand(sb.ToString)
                    dcm.ExecuteNonQueryCommand(eRscMaster)
                Catch ex As Exception
                    erslt.Add(ex.ToString)
                    eRscMaster.Add(erslt.Text)
                End Try
            End With
        Next

    End Sub

End Class
