' Stands in for the updater that the program's Check Updates starts (SmartUpdaterInfo.OpenSmartUpdater, from the
' program's own folder): the real one fetches updates from the maker, which can't be had here, so this one only
' shows the client socket version it was started for.
Imports System.Windows.Forms

Module Program

    Sub Main(ByVal args As String())
        Dim version As String = If(args.Length > 0, args(0), "")
        Dim form As New Form With {.Text = "Smart Updater", .Width = 480, .Height = 160, .StartPosition = FormStartPosition.CenterScreen}
        form.Controls.Add(New Label With {.Dock = DockStyle.Fill, .TextAlign = Drawing.ContentAlignment.MiddleCenter,
            .Text = "Client socket version " & version & "." & vbCrLf & "No update server can be reached here."})
        Application.Run(form)
    End Sub

End Module
