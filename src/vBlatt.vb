' User control that paints one vItem into PicBox and reports mouse presses together with the item
' that was hit.
Option Strict On
Option Explicit On
Public Class vBlatt

    Event MouseDown(ByVal e As System.Windows.Forms.MouseEventArgs, ByRef v As vItem)


    Private bOnUpdate As Boolean = True
    ''' <summary>
    ''' Starts True, so Paint and MouseDown are ignored until init supplies an item.
    ''' </summary>
    Private bOnLoad As Boolean = True
    Private bOnEvent As Boolean = False
    Private m_Item As vItem

    ''' <summary>
    ''' Can be called again to swap the shown item.
    ''' </summary>
    Sub init(ByRef _Item As vItem)
        m_Item = _Item
        bOnUpdate = True
        bOnLoad = False
        ' Forces a repaint with the new item.
        PicBox.Invalidate()

    End Sub
    Private Sub PicBox_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PicBox.Paint

        If bOnLoad = True Then Exit Sub
        If bOnUpdate = True And Not m_Item Is Nothing Then bOnUpdate = False
        m_Item.Draw(e.Graphics)

    End Sub

    ''' <summary>
    ''' Passes the click on with the item under the mouse, or Nothing where there is none.
    ''' </summary>
    Private Sub PicBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicBox.MouseDown
        If bOnLoad = True Then Exit Sub
        RaiseEvent MouseDown(e, m_Item.SherlockItem(e.X, e.Y))
    End Sub

End Class
