' Main applies the DevExpress skins and runs this ribbon form as the main window. On load, the
' form reloads settings from the embedded database instance, shows them in the dashboard text
' boxes and, when registration is complete, rebuilds the connection to the server. It then starts
' a one-minute auto-login timer. The setup button disables data sync, signs out, runs the setup
' wizard, then reloads the settings and rebuilds the connection in the same way.
Imports System.Threading
Imports SmartAccLibrary.SmartLib
Imports System.Data.SqlClient
Imports SmartAccLibrary
Imports SmartAccLibrary.DatabaseCon
Imports SmartAccLibrary.SmartVersionControl
Imports DevExpress.XtraEditors
Imports SmartIMSSQLClientSocket.SmartClientEmbeddedDB
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.Skins
Imports DevExpress.LookAndFeel
Imports DevExpress.UserSkins
Imports SmartIMSSQLClientSocket.SmartSQLClient
Imports SmartIMSSQLClientSocket.SmartSocketClient

Partial Public Class sql00000
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Skins are registered and form skinning is enabled before Application.Run, so the first paint
    ''' already uses them.
    ''' </summary>
    Public Shared Sub Main()
        DevExpress.UserSkins.BonusSkins.Register()
        DevExpress.UserSkins.OfficeSkins.Register()
        DevExpress.Skins.SkinManager.EnableFormSkins()
        DevExpress.LookAndFeel.LookAndFeelHelper.ForceDefaultLookAndFeelChanged()
        Application.Run(My.Forms.sql00000)
    End Sub

    Private Sub sql00000_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DefaultBarAndDockingController1.Controller.LookAndFeel.SkinName = "Office 2007 Black"

        Me.Text = String.Format("{0} {1} Build {2}", "i-Center SmartBizSQL Client Socket", "2013.2", "0004")
        ' RefreshProperty must come first because both the dashboard refresh and
        ' IsInformationRegistered read the instance's cached values.
        SmartClientEmbeddedDB.Instance().RefreshProperty()
        Me.RefreshConnectionDashBoard()

        If IsInformationRegistered() Then
            ReInitInstance()

            SmartConnectionLib.ResetInstance(String.Format("{2}://{0}:{1}/bin", SmartClientEmbeddedDB.Instance().AcServerIPHost, SmartClientEmbeddedDB.Instance().AcServerPort, SmartClientEmbeddedDB.Instance().AcServerProtocol), STR_SmartIMSService)
        End If

        System.Windows.Forms.Application.DoEvents()
        ' The interval is in milliseconds, so 60000 gives one tick per minute.
        timerAutoLogin.Interval = 60000
        timerAutoLogin.Enabled = True
        MinimizeToTray(False)
    End Sub

    Private Sub biSetupConnectivity_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles biSetupConnectivity.ItemClick
        Try
            ' Sync stays disabled through sign-out and the wizard, and the Finally block turns it
            ' back on even if an exception is caught.
            bAllowSyncData = False
            PerformSignOut()
            SmartLib.CloseAllMDI(Me)
            Using frmSetup As New sql20040SetupWizard
                frmSetup.ShowDialog()

                SmartClientEmbeddedDB.Instance().RefreshProperty()
                Me.RefreshConnectionDashBoard()
                ' Unlike Load, this resets the connection whether or not registration is complete,
                ' and it calls ReInitInstance after the reset rather than before.
                SmartConnectionLib.ResetInstance(String.Format("{2}://{0}:{1}/bin", SmartClientEmbeddedDB.Instance().AcServerIPHost, SmartClientEmbeddedDB.Instance().AcServerPort, SmartClientEmbeddedDB.Instance().AcServerProtocol), STR_SmartIMSService)
                ReInitInstance()
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.ToString, "Error on Setup Connection", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            bAllowSyncData = True
        End Try
    End Sub

    Friend Sub RefreshConnectionDashBoard()
        txtICenterDatabase.Text = SmartClientEmbeddedDB.Instance().LastDatabaseName
        txtAcClientSocketID.Text = SmartClientEmbeddedDB.Instance().AcClientSocketID
        txtPOSDatabaseName.Text = SmartClientEmbeddedDB.Instance().POSDatabaseName
        txtAcCompanyID.Text = SmartClientEmbeddedDB.Instance().AcCompanyID
    End Sub

    Private Function IsInformationRegistered() As Boolean
        Dim bResult As Boolean = False

        ' Registration counts as complete only when all five values are non-empty, and AcCompanyID
        ' is not checked.
        If SmartClientEmbeddedDB.Instance().LastDatabaseName = String.Empty OrElse SmartClientEmbeddedDB.Instance().LastUserName = String.Empty OrElse SmartClientEmbeddedDB.Instance().LastPassword = String.Empty OrElse SmartClientEmbeddedDB.Instance().AcClientSocketID = String.Empty OrElse SmartClientEmbeddedDB.Instance().POSDatabaseName = String.Empty Then
            bResult = False
        Else
            bResult = True
        End If

        Return bResult
    End Function

End Class
