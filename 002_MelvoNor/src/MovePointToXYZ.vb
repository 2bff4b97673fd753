Imports Autodesk.Revit.DB

Partial Public Class NextSampleCommand

    ''' <summary>
    ''' Moves an adaptive placement point to a corner of the export. x and y are millimetres in the
    ''' export's view and are shifted by dxgr and dygr (the export's offset plus the insertion
    ''' point typed in zast1); z is an elevation in millimetres. The model takes feet.
    ''' </summary>
    Private Sub MovePointToXYZ(doc As Document, pointId As ElementId, x As Double, y As Double, z As Double)
        Dim point As ReferencePoint = TryCast(doc.GetElement(pointId), ReferencePoint)
        point.Position = New XYZ((x + dxgr) / _foot_to_mm, (y + dygr) / _foot_to_mm, z / _foot_to_mm)
    End Sub

End Class
