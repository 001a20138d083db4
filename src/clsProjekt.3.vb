Partial Public Class clsProjekt

    Public Function PictureOverlaysAnlegen(ByRef overlay As clsPictureOverlay, ByVal x As Single, ByVal y As Single, ByVal zoom As Single, ByVal winkel As Integer, ByVal bRight As Boolean) As clsPictureOverlay
        Return Nothing
    End Function

    Public Function TextOverlaysAnlegen(ByRef overlay As clsTextOverlay, ByVal x As Single, ByVal y As Single, ByVal zoom As Single, ByVal winkel As Integer, ByVal bRight As Boolean) As clsTextOverlay
        Return Nothing
    End Function

    Public Sub TextOverlaysAnpassen(ByRef text As vItem, ByRef layer As clsLayer)
    End Sub

    Public Function SelectedHexAnlegen(ByRef hex As clsHex, ByVal bRight As Boolean) As Boolean
        Return False
    End Function

    Public Sub EditBitmapFromSelectedHex(ByVal bHexsides As Boolean, ByVal bRoads As Boolean, ByVal bSecondaryRoads As Boolean, ByVal bCenterdots As Boolean, ByVal bHexgrid As Boolean)
    End Sub

    Public Sub EditPictureFromOverlay(ByRef picture As vItem)
    End Sub

End Class
