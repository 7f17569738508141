' Copies stock pictures from the AcStk table into AcStockPOSImage for the current company, matched
' by stock code and unit of measure. One upsert batch is built once and reused for every row: it
' inserts with a new GUID key when no matching row exists, and otherwise replaces the image only
' when the incoming EditDate is later than the stored one. Source rows are read through
' SmartSQLClientCommand, while writes go through a plain SqlConnection opened once for the whole
' run. A full download takes every picture of up to 100000 bytes and then lists the barcodes of
' larger ones; an incremental run only takes rows edited on or after the last StockImage sync
' date.
Imports System.Text
Imports System.Data.SqlClient


Public Class SyncStockImage
    Inherits SmartSync

    Public Sub New(ByVal DownloadAll As Boolean)
        IsFreshDownloadAll = DownloadAll
    End Sub
#Region "Synchronize Data"
    Public Sub SynchronizeData(ByVal pbarMaster As DevExpress.XtraEditors.ProgressBarControl, ByRef eRscMaster As SmartAcc.SmartAccErrMsgList)
        Dim slCompanyID As String
        slCompanyID = GetCompanyID()
        ' Position is reset before either branch, and Maximum is set later from the row count of
        ' whichever query runs.
        pbarMaster.Position = 0

        Dim sb As StringBuilder
        sb = New StringBuilder()
        ' IF NOT EXISTS and UPDATE use the same company, stock and unit match, and the EditDate<
        ' guard makes a re-run with unchanged data a no-op: a stored EditDate equal to the
        ' incoming one updates nothing. An insert starts Stamp at 0, and each update adds 1.
        sb.AppendLine("If Not Exists (Select 1 From AcStockPOSImage Where AcCompanyID=@AcCompanyID And AcStockID=@AcStockID And AcStockUOMID=@AcStockUOMID)")
        sb.AppendLine("Insert Into AcStockPOSImage (AcStockCompanyID,Imagedisplay,CreateBy,CreateDate,EditBy,EditDate,Stamp,AcStockID,AcCompanyID,AcStockUOMID)")
        sb.AppendLine("Values (NEWID(),@Image,@CreateBy,@CreateDate,@EditBy,@EditDate,0,@AcStockID,@AcCompanyID,@AcStockUOMID)")
        sb.AppendLine("Else")
        sb.AppendLine("Update AcStockPOSImage")
        sb.AppendLine("Set ImageDisplay=@Image,EditBy=@EditBy,EditDate=@EditDate,Stamp=Stamp+1")
        sb.AppendLine("Where AcCompanyID=@AcCompanyID And AcStockID=@AcStockID And AcStockUOMID=@AcStockUOMID And EditDate<@EditDate")

        ' The login service's connection string is rewritten for SqlClient: 'MSSQL.NET?Server='
        ' becomes 'Data Source=', 'Database=' becomes 'Initial Catalog=' and 'UserID=' becomes
        ' 'User ID='. This one connection serves every command in both loops.
        Dim sqlConnection1 As New SqlConnection(SmartIMS.SmartConnectionLib.Instance().SmartLoginService.GetConnectionString(SmartIMS.SmartClientEmbeddedDB.Instance.LastDatabaseName).Replace("MSSQL.NET?Server=", "Data Source=").Replace("Database=", "Initial Catalog=").Replace("UserID=", "User ID="))

        ' Open runs before the Try, so a failure to open goes to the caller instead of into
        ' eRscMaster.
        If sqlConnection1.State = ConnectionState.Closed Then
            sqlConnection1.Open()
        End If
        Try

            If IsFreshDownloadAll = True Then
                ' The 100000-byte limit matches the one in the report query below, so each picture
                ' with a barcode is either copied here or listed there.
                Dim objcmd As SmartSQLClientCommand = New SmartSQLClientCommand("Select Code,UnitOfMeasure,Picture1,CreateDate,CreateBy,EditDate,EditBy From AcStk Where Picture1 Is Not Null And Barcode Is Not Null And DATALENGTH(Picture1)<=100000")
                Dim dt As DataTable = objcmd.ExecuteDataTable
                pbarMaster.Properties.Maximum = dt.Rows.Count
                For Each dr In dt.Rows
                    'Update the progress bar form
                    pbarMaster.Position = pbarMaster.Position + 1
                    Application.DoEvents()

                    ' A new SqlCommand with the same batch text and a 60-second timeout is built
                    ' for each row; Using disposes it after execution while the shared connection
                    ' stays open.
                    Using cmd As New SqlCommand With {
                       .CommandType = CommandType.Text,
                       .CommandText = sb.ToString(),
                       .CommandTimeout = 60
                    }
                        With cmd
                            ' Column values are passed unchanged, so a DBNull reaches the server
                            ' as SQL NULL; with a NULL EditDate the UPDATE comparison is never
                            ' true and an existing image is not replaced.
                            .Parameters.Add("@CreateBy", SqlDbType.NVarChar).Value = dr("CreateBy")
                            .Parameters.Add("@CreateDate", SqlDbType.DateTime).Value = dr("CreateDate")
                            .Parameters.Add("@EditBy", SqlDbType.NVarChar).Value = dr("EditBy")
                            .Parameters.Add("@EditDate", SqlDbType.DateTime).Value = dr("EditDate")
                            .Parameters.Add("@AcCompanyID", SqlDbType.NVarChar).Value = slCompanyID
                            .Parameters.Add("@AcStockID", SqlDbType.NVarChar).Value = dr("Code")
                            .Parameters.Add("@AcStockUOMID", SqlDbType.NVarChar).Value = dr("UnitOfMeasure")
                            .Parameters.Add("@Image", SqlDbType.VarBinary).Value = dr("Picture1")
                            .Connection = sqlConnection1
                            .ExecuteNonQuery()
                        End With
                    End Using
                Next
                ' Only the barcodes of oversize pictures are reported; they are added to
                ' eRscMaster between two separator lines, and each entry ends in CR LF.
                Dim objcmd1 As SmartSQLClientCommand = New SmartSQLClientCommand("Select Barcode From AcStk Where Barcode Is Not Null And Picture1 Is Not Null And DATALENGTH(Picture1)>100000")
                Dim dt1 As DataTable = objcmd1.ExecuteDataTable
                If dt1.Rows.Count > 0 Then
                    eRscMaster.Add(Chr(13) + Chr(10))
                    eRscMaster.Add("===================================================" + Chr(13) + Chr(10))
                    eRscMaster.Add("The following Barcode image exceed 100kb and unable to download." + Chr(13) + Chr(10))
                    For Each dr As DataRow In dt1.Rows
                        eRscMaster.Add(dr("Barcode").ToString() + Chr(13) + Chr(10))
                    Next
                    eRscMaster.Add("===================================================" + Chr(13) + Chr(10))
                End If
            Else
                ' Uses the same filter as the full branch plus EditDate on or after the last
                ' StockImage sync date; this mode produces no oversize report.
                Dim objcmd As SmartSQLClientCommand = New SmartSQLClientCommand("Select Code,UnitOfMeasure,Picture1,CreateDate,CreateBy,EditDate,EditBy From AcStk Where Picture1 Is Not Null And Barcode Is Not Null And DATALENGTH(Picture1)<=100000 And EditDate>=@LastSyncdate#t")
                objcmd.SetParameter("LastSyncDate", GetLastSyncDateByType(SmartSyncControl.AcClientSocketSyncIDEnum.StockImage))
                Dim dt As DataTable = objcmd.ExecuteDataTable
                pbarMaster.Properties.Maximum = dt.Rows.Count
                For Each dr In dt.Rows
                    'Update the progress bar form
                    pbarMaster.Position = pbarMaster.Position + 1
                    Application.DoEvents()

                    Using cmd As New SqlCommand With {
                       .CommandType = CommandType.Text,
                       .CommandText = sb.ToString(),
                       .CommandTimeout = 60
                    }
                        With cmd
                            .Parameters.Add("@CreateBy", SqlDbType.NVarChar).Value = dr("CreateBy")
                            .Parameters.Add("@CreateDate", SqlDbType.DateTime).Value = dr("CreateDate")
                            .Parameters.Add("@EditBy", SqlDbType.NVarChar).Value = dr("EditBy")
                            .Parameters.Add("@EditDate", SqlDbType.DateTime).Value = dr("EditDate")
                            .Parameters.Add("@AcCompanyID", SqlDbType.NVarChar).Value = slCompanyID
                            .Parameters.Add("@AcStockID", SqlDbType.NVarChar).Value = dr("Code")
                            .Parameters.Add("@AcStockUOMID", SqlDbType.NVarChar).Value = dr("UnitOfMeasure")
                            .Parameters.Add("@Image", SqlDbType.VarBinary).Value = dr("Picture1")
                            .Connection = sqlConnection1
                            .ExecuteNonQuery()
                        End With
                    End Using
                Next
            End If
        Catch ex As Exception
            ' Any exception stops the remaining rows, rows already executed are not rolled back
            ' here, and Finally closes the shared connection in every case.
            eRscMaster.Add(ex.ToString)
        Finally
            sqlConnection1.Close()
        End Try

    End Sub

#End Region

End Class
