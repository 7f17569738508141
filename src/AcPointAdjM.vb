''' <summary>
''' Holds the values of a point adjustment document, and each property wraps one private field with
''' no validation or calculation. It has a DocumentDate, a TrxDate and create and edit dates, a
''' single remark, and three separate point totals. The nested enumAdjustmentType gives numeric
''' codes for adding and subtracting, but the AdjustmentType property itself is a String, so the
''' class never converts between them. Unassigned strings stay Nothing, Double totals stay 0, and
''' dates stay Date.MinValue.
''' </summary>
Public Class AcPointAdjM
    Private FDocumentNo As String
    Public Property DocumentNo() As String
        Get
            Return Me.FDocumentNo
        End Get
        Set(ByVal value As String)
            Me.FDocumentNo = value
        End Set
    End Property

    ''' <summary>
    ''' DocumentDate and TrxDate are independent fields, and neither one is filled from the other.
    ''' </summary>
    Private FDocumentDate As Date
    Public Property DocumentDate() As Date
        Get
            Return Me.FDocumentDate
        End Get
        Set(ByVal value As Date)
            Me.FDocumentDate = value
        End Set
    End Property

    Private FRemark As String
    Public Property Remark() As String
        Get
            Return Me.FRemark
        End Get
        Set(ByVal value As String)
            Me.FRemark = value
        End Set
    End Property

    ''' <summary>
    ''' TotalPoint is not computed from TotalPlusPoint and TotalMinusPoint, so any of the three can
    ''' disagree with the others unless the caller sets all of them.
    ''' </summary>
    Private FTotalPoint As Double
    Public Property TotalPoint() As Double
        Get
            Return Me.FTotalPoint
        End Get
        Set(ByVal value As Double)
            Me.FTotalPoint = value
        End Set
    End Property

    Private FJobNo As String
    Public Property JobNo() As String
        Get
            Return Me.FJobNo
        End Get
        Set(ByVal value As String)
            Me.FJobNo = value
        End Set
    End Property

    Private FCounter As String
    Public Property Counter() As String
        Get
            Return Me.FCounter
        End Get
        Set(ByVal value As String)
            Me.FCounter = value
        End Set
    End Property

    Private FCreateBy As String
    Public Property CreateBy() As String
        Get
            Return Me.FCreateBy
        End Get
        Set(ByVal value As String)
            Me.FCreateBy = value
        End Set
    End Property

    Private FCreateDate As Date
    Public Property CreateDate() As Date
        Get
            Return Me.FCreateDate
        End Get
        Set(ByVal value As Date)
            Me.FCreateDate = value
        End Set
    End Property

    Private FEditBy As String
    Public Property EditBy() As String
        Get
            Return Me.FEditBy
        End Get
        Set(ByVal value As String)
            Me.FEditBy = value
        End Set
    End Property

    Private FEditDate As Date
    Public Property EditDate() As Date
        Get
            Return Me.FEditDate
        End Get
        Set(ByVal value As Date)
            Me.FEditDate = value
        End Set
    End Property

    ''' <summary>
    ''' PlusMinus is a string with no link to enumAdjustmentType, so any text is kept as given.
    ''' </summary>
    Private FPlusMinus As String
    Public Property PlusMinus() As String
        Get
            Return Me.FPlusMinus
        End Get
        Set(ByVal value As String)
            Me.FPlusMinus = value
        End Set
    End Property

    Private FAdjustmentType As String
    Public Property AdjustmentType() As String
        Get
            Return Me.FAdjustmentType
        End Get
        Set(ByVal value As String)
            Me.FAdjustmentType = value
        End Set
    End Property

    ''' <summary>
    ''' TotalPlusPoint and TotalMinusPoint are plain Doubles, and nothing here forces them to be
    ''' non-negative.
    ''' </summary>
    Private FTotalPlusPoint As Double
    Public Property TotalPlusPoint() As Double
        Get
            Return Me.FTotalPlusPoint
        End Get
        Set(ByVal value As Double)
            Me.FTotalPlusPoint = value
        End Set
    End Property

    Private FTotalMinusPoint As Double
    Public Property TotalMinusPoint() As Double
        Get
            Return Me.FTotalMinusPoint
        End Get
        Set(ByVal value As Double)
            Me.FTotalMinusPoint = value
        End Set
    End Property

    Private FTrxDate As Date
    Public Property TrxDate() As Date
        Get
            Return Me.FTrxDate
        End Get
        Set(ByVal value As Date)
            Me.FTrxDate = value
        End Set
    End Property

    ''' <summary>
    ''' There is no member for 0, so an enumAdjustmentType variable left at its default value of 0
    ''' matches neither ADD nor MINUS.
    ''' </summary>
    Enum enumAdjustmentType
        ADD = 1
        MINUS = 2
    End Enum


End Class
