''' <summary>
''' Copies member point figures from AcCard, read through SmartSQLClientCommand, into the
''' SmartCommand side, and SynchronizeData picks one of two paths. If AcCustomerSQLPointCutOffDate
''' has any row, and a cut-off row for the current company was edited since the last
''' ReSyncMemberPoint sync, it sums each C or B card's points collected before that cut-off, pushes
''' the sum through a stored procedure, and then makes one recalculation call. If the cut-off table
''' is empty, it writes each member card's PointBal1 and PointBal2 straight onto AcCustomer. The
''' constructor flag only sets the inherited IsFreshDownloadAll, which this method does not read.
''' </summary>
Public Class ReSyncMemberPoint
    Inherits SmartSync


    Sub New(ByVal DownloadAll As Boolean)
        IsFreshDownloadAll = DownloadAll
    End Sub

    Public Sub SynchronizeData(ByVal pbarMaster As DevExpress.XtraEditors.ProgressBarControl, ByRef eRscMaster As SmartAccLibrary.SmartAccErrMsgList)
        ' The last-sync date is used only to filter cut-off rows by EditDate, so a cut-off last
        ' edited before the previous sync leaves the first path with nothing to do.
        Dim dtLastSyncDate As Date = GetLastSyncDateByType(SmartSyncControl.AcClientSocketSyncIDEnum.ReSyncMemberPoint)
        Dim dtAcCustomerSQLPointCutOffDate As DataTable
        ' This probe only tests whether the cut-off table has any rows at all, across every
        ' company, and that alone decides which path runs.
        dtAcCustomerSQLPointCutOffDate = New SmartCommand("Select 1 as rCount From AcCustomerSQLPointCutOffDate").ExecuteDataTable(eRscMaster)

        ' Any error already in eRscMaster, whether from earlier work or from the probe above,
        ' skips both paths.
        If eRscMaster.Count = 0 Then

            If dtAcCustomerSQLPointCutOffDate.Rows.Count > 0 Then
                Dim dtMCutOffDate As DataTable
                Dim cmMCutOffDate As New SmartCommand("Select CutOffDate From AcCustomerSQLPointCutOffDate Where AcCompanyID=@AcCompanyID#s And EditDate>=@LastSyncDate#t")
                cmMCutOffDate.SetParameter("AcCompanyID", SmartClientEmbeddedDB.Instance.AcCompanyID)
                cmMCutOffDate.SetParameter("LastSyncDate", dtLastSyncDate)
                dtMCutOffDate = cmMCutOffDate.ExecuteDataTable(eRscMaster)
                If dtMCutOffDate.Rows.Count > 0 Then
                    Dim dtCard As DataTable
                    dtCard = New SmartSQLClientCommand("Select Code From AcCard Where Type In ('C','B')").ExecuteDataTable
                    pbarMaster.Position = 0
                    pbarMaster.Properties.Maximum = dtCard.Rows.Count
                    For Each drC As DataRow In dtCard.Rows
                        pbarMaster.Position = pbarMaster.Position + 1
                        Application.DoEvents()
                        Dim dtPoint As DataTable
                        With New SmartSQLClientCommand("Select SUM(PointCollected) As SPoint From AcPointHistory Where CardID=@Code#s And DocumentDate<@CutOffDate#t")
                            .SetParameter("Code", drC.Item("Code").ToString)
                            ' Only the first matching cut-off row is used, and it is passed in its
                            ' string form.
                            .SetParameter("CutOffDate", dtMCutOffDate.Rows(0).Item(0).ToString)
                            dtPoint = .ExecuteDataTable
                        End With
                        ' A SUM query returns one row even for a card with no history, so this
                        ' branch is taken for every card; SPoint is then DBNull, and its ToString
                        ' gives an empty Point.
                        If dtPoint.Rows.Count > 0 Then
                            With New SmartCommand("Exec pfSyncSQLAcCustomerSQLPointBalanceAddNewUpdateExists @AcCompanyID#s,@AcCustomerID#s,@Point#s")
                                .SetParameter("AcCompanyID", SmartClientEmbeddedDB.Instance.AcCompanyID)
                                .SetParameter("AcCustomerID", drC.Item("Code").ToString)
                                .SetParameter("Point", dtPoint.Rows(0).Item(0).ToString)
                                .ExecuteNonQueryCommand(eRscMaster)
                            End With
                        End If
                    Next
                    ' This runs once, after every card has been pushed, with fixed arguments.
                    With New SmartCommand("Exec pfAcCustomerPointRecalculate 'Y',''")
                        .ExecuteNonQueryCommand(eRscMaster)
                    End With
                End If
            Else
                Dim dtCustPointBal As DataTable
                Dim cmCustPointBal As New SmartSQLClientCommand("Select Code,PointBal1,PointBal2 From AcCard Where IsMember='Y'")
                dtCustPointBal = cmCustPointBal.ExecuteDataTable(eRscMaster)
                pbarMaster.Position = 0
                pbarMaster.Properties.Maximum = dtCustPointBal.Rows.Count
                For Each dr As DataRow In dtCustPointBal.Rows
                    pbarMaster.Position = pbarMaster.Position + 1
                    Application.DoEvents()
                    ' EditDate moves to GetDate() only when either point value actually differs,
                    ' so customers whose values are unchanged keep their old EditDate.
                    With New SmartCommand("Update AcCustomer Set MemberPointBalance=@MemberPointBalance#s, MemberPointAccumulated=@MemberPointAccumulated#s, EditDate=Case When (MemberPointBalance<>@MemberPointBalance#s) Or (MemberPointAccumulated<>@MemberPointAccumulated#s) Then GetDate() Else EditDate End Where AcCustomerID=@AcCustomerID#s")
                        ' A blank balance, including DBNull, is written as 0. PointBal2 below is
                        ' handled the same way.
                        If dr.Item("PointBal1").ToString = String.Empty Then
                            .SetParameter("MemberPointBalance", 0)
                        Else
                            .SetParameter("MemberPointBalance", dr.Item("PointBal1").ToString)
                        End If
                        If dr.Item("PointBal2").ToString = String.Empty Then
                            .SetParameter("MemberPointAccumulated", 0)
                        Else
                            .SetParameter("MemberPointAccumulated", dr.Item("PointBal2").ToString)
                        End If
                        .SetParameter("AcCustomerID", dr.Item("Code").ToString)
                        .ExecuteNonQueryCommand(eRscMaster)
                    End With
                Next
            End If
        End If

    End Sub
    
End Class
