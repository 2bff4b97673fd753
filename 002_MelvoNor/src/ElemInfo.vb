''' <summary>
''' One soil block of a geology export: the material and name from its "#material;name" line and
''' the corner points from the lines after it.
''' </summary>
Public Class ElemInfo
    Public Property MaterialName As String
    Public Property ElementName As String
    Public Property Points As New List(Of PointInfo)
    ''' <summary>
    ''' The corners of the block's outline: 4 for a box ("G"), 3 for a prism ("T"). The adaptive
    ''' family named with this number is placed for it.
    ''' </summary>
    Public ReadOnly Property BasePointsCount As Integer
        Get
            Return Points.Count
        End Get
    End Property
End Class

''' <summary>
''' A corner of a soil block, in millimetres: its place in plan and its bottom and top elevations.
''' </summary>
Public Class PointInfo
    Public Property X As Double
    Public Property Y As Double
    Public Property ZelevationBottom As Double
    Public Property ZelevationTop As Double
End Class
