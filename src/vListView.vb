''' <summary>
''' Shows a vListe in a vBlatt, one entry per row drawn by the item itself, with the name box on
''' top and the buttons New, Delete, Up and Down below. A click makes an entry the active item of
''' the list. What New and Delete mean for the map is left to the handlers of the events.
''' </summary>
Public Class vListView

    Public Event vActivChanged(ByRef ev As vItem)
    Public Event vActivNew(ByRef ev As vItem)
    Public Event vNoActivNew()
    Public Event vActivDelete(ByRef ev As vItem, ByRef bOkDelete As Boolean)
    Public Event vUpDown_Changed()

    ''' <summary>
    ''' Set by vBreite.init and init2; SetConectedControls shows the active item's widths there.
    ''' </summary>
    Public m_vBreite As vBreite
    Public m_vBreite2 As vBreite

    ''' <summary>
    ''' True for lists whose names come from elsewhere (pictures, texts): the name box then renames
    ''' nothing.
    ''' </summary>
    Public bEigenesNamensHandling As Boolean = False

    Private m_Liste As vListe
    ''' <summary>
    ''' Only picture lists get an image (the open button's): their New loads a file instead of
    ''' copying the active item.
    ''' </summary>
    Private m_Image As Image
    ''' <summary>
    ''' Keeps TXTName_TextChanged from renaming while the name box only shows the active item.
    ''' </summary>
    Private bOnEvent As Boolean = False

    Public ReadOnly Property Liste() As vListe
        Get
            Return m_Liste
        End Get
    End Property

    Public Sub init(ByRef liste As vListe, ByVal image As Image)
        m_Liste = liste
        m_Image = image
        CMDNew.Image = image
        VBlatt1.init(m_Liste.g)
        vRefresh()
        ScrollToActiv()
    End Sub

    ''' <summary>
    ''' Puts the active item's widths into the registered vBreite controls without writing them
    ''' back. Items that are no vEditItem (pictures) have nothing to show.
    ''' </summary>
    Public Sub SetConectedControls()
        If m_Liste Is Nothing Then Exit Sub
        If Not TypeOf m_Liste.ActivItem Is vInterface.vEditItem Then Exit Sub
        Dim vEdIt As vInterface.vEditItem = CType(m_Liste.ActivItem, vInterface.vEditItem)
        If Not m_vBreite Is Nothing Then m_vBreite.ShowBreite(vEdIt.vBreite)
        If Not m_vBreite2 Is Nothing Then m_vBreite2.ShowBreite(vEdIt.vBreite2)
    End Sub

    ''' <summary>
    ''' Lays the rows out again for the current width, shows the active item's name and repaints.
    ''' Callers use it after they changed the list or an item's look.
    ''' </summary>
    Public Sub vRefresh()
        If m_Liste Is Nothing Then Exit Sub
        Dim sz As Size = m_Liste.MeasureListe(VBlatt1.Panel1.ClientSize.Width - 5)
        ' With a vertical scroll bar the rows get narrower, so they are measured once more.
        If sz.Height > VBlatt1.Panel1.ClientSize.Height Then
            sz = m_Liste.MeasureListe(VBlatt1.Panel1.ClientSize.Width - 5 - SystemInformation.VerticalScrollBarWidth)
        End If
        VBlatt1.PicBox.Size = sz

        ' Lists that name their items themselves show the name without taking typing.
        TXTName.ReadOnly = bEigenesNamensHandling
        Dim sName As String = ""
        If Not m_Liste.ActivItem Is Nothing Then sName = m_Liste.ActivItem.sName
        If TXTName.Text <> sName Then
            bOnEvent = True
            TXTName.Text = sName
            bOnEvent = False
        End If
        VBlatt1.PicBox.Invalidate()
    End Sub

    ''' <summary>
    ''' Selects an item clicked on the map. Nothing and items of other lists (the shared "none"
    ''' hexside or road) are ignored. Raises no event, so no handler is called back.
    ''' </summary>
    Public Sub hitItem(ByRef v As vItem)
        If m_Liste Is Nothing OrElse v Is Nothing Then Exit Sub
        If Not m_Liste.Contains(v) Then Exit Sub
        m_Liste.hitItem(v)
        vRefresh()
        SetConectedControls()
        ScrollToActiv()
    End Sub

    Public Sub ScrollToActiv()
        If m_Liste Is Nothing Then Exit Sub
        Dim re As New Rectangle(0, VBlatt1.Panel1.AutoScrollPosition.Y, VBlatt1.Panel1.ClientSize.Width, VBlatt1.Panel1.ClientSize.Height)
        Dim y As Integer = m_Liste.nActivScrollPos(re)
        If y <> 0 Then VBlatt1.Panel1.AutoScrollPosition = New Point(0, y)
    End Sub

#Region "Events"

    Private Sub VBlatt1_MouseDown(ByVal e As System.Windows.Forms.MouseEventArgs, ByRef v As vItem) Handles VBlatt1.MouseDown
        If v Is Nothing Then Exit Sub
        m_Liste.hitItem(v)
        vRefresh()
        SetConectedControls()
        RaiseEvent vActivChanged(v)
    End Sub

    ''' <summary>
    ''' Copies the active item, which joins the list as the active one, and raises vActivNew with
    ''' it. Without an active item, and in picture lists, vNoActivNew lets the handler make the
    ''' first item or load a bitmap.
    ''' </summary>
    Private Sub CMDNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMDNew.Click
        If m_Liste Is Nothing Then Exit Sub
        Dim n As Integer = m_Liste.Count
        If m_Image Is Nothing AndAlso Not m_Liste.ActivItem Is Nothing Then
            m_Liste.NewItem()
            RaiseEvent vActivNew(m_Liste.ActivItem)
        Else
            RaiseEvent vNoActivNew()
        End If
        If m_Liste.Count <> n Then Projekt.bHaveToSave()
        vRefresh()
        SetConectedControls()
        ScrollToActiv()
    End Sub

    ''' <summary>
    ''' The active item is removed only when the handler of vActivDelete set bOkDelete.
    ''' </summary>
    Private Sub CMDDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMDDelete.Click
        If m_Liste Is Nothing OrElse m_Liste.ActivItem Is Nothing Then Exit Sub
        Dim bOkDelete As Boolean = False
        RaiseEvent vActivDelete(m_Liste.ActivItem, bOkDelete)
        If bOkDelete Then
            m_Liste.DeleteItem()
            Projekt.bHaveToSave()
        End If
        vRefresh()
        SetConectedControls()
        ScrollToActiv()
    End Sub

    Private Sub CMDUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMDUp.Click
        UpDown(1)
    End Sub

    Private Sub CMDDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMDDown.Click
        UpDown(-1)
    End Sub

    ''' <summary>
    ''' 1 moves the active item one row up, -1 one row down; at the end already reached nothing
    ''' happens.
    ''' </summary>
    Private Sub UpDown(ByVal value As Integer)
        If m_Liste Is Nothing OrElse m_Liste.ActivItem Is Nothing Then Exit Sub
        If m_Liste.UpDownList(value) Then
            Projekt.bHaveToSave()
            vRefresh()
            ScrollToActiv()
            RaiseEvent vUpDown_Changed()
        End If
    End Sub

    Private Sub TXTName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXTName.TextChanged
        If bOnEvent Or bEigenesNamensHandling Then Exit Sub
        If m_Liste Is Nothing OrElse m_Liste.ActivItem Is Nothing Then Exit Sub
        m_Liste.ActivItem.sName = TXTName.Text
        Projekt.bHaveToSave()
        vRefresh()
    End Sub

    ''' <summary>
    ''' Other lists (the terrain choice of "Edit selected Hex") lay out the same items, so the rows
    ''' are laid out again whenever the list is shown or resized.
    ''' </summary>
    Private Sub vListView_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged, Me.Resize
        If Visible Then vRefresh()
    End Sub

#End Region

End Class
