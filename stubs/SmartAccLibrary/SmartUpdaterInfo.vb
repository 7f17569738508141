' Stands in for the maker's SmartAccLibrary, which can't be had: SmartVersionControl.SmartUpdaterInfo, the
' version values of the POS database (SmartBizSQL) and of i-Center, and the updater of the POS database.
' The updater keeps a table of its own in the POS database, SmartUpdater: one row per update script
' (the *.sql files of the Scripts folder beside the program), and whether it has run.
Imports System.IO
Imports SmartIMSSQLClientSocket

Namespace Global.SmartAccLibrary.SmartVersionControl

    Public Class SmartUpdaterInfo

        ''' <summary>The version of this client socket, as its title shows it.</summary>
        Public Const ClientSocketVersion As String = "2013.2 Build 0004"

        Private Shared ReadOnly FInstance As New SmartUpdaterInfo

        Public Shared Function Instance() As SmartUpdaterInfo
            Return FInstance
        End Function

        Public Property SmartSQLVersion As String
        Public Property SmartSQLSocketCompatibleVersion As String
        Public Property iCenterVersion As String
        Public Property iCenterSocketCompatibleVersion As String

        Public Shared Sub CreateSmartUpdaterTableToDB()
            Run(New SmartSQLClientCommand("If Not Exists (Select 1 From INFORMATION_SCHEMA.TABLES Where TABLE_NAME='SmartUpdater') Create Table SmartUpdater (ScriptName nvarchar(200) Not Null Primary Key, ScriptText nvarchar(max), IsRun nvarchar(1), RunDate datetime)"))
        End Sub

        ''' <summary>Adds each script of the Scripts folder that the updater table does not hold yet, not run.</summary>
        Public Shared Sub RegisterScript()
            Dim folder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Scripts")
            If Not Directory.Exists(folder) Then Return
            For Each file As String In Directory.GetFiles(folder, "*.sql").OrderBy(Function(f) f)
                Dim cmd As New SmartSQLClientCommand("If Not Exists (Select 1 From SmartUpdater Where ScriptName=@ScriptName#s) Insert Into SmartUpdater (ScriptName, ScriptText, IsRun) Values (@ScriptName#s, @ScriptText#s, 'N')")
                cmd.SetParameter("ScriptName", Path.GetFileName(file))
                cmd.SetParameter("ScriptText", System.IO.File.ReadAllText(file))
                Run(cmd)
            Next
        End Sub

        ''' <summary>Runs the registered scripts that have not run, in name order, and marks each as run.</summary>
        Public Shared Sub RunUpdateScript()
            For Each row As DataRow In New SmartSQLClientCommand("Select ScriptName, ScriptText From SmartUpdater Where IsRun='N' Order By ScriptName").ExecuteDataTable().Rows
                Run(New SmartSQLClientCommand(row("ScriptText").ToString))
                Dim cmd As New SmartSQLClientCommand("Update SmartUpdater Set IsRun='Y', RunDate=GetDate() Where ScriptName=@ScriptName#s")
                cmd.SetParameter("ScriptName", row("ScriptName").ToString)
                Run(cmd)
            Next
        End Sub

        ''' <summary>Records in the POS database the client socket version that integrates it with i-Center.</summary>
        Public Shared Sub UpdateSmartSQLIntegration()
            Dim cmd As New SmartSQLClientCommand("Update SmartSQLSysParam Set ClientSocketVersion=@ClientSocketVersion#s")
            cmd.SetParameter("ClientSocketVersion", ClientSocketVersion)
            Run(cmd)
        End Sub

        ''' <summary>Starts the updater, SmartUpdater.exe beside the program, for this client socket's version.</summary>
        Public Shared Sub OpenSmartUpdater()
            Dim updater As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SmartUpdater.exe")
            Dim arguments As String = String.Format("""{0}""", ClientSocketVersion)
            ' Under Mono a .NET program is started through mono.
            If Type.GetType("Mono.Runtime") IsNot Nothing Then
                Process.Start("mono", String.Format("""{0}"" {1}", updater, arguments))
            Else
                Process.Start(updater, arguments)
            End If
        End Sub

        Private Shared Sub Run(ByVal cmd As SmartSQLClientCommand)
            Dim errs As New SmartAccErrMsgList
            cmd.ExecuteNonQueryCommand(errs)
            If errs.Count > 0 Then Throw New InvalidOperationException(errs.Text)
        End Sub

    End Class

End Namespace
