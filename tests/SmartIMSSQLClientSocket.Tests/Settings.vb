''' <summary>Writes the program's settings file (SmartClientEmbeddedDB.xml) as the setup wizard would, and reloads it.</summary>
Public Module Settings

    Public Sub Save(ByVal values As IDictionary(Of String, String))
        Using ds As New DataSet("NewDataSet"), table As DataTable = ds.Tables.Add("AcApplication")
            For Each name As String In values.Keys
                table.Columns.Add(name)
            Next
            table.Rows.Add(values.Values.ToArray())
            ds.WriteXml(SmartClientEmbeddedDB.Instance.DatasetFile)
        End Using
        SmartClientEmbeddedDB.Instance.RefreshProperty()
    End Sub

End Module
