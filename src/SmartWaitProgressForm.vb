''' <summary>
''' Wait form that exposes its marquee bar mpBar through Marquee; Instance lazily creates one shared
''' form and returns it on every call, while SmartWaitProgress creates a new form each time.
''' </summary>
Public Class SmartWaitProgressForm

#Region "Variable / Constanta"
    Private Shared FInstance As SmartWaitProgressForm
#End Region


#Region "Function / Procedure"
    Public Shared Function Instance() As SmartWaitProgressForm
        If FInstance Is Nothing Then
            FInstance = New SmartWaitProgressForm
        End If

        Return FInstance
    End Function
#End Region

#Region "Property"
    Public ReadOnly Property Marquee As DevExpress.XtraEditors.MarqueeProgressBarControl
        Get
            Return Me.mpBar
        End Get
    End Property
#End Region


End Class
