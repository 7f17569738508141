' Stands in for the maker's SmartAccLibrary, which can't be had: SmartAccErrMsgList, the list of error
' messages that a job fills. A run failed when the list holds any message.
Namespace Global.SmartAccLibrary

    Public Class SmartAccErrMsgList
        Inherits List(Of String)

        ''' <summary>Adds String.Format(format, args), or format as it is when no args are given.</summary>
        Public Sub AddFmt(ByVal format As String, ByVal ParamArray args() As Object)
            Add(If(args.Length = 0, format, String.Format(format, args)))
        End Sub

        ''' <summary>All messages, one a line; "" when there is none.</summary>
        Public ReadOnly Property Text As String
            Get
                Return String.Join(vbCrLf, Me)
            End Get
        End Property

    End Class

End Namespace
