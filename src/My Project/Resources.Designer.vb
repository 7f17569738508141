Namespace My.Resources

    ''' <summary>The program's images and icon, read from My Project/Resources.resx.</summary>
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("SmartIMSSQLClientSocket.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property checks_32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("checks_32"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Close() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Close"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property data_connection_32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("data_connection_32"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property data_down() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("data_down"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property data_find_32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("data_find_32"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property data_refresh() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("data_refresh"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property data_replace() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("data_replace"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property data_up() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("data_up"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property disk_blue_32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("disk_blue_32"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property iCintegration_SQL_64() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("iCintegration_SQL_64"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property server_to_client() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("server_to_client"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property mideTixSQL_64() As Global.System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("mideTixSQL_64"), Global.System.Drawing.Icon)
            End Get
        End Property
    End Module
End Namespace
