' Stands in for DevExpress: placeholder until the controls are written.
Namespace DevExpress.Utils
    Public Class KeyShortcut
    End Class
End Namespace
