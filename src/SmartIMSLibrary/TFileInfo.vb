Namespace SmartIMSLibrary

    ''' <summary>A file on the i-Center server, as GetFileList answers it.</summary>
    Public Class TFileInfo
        Inherits RemObjects.SDK.Types.ComplexType
    End Class

End Namespace
