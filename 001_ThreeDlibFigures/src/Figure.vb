Imports OpenTK.Graphics

' A figure of the 3D soil mass: its name and colour, the soil element (ИГЭ) it belongs to, and
' how its outline is drawn. Each kind of figure draws itself with OpenTK's GL calls.
Public MustInherit Class Figure

    Private _Name As String
    Private _Ige As String
    Private _IgeName As String
    Private _Color As Color4
    Private _IsEnable As Boolean = True
    Private _Ibor As Integer

    ' Set by each figure's constructor from Init: False when its points do not make a figure.
    Protected isValid_ As Boolean

    ' Section number of the figure (0 when none).
    Public isrez As Short

    Protected Sub New(ByVal clr As Drawing.Color, ByVal Name As String)
        Me.Color = CType(clr, Color4)
        Me.Name = Name
    End Sub

    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property
    ' Soil element the figure belongs to, e.g. " 3+" (number, then "+" shown or "-" hidden).
    Public Property Ige() As String
        Get
            Return _Ige
        End Get
        Set(ByVal value As String)
            _Ige = value
        End Set
    End Property
    Public Property IgeName() As String
        Get
            Return _IgeName
        End Get
        Set(ByVal value As String)
            _IgeName = value
        End Set
    End Property
    Public Property Color() As Color4
        Get
            Return _Color
        End Get
        Set(ByVal value As Color4)
            _Color = value
        End Set
    End Property
    ' A disabled figure is not drawn.
    Public Property IsEnable() As Boolean
        Get
            Return _IsEnable
        End Get
        Set(ByVal value As Boolean)
            _IsEnable = value
        End Set
    End Property
    ' 0: every edge is outlined; 1: only the edges that show the figure's outline in projection.
    Public Property Ibor() As Integer
        Get
            Return _Ibor
        End Get
        Set(ByVal value As Integer)
            _Ibor = value
        End Set
    End Property

    Public MustOverride Sub Draw()
    Protected MustOverride Function Init() As Boolean
End Class
