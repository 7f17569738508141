Imports System.IO

''' <summary>
''' The program's own settings, kept in a DataSet XML file beside the program (DatasetFile): table
''' AcApplication, row 0, one column per setting. A missing file, table or column reads as "".
''' </summary>
Public Class SmartClientEmbeddedDB

    Private Shared FInstance As SmartClientEmbeddedDB

    Public Shared Function Instance() As SmartClientEmbeddedDB
        If FInstance Is Nothing Then
            FInstance = New SmartClientEmbeddedDB
            FInstance.RefreshProperty()
        End If
        Return FInstance
    End Function

    Public ReadOnly Property DatasetFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SmartClientEmbeddedDB.xml")

    Public Property AcServerIPHost As String
    Public Property AcServerPort As String
    Public Property AcServerProtocol As String
    Public Property LastDatabaseName As String
    Public Property LastUserName As String
    Public Property LastPassword As String
    Public Property AcClientSocketID As String
    Public Property AcCompanyID As String
    Public Property POSDatabaseName As String
    Public Property POSDatabaseConnectionString As String

    ''' <summary>Reads every setting again from DatasetFile.</summary>
    Public Sub RefreshProperty()
        Dim row As DataRow = Nothing
        Using ds As New DataSet
            If File.Exists(DatasetFile) Then ds.ReadXml(DatasetFile)
            If ds.Tables.Contains("AcApplication") AndAlso ds.Tables("AcApplication").Rows.Count > 0 Then row = ds.Tables("AcApplication").Rows(0)
            For Each setting As Reflection.PropertyInfo In GetType(SmartClientEmbeddedDB).GetProperties()
                If setting.CanWrite Then setting.SetValue(Me, If(row IsNot Nothing AndAlso row.Table.Columns.Contains(setting.Name), row(setting.Name).ToString, ""))
            Next
        End Using
    End Sub

    ''' <summary>Writes the given settings into DatasetFile, keeping the others, then reads them all again.</summary>
    Public Sub SaveProperty(ByVal values As IDictionary(Of String, String))
        Using ds As New DataSet
            If File.Exists(DatasetFile) Then ds.ReadXml(DatasetFile)
            Dim table As DataTable = If(ds.Tables("AcApplication"), ds.Tables.Add("AcApplication"))
            If table.Rows.Count = 0 Then table.Rows.Add(table.NewRow)
            For Each setting As KeyValuePair(Of String, String) In values
                If Not table.Columns.Contains(setting.Key) Then table.Columns.Add(setting.Key)
                table.Rows(0)(setting.Key) = setting.Value
            Next
            ds.WriteXml(DatasetFile)
        End Using
        RefreshProperty()
    End Sub

End Class
