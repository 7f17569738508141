' Stands in for the maker's SmartAccLibrary, which can't be had: SmartLib, the MDI window helpers and the
' date helper that the program calls.
Namespace Global.SmartAccLibrary

    Public NotInheritable Class SmartLib

        ''' <summary>Shows child inside parent as an MDI child, in front.</summary>
        Public Shared Sub CallMDI(ByVal parent As Form, ByVal child As Form)
            child.MdiParent = parent
            child.Show()
            child.Activate()
        End Sub

        ''' <summary>Closes every MDI child of parent.</summary>
        Public Shared Sub CloseAllMDI(ByVal parent As Form)
            For Each child As Form In parent.MdiChildren
                child.Close()
            Next
        End Sub

        ''' <summary>The beginning of the month: the first day of the month of value.</summary>
        Public Shared Function SmartBOMDate(ByVal value As Date) As Date
            Return New Date(value.Year, value.Month, 1)
        End Function

    End Class

End Namespace
