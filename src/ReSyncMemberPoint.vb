''' <summary>
''' Refreshes member point balances in the local database from card records read through
''' SmartSQLClientCommand, choosing one of two methods by whether AcCustomerSQLPointCutOffDate has
''' any row. With that table, it works only when this company has a cut-off date edited since the
''' last ReSyncMemberPoint sync, pushes each card's pre-cut-off point sum through a stored
''' procedure, then runs one recalculation. Without it, it copies each member card's two balances
''' straight into AcCustomer. Errors from every command go into the caller's eRscMaster list.
''' </summary>
Public Class ReSyncMemberPoint
    Inherits SmartSync
    ''' <summary>
    ''' Only stores the flag in the base class; SynchronizeData does not read it.
    ''' </summary>
    Public Sub New(ByVal DownloadAll As Boolean)
        MyBase.IsFreshDownloadAll = DownloadAll
    End Sub
    Public Sub SynchronizeData(ByVal pbarMaster As DevExpress.XtraEditors.ProgressBarControl, ByRef eRscMaster As SmartAccErrMsgList)
        Dim LastSyncDate As DateTime = MyBase.GetLastSyncDateByType(SmartSyncControl.AcClientSocketSyncIDEnum.ReSyncMemberPoint)
        Dim cmdcutoff As New SmartCommand("Select 1 as rCount From AcCustomerSQLPointCutOffDate")
        Dim dtcutoff As DataTable = cmdcutoff.ExecuteDataTable(eRscMaster)
        ' An error from the cut-off check skips both methods, but errors raised later in the loops
        ' are only collected and do not stop them.
        If eRscMaster.Count = 0 Then
            If dtcutoff.Rows.Count > 0 Then 'POS Use Cut-Off Date Method
                Dim cutoffcmd As New SmartCommand("Select CutOffDate From AcCustomerSQLPointCutOffDate Where AcCompanyID=@AcCompanyID#s And EditDate>=@LastSyncDate#t")
                cutoffcmd.SetParameter("AcCompanyID", SmartClientEmbeddedDB.Instance.AcCompanyID)
                cutoffcmd.SetParameter("LastSyncDate", LastSyncDate)
                Dim dtcutoffdate As DataTable = cutoffcmd.ExecuteDataTable(eRscMaster)
                ' Only the first returned cut-off date is used below.
                If dtcutoffdate.Rows.Count > 0 Then '有Cut Off Date 再Sync
                    Dim cmdMaster As New SmartSQLClientCommand("Select Code From AcCard Where Type In ('C','B')")
                    Dim dtMaster As DataTable = cmdMaster.ExecuteDataTable
                    pbarMaster.Position = 0
                    pbarMaster.Properties.Maximum = dtMaster.Rows.Count
                    For Each rowMaster As DataRow In dtMaster.Rows
                        pbarMaster.Position += 1
                        ' DoEvents lets the progress bar repaint during the loop, which runs on
                        ' the calling thread.
                        Application.DoEvents()
                        ' Sums only history dated before the cut-off, e.g. card points of 10 and 5
                        ' before it and 20 after give a Point of 15.
                        Dim cmdselectamount As New SmartSQLClientCommand("Select SUM(PointCollected) As SPoint From AcPointHistory Where CardID=@Code#s And DocumentDate<@CutOffDate#t")
                        cmdselectamount.SetParameter("Code", rowMaster.Item("Code").ToString)
                        cmdselectamount.SetParameter("CutOffDate", dtcutoffdate.Rows(0).Item(0).ToString)
                        Dim dtSQLPOSBal As DataTable = cmdselectamount.ExecuteDataTable
                        ' A SUM with no GROUP BY returns one row even when no history matches,
                        ' with a NULL sum in that case.
                        If dtSQLPOSBal.Rows.Count > 0 Then
                            Dim cmdExecPOSBal As New SmartCommand("Exec pfSyncSQLAcCustomerSQLPointBalanceAddNewUpdateExists @AcCompanyID#s,@AcCustomerID#s,@Point#s")
                            cmdExecPOSBal.SetParameter("AcCompanyID", SmartClientEmbeddedDB.Instance.AcCompanyID)
                            cmdExecPOSBal.SetParameter("AcCustomerID", rowMaster.Item("Code").ToString)
                            cmdExecPOSBal.SetParameter("Point", dtSQLPOSBal.Rows(0).Item(0).ToString)
                            cmdExecPOSBal.ExecuteNonQueryCommand(eRscMaster)
                        End If
                    Next
                    'POS Use Cut-Off Date Method
                    Dim cmdRecalculateSIMS As New SmartCommand("Exec pfAcCustomerPointRecalculate 'Y',''")
                    ' Runs once, after every card's sum has been sent, and only on the cut-off
                    ' path.
                    cmdRecalculateSIMS.ExecuteNonQueryCommand(eRscMaster)
                End If
            Else 'SIMS Default Method
                Dim cmdMaster As New SmartSQLClientCommand("Select Code,PointBal1,PointBal2 From AcCard Where IsMember='Y'")
                Dim dtMaster As DataTable = cmdMaster.ExecuteDataTable(eRscMaster)
                pbarMaster.Position = 0
                pbarMaster.Properties.Maximum = dtMaster.Rows.Count
                For Each rowMaster As DataRow In dtMaster.Rows
                    pbarMaster.Position += 1
                    Application.DoEvents()
                    ' EditDate is reset only when either value differs from what is stored, e.g. a
                    ' stored balance of 100 with PointBal1 of 100 and an unchanged accumulated
                    ' total keeps the old EditDate.
                    Dim cmdExecPOSBal As New SmartCommand("Update AcCustomer Set MemberPointBalance=@MemberPointBalance#s, MemberPointAccumulated=@MemberPointAccumulated#s, EditDate=Case When (MemberPointBalance<>@MemberPointBalance#s) Or (MemberPointAccumulated<>@MemberPointAccumulated#s) Then GetDate() Else EditDate End Where AcCustomerID=@AcCustomerID#s")
                    ' An empty PointBal1 or PointBal2, including NULL, whose ToString is empty, is
                    ' written as 0 rather than passed through.
                    If rowMaster.Item("PointBal1").ToString = String.Empty Then
                        cmdExecPOSBal.SetParameter("MemberPointBalance", 0)
                    Else
                        cmdExecPOSBal.SetParameter("MemberPointBalance", rowMaster.Item("PointBal1").ToString)
                    End If
                    If rowMaster.Item("PointBal2").ToString = String.Empty Then
                        cmdExecPOSBal.SetParameter("MemberPointAccumulated", 0)
                    Else
                        cmdExecPOSBal.SetParameter("MemberPointAccumulated", rowMaster.Item("PointBal2").ToString)
                    End If
                    cmdExecPOSBal.SetParameter("AcCustomerID", rowMaster.Item("Code").ToString)
                    cmdExecPOSBal.ExecuteNonQueryCommand(eRscMaster)
                Next
            End If
        End If
    End Sub
End Class
