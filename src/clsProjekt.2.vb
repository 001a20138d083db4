Partial Public Class clsProjekt

    Public Sub TerrainAnlegen(ByRef hex As clsHex, ByVal bRight As Boolean)
    End Sub

    Public Function HexseiteAnlegen(ByRef hex As clsHex, ByVal Seite As HEX_Side, ByVal bRight As Boolean) As Boolean
        Return False
    End Function

    Public Function StreetAnlegen(ByRef hex As clsHex, ByVal Seite As HEX_Side, ByVal bRight As Boolean) As Boolean
        Return False
    End Function

End Class
