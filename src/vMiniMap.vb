''' <summary>
''' Shows the whole project map shrunk into the picture box Pic and lets a click centre the main map
''' at that point. update_Karte renders the map once into the cached bitmap m_Bild, which Pic_Paint
''' copies to the screen and which a resize rebuilds. Pic_MouseDown undoes the same fit by
''' recomputing the scale from m_Bild's size and the map's MaxPoint, so the bitmap must be rebuilt
''' whenever either of them changes.
''' </summary>
Public Class vMiniMap
    ''' <summary>
    ''' Cached render with Pic's client size at build time; Nothing means there is nothing to show
    ''' or click.
    ''' </summary>
    Dim m_Bild As Bitmap
    Dim cliprec As RectangleF
    Private Sub VMiniMap_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        If m_Bild IsNot Nothing Then m_Bild.Dispose()
        update_Karte()
    End Sub
    ''' <summary>
    ''' Draws the whole map into m_Bild, fitted and centred the way Pic_MouseDown reads a click;
    ''' with no map the bitmap is dropped and the box shows white.
    ''' </summary>
    Public Sub update_Karte()
        ' A Bitmap cannot have zero width or height, so a collapsed box also leaves m_Bild empty.
        If Projekt Is Nothing Or Pic.ClientSize.Width < 1 Or Pic.ClientSize.Height < 1 Then
            m_Bild = Nothing
            Pic.Invalidate()
            Exit Sub
        End If
        Dim posX, posY As Single
        ' A 200 by 100 map in a 100 by 100 box gives z = min(0.5, 1) = 0.5, posX = 0 and posY =
        ' (100 - 50) / 2 = 25, leaving white bands above and below.
        Dim z As Single = ZoomDiesAuf(Projekt.MaxPoint.X, Projekt.MaxPoint.Y, Pic.ClientSize.Width, Pic.ClientSize.Height, posX, posY)
        m_Bild = New Bitmap(Pic.ClientSize.Width, Pic.ClientSize.Height)
        Dim g As Graphics = Graphics.FromImage(m_Bild)
        g.Clear(Color.White)
        g.TranslateTransform(posX, posY)
        g.ScaleTransform(z, z)
        Projekt.Draw(g)
        g.Dispose()
        Pic.Invalidate()
    End Sub
    Private Sub Pic_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Pic.Paint
        If Projekt Is Nothing Then e.Graphics.FillRectangle(Brushes.White, Pic.ClientRectangle) : Exit Sub

        If m_Bild Is Nothing Then Exit Sub
        e.Graphics.DrawImage(m_Bild, 0, 0, m_Bild.Width, m_Bild.Height)
    End Sub

    Private Sub Pic_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pic.MouseDown
        If m_Bild Is Nothing Then Exit Sub

        Dim maxX As Single = Projekt.MaxPoint.X
        Dim maxY As Single = Projekt.MaxPoint.Y

        Dim Faktor As Single = Math.Min(m_Bild.Width / maxX, m_Bild.Height / maxY)

        ' Clicks in the white bands are ignored; in the example above, any y below 25 or above 75.
        If e.X < (m_Bild.Width - maxX * Faktor) / 2 Or _
            e.Y < (m_Bild.Height - maxY * Faktor) / 2 Then Exit Sub
        If e.X > (m_Bild.Width - maxX * Faktor) / 2 + maxX * Faktor Or _
            e.Y > (m_Bild.Height - maxY * Faktor) / 2 + maxY * Faktor Then Exit Sub

        ' Shift to the map's corner, then divide by the scale: a click at (50, 50) becomes (50,
        ' 25), which is map point (100, 50).
        Dim p_X As Double = e.X - (m_Bild.Width - maxX * Faktor) / 2
        Dim p_y As Double = e.Y - (m_Bild.Height - maxY * Faktor) / 2

        p_X *= 1 / Faktor
        p_y *= 1 / Faktor

        vEineMap.CenterMapOnHex(sherlock_hex(Nothing, p_X, p_y, 1))
        MakeHelp("Minimap")
    End Sub

    ''' <summary>
    ''' ZoomFaktor um das zu zoomen.
    ''' </summary>
    ''' <param name="posX">Neue X Koordinate</param>
    ''' <param name="posY">Neue Y Koordinate</param>
    Public Function ZoomDiesAuf(ByVal wDies As Single, _
                                ByVal hDies As Single, _
                                ByVal wAuf As Single, _
                                ByVal hAuf As Single, _
                                ByRef posX As Single, _
                                ByRef posY As Single) As Single
        Dim z As Single = Math.Min(wAuf / (wDies), hAuf / (hDies))
        posX = (wAuf - (wDies) * z) / 2
        posY = (hAuf - (hDies) * z) / 2
        Return z
    End Function

    Public Function ZoomDiesAuf(ByVal wDies As Single, _
                                ByVal hDies As Single, _
                                ByVal wAuf As Single, _
                                ByVal hAuf As Single) As Single

        Return Math.Min(wAuf / wDies, hAuf / hDies)

    End Function

End Class
