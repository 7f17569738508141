''' <summary>
''' Plain property holders for member point adjustments, with no logic of their own. AcPointAdjD is
''' one numbered line (ItemNo) of a document, with card, member, point and running balance fields.
''' AcPointAdjM is the document header, with its plus, minus and overall point totals. The two share
''' DocumentNo, JobNo and Counter as fields.
''' </summary>
Public Class AcPointAdjD
    Public Property DocumentNo As String
    Public Property ItemNo As Integer
    Public Property Point As Double
    Public Property Notes As String
    Public Property CreateBy As String
    Public Property CreateDate As Date
    Public Property EditBy As String
    Public Property EditDate As Date
    Public Property JobNo As String
    Public Property AdjustmentType As String
    Public Property CardID As String
    Public Property Counter As String
    Public Property PointMethod As String
    Public Property PlusMinus As String
    Public Property BalancePoint As Double
    Public Property MemberNumber As String
End Class
Public Class AcPointAdjM
    ''' <summary>
    ''' Starts at 1, so the default value 0 is neither ADD nor MINUS; the AdjustmentType properties
    ''' themselves are Strings, not this enum.
    ''' </summary>
    Public Enum enumAdjustmentType
        ADD = 1
        MINUS = 2
    End Enum
    Public Property DocumentNo As String
    Public Property DocumentDate As Date
    Public Property Remark As String
    Public Property TotalPoint As Double
    Public Property JobNo As String
    Public Property Counter As String
    Public Property CreateBy As String
    Public Property CreateDate As Date
    Public Property EditBy As String
    Public Property EditDate As Date
    Public Property PlusMinus As String
    Public Property AdjustmentType As String
    Public Property TotalPlusPoint As Double
    Public Property TotalMinusPoint As Double
    Public Property TrxDate As Date
End Class
