Partial Public Class clsProjekt

    Public Sub ClearTheMap()
    End Sub

    Public Sub ClearMap(ByVal Spalten As Integer, ByVal Zeilen As Integer)
    End Sub

    Public Sub KartenGrößeÄndern()
    End Sub

    Public Sub HexGrößeÄndern(ByVal veränderung As Single, ByVal shiftX As Single, ByVal shiftY As Single)
    End Sub

    Public Sub ShiftMap(ByVal Richtung As RichtungType)
    End Sub

End Class
