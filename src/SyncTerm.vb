' Pulls term records from the server and writes each one into the local database. SynchronizeData
' runs a server procedure with the client socket ID, the last term sync date and an update-only
' flag taken from the constructor. It then replays every returned row through a local
' add-or-update procedure, advancing the progress bar as it goes.
Imports System.Text
Imports DevExpress.XtraEditors
Imports SmartAccLibrary.SmartSQLClientLibrary
Imports SmartAccLibrary.SmartAccESTypes
Imports SmartAccLibrary.SmartAccTypes
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraBars
Imports DevExpress.XtraWizard
Imports SmartAccLibrary.SmartAccESConst
Imports SmartIMSSQLClientSocket.SmartIMSLibrary.SmartIMSControl

Public Class SyncTerm
	Inherits SmartSync

	''' <summary>
	''' DownloadAll is kept in the inherited IsFreshDownloadAll flag, which SynchronizeData turns
	''' into IsUpdateOnly "N" when True and "Y" when False.
	''' </summary>
	Public Sub New(ByVal DownloadAll As Boolean)
		IsFreshDownloadAll = DownloadAll
	End Sub
	Public Sub SynchronizeData(ByVal pbarMaster As DevExpress.XtraEditors.ProgressBarControl, ByRef eRscMaster As SmartAccErrMsgList)
		Dim objDBCmd As New SmartSQLClientCommand("Exec pfICenterSyncAcTermSelect @AcClientSocketID#s, @IsUpdateOnly#s, @LastSyncDate#t")

		objDBCmd.SetParameter("AcClientSocketID", AcClientSocketID)
		objDBCmd.SetParameter("LastSyncDate", GetLastSyncDateByType(SmartSyncControl.AcClientSocketSyncIDEnum.Term))

		If IsFreshDownloadAll = True Then
			objDBCmd.SetParameter("IsUpdateOnly", "N")
		Else
			objDBCmd.SetParameter("IsUpdateOnly", "Y")
		End If

		dtServerData = objDBCmd.ExecuteDataTable(eRscMaster)

		' Maximum equals the server row count, so the bar reaches its end after the last row;
		' DoEvents keeps the form repainting during the loop.
		pbarMaster.Position = 0
		pbarMaster.Properties.Maximum = dtServerData.Rows.Count
		For Each dr As DataRow In dtServerData.Rows
			pbarMaster.Position = pbarMaster.Position + 1
			Application.DoEvents()
			Dim objSQLCmd As New SmartCommand("Exec pfSyncSQLAcTermAddNewUpdateExists @AcTermID#s, @AcTermDesc#s, @TermDays#n , @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Stamp#n ")
			With objSQLCmd
				.SetParameter("AcTermID", dr("Code").ToString)

				.SetParameter("AcTermDesc", dr("Code").ToString)
				.SetParameter("TermDays", dr("Days").ToString)
				.SetParameter("CreateBy", dr("CreateBy").ToString)
				.SetParameter("CreateDate", dr("CreateDate").ToString)
				.SetParameter("EditBy", dr("EditBy").ToString)
				.SetParameter("EditDate", dr("EditDate").ToString)
				.SetParameter("Stamp", 0)

				Dim eRsc As New SmartAccErrMsgList
				' A failure on one row is caught and its text appended to eRscMaster, so the loop
				' carries on with the next row.
				Try
					objSQLCmd.ExecuteNonQueryCommand(eRscMaster)

				Catch ex As Exception
					eRsc.Add(ex.ToString)
					eRscMaster.Add(eRsc.Text)
				End Try

			End With
		Next
	End Sub
End Class
