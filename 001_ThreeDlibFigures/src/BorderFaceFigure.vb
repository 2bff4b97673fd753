' A figure drawn as its borders (black lines of LineWidth) and/or its faces (in Color).
Public MustInherit Class BorderFaceFigure
    Inherits Figure

    ''' <summary>
    ''' Read by each figure's Draw: when set, the outline is drawn in black at LineWidth, whatever
    ''' IsFaces is.
    ''' </summary>
    Private _IsBorders As Boolean
    Private _IsFaces As Boolean
    Private _LineWidth As Double

    ''' <summary>
    ''' The colour and name go to Figure first, then the three flags are stored through their
    ''' properties.
    ''' </summary>
    Protected Sub New(ByVal clr As Drawing.Color, ByVal isBorders As Boolean, ByVal isFaces As Boolean,
                      ByVal lineWidth As Double, ByVal Name As String)
        MyBase.New(clr, Name)
        Me.IsBorders = isBorders
        Me.IsFaces = isFaces
        Me.LineWidth = lineWidth
    End Sub

    Public Property IsBorders() As Boolean
        Get
            Return _IsBorders
        End Get
        Set(ByVal value As Boolean)
            _IsBorders = value
        End Set
    End Property
    Public Property IsFaces() As Boolean
        Get
            Return _IsFaces
        End Get
        Set(ByVal value As Boolean)
            _IsFaces = value
        End Set
    End Property
    ''' <summary>
    ''' Draw passes this value through CSng to GL.LineWidth, and sets the width back to 1 once the
    ''' borders are done.
    ''' </summary>
    Public Property LineWidth() As Double
        Get
            Return _LineWidth
        End Get
        Set(ByVal value As Double)
            _LineWidth = value
        End Set
    End Property
End Class
