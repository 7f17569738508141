''' <summary>
''' Saves connection settings, shows the main form, and checks that each saved value appears on its
''' dashboard and that its caption starts with the product title. It needs no server, and the form
''' is closed in Finally.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub MainFormLoadShowsTheSavedConnectionOnItsDashboard()
        SmartClientEmbeddedDB.Instance.SaveProperty(New Dictionary(Of String, String) From {{"LastDatabaseName", "ICENTER"}, {"AcClientSocketID", "SOCKET01"}, {"POSDatabaseName", "POS"}, {"AcCompanyID", "COMP01"}})
        Dim form As sql00000 = SmartIMSSQLClientSocket.My.MyProject.Forms.sql00000
        Try
            form.Show()
            Assert.Equal("ICENTER", form.txtICenterDatabase.Text)
            Assert.Equal("SOCKET01", form.txtAcClientSocketID.Text)
            Assert.Equal("POS", form.txtPOSDatabaseName.Text)
            Assert.Equal("COMP01", form.txtAcCompanyID.Text)
            Assert.StartsWith("i-Center SmartBizSQL Client Socket 2013.2", form.Text)
        Finally
            form.Close()
        End Try
    End Sub

End Class
