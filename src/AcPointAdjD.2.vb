''' <summary>
''' Holds the values of one point adjustment line, and each property simply reads or writes its own
''' private field with no checks, conversion or derived values. Its DocumentNo, JobNo, Counter,
''' PlusMinus, AdjustmentType and audit fields have the same names as fields on AcPointAdjM. Strings
''' start as Nothing, ItemNo and the Double fields start at 0, and the Date fields start at
''' Date.MinValue until a caller assigns them.
''' </summary>
Public Class AcPointAdjD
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
    ''' ItemNo is an Int32 and defaults to 0, so a line that was never numbered cannot be told apart
    ''' from one numbered 0.
    ''' </summary>
    Private FItemNo As Int32
    Public Property ItemNo() As Int32
        Get
            Return Me.FItemNo
        End Get
        Set(ByVal value As Int32)
            Me.FItemNo = value
        End Set
    End Property

    ''' <summary>
    ''' Point is a Double with no sign or range rule, so fractional and negative amounts are both
    ''' accepted as they are.
    ''' </summary>
    Private FPoint As Double
    Public Property Point() As Double
        Get
            Return Me.FPoint
        End Get
        Set(ByVal value As Double)
            Me.FPoint = value
        End Set
    End Property

    Private FNotes As String
    Public Property Notes() As String
        Get
            Return Me.FNotes
        End Get
        Set(ByVal value As String)
            Me.FNotes = value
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

    Private FJobNo As String
    Public Property JobNo() As String
        Get
            Return Me.FJobNo
        End Get
        Set(ByVal value As String)
            Me.FJobNo = value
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

    Private FCardID As String
    Public Property CardID() As String
        Get
            Return Me.FCardID
        End Get
        Set(ByVal value As String)
            Me.FCardID = value
        End Set
    End Property

    ''' <summary>
    ''' Counter is kept as text, not as a number, so it compares and sorts as a string.
    ''' </summary>
    Private FCounter As String
    Public Property Counter() As String
        Get
            Return Me.FCounter
        End Get
        Set(ByVal value As String)
            Me.FCounter = value
        End Set
    End Property

    Private FPointMethod As String
    Public Property PointMethod() As String
        Get
            Return Me.FPointMethod
        End Get
        Set(ByVal value As String)
            Me.FPointMethod = value
        End Set
    End Property

    ''' <summary>
    ''' PlusMinus is free text, and nothing here ties it to AcPointAdjM.enumAdjustmentType or checks
    ''' that it agrees with the sign of Point.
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

    ''' <summary>
    ''' BalancePoint is stored on its own, and setting Point does not recalculate it, so the caller
    ''' must keep the two consistent.
    ''' </summary>
    Private FBalancePoint As Double
    Public Property BalancePoint() As Double
        Get
            Return Me.FBalancePoint
        End Get
        Set(ByVal value As Double)
            Me.FBalancePoint = value
        End Set
    End Property

    Private FMemberNumber As String
    Public Property MemberNumber() As String
        Get
            Return Me.FMemberNumber
        End Get
        Set(ByVal value As String)
            Me.FMemberNumber = value
        End Set
    End Property


End Class
