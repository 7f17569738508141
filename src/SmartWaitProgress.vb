' Shows a wait form with a marquee bar on a separate thread while the calling thread keeps
' working. ProgressShow resets the shared state and starts a thread that creates the form. That
' thread loops, copying the shared text into the bar under a lock, until ProgressHide sets the
' hide flag, and then it closes and disposes the form. ProgressUpdate changes the text between
' those two calls.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Public Class SmartWaitProgress

#Region "Progress Bar"
    ''' <summary>
    ''' The calling thread writes these fields and the marquee thread reads them; every locked
    ''' access locks on the SharedData instance itself.
    ''' </summary>
    Private Class SharedObject ''for data that needs to be accessed by two threads
        Public ReadyToHideMarquee As Boolean

        Public ProgressText As String
    End Class

    Private Shared FInstance As SmartWaitProgress
    Private Shared SharedData As New SharedObject

    Public Shared Function Instance() As SmartWaitProgress
        If FInstance Is Nothing Then
            FInstance = New SmartWaitProgress
        End If

        Return FInstance
    End Function

    Public Sub ProgressShow(Optional ProgressText As String = "")
        ' These writes take no lock, but they finish before the new thread is started.
        SharedData.ReadyToHideMarquee = False
        SharedData.ProgressText = ProgressText
        StartMarqueeThread()
    End Sub

    Public Sub ProgressUpdate(ProgressText As String)
        SyncLock SharedData
            SharedData.ProgressText = ProgressText
        End SyncLock

        ' Lets the calling thread's own window process pending messages while it is busy.
        Application.DoEvents()
    End Sub

    Public Sub ProgressHide()
        SyncLock SharedData
            SharedData.ProgressText = String.Empty
            SharedData.ReadyToHideMarquee = True
        End SyncLock

        Application.DoEvents()
    End Sub

    Protected Overridable Sub StartMarqueeThread()
        Dim marqueeThread As New System.Threading.Thread(AddressOf ShowMarqueeForm)
        marqueeThread.Start()
    End Sub

    ''' <summary>
    ''' Runs on the new thread, so the form is created, shown and closed there; Application.DoEvents
    ''' pumps its messages instead of a message loop.
    ''' </summary>
    Protected Overridable Sub ShowMarqueeForm()
        Dim frm As New SmartWaitProgressForm()
        frm.Show()
        frm.Update()
        ' Spins with no pause until ReadyToHideMarquee is true, so new text shows on the next
        ' pass.
        While True
            SyncLock SharedData
                If SharedData.ProgressText = String.Empty Then
                    frm.mpBar.Text = String.Empty
                Else
                    frm.mpBar.Text = SharedData.ProgressText
                End If

                If SharedData.ReadyToHideMarquee Then
                    Exit While
                End If
            End SyncLock

            Application.DoEvents()
        End While

        frm.Close()
        frm.Dispose()
    End Sub
#End Region

End Class
