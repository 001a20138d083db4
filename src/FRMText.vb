''' <summary>
''' Edits one text item in a dialog. init copies the item's text, font, color and alignment into the
''' text box and the color and font pickers, and uses the first terrain's color as the box
''' background. Color, font and alignment changes are written to the item at once. The typed text is
''' copied back only when OK is pressed, which also sets bok so the caller can tell OK from Cancel.
''' The buttons and pickers hand focus back to the text box, and the selection is saved on LostFocus
''' and restored on GotFocus so the caret keeps its place.
''' </summary>
Public Class FRMText
    Dim m_txt As clsText
    Public bok As Boolean
    Public bSelectAll As Boolean
    Dim bonload As Boolean = True

    Dim nPos As Integer
    Dim nLength As Integer

    ''' <summary>
    ''' Must run before the form is shown, because every handler reads m_txt. Resetting bonload
    ''' makes the next GotFocus of the text box apply the starting selection instead of restoring a
    ''' saved one.
    ''' </summary>
    Sub init(ByRef v As vItem, Optional ByVal _bSelectAll As Boolean = False)
        bSelectAll = _bSelectAll
        bok = False
        bonload = True

        m_txt = v
        TextBox.Text = m_txt.sName
        TextBox.Font = m_txt.vFont
        TextBox.BackColor = CType(Projekt.tTerrain(0), clsTerrain).vColor
        TextBox.ForeColor = m_txt.vColor
        VFarbCMD1.Farbe = m_txt.vColor
        VFont1.Schriftart = m_txt.vFont
        ' A Format value other than these three leaves the text box alignment unchanged.
        Select Case m_txt.Format
            Case StringAlignment.Near
                TextBox.TextAlign = HorizontalAlignment.Left
            Case StringAlignment.Center
                TextBox.TextAlign = HorizontalAlignment.Center
            Case StringAlignment.Far
                TextBox.TextAlign = HorizontalAlignment.Right
        End Select
    End Sub

    Private Sub CMDok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMDOk.Click
        bok = True
        m_txt.sName = TextBox.Text
        ' Blank or whitespace-only input is replaced with a placeholder, so the item never keeps
        ' an empty name after OK.
        If Trim(m_txt.sName) = "" Then m_txt.sName = "empty text"
        Me.Close()
    End Sub

    Private Sub CMDCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMDCancel.Click
        bok = False
        Me.Close()
    End Sub

    Private Sub VFarbCMD1_CMDFarbeClick() Handles VFarbCMD1.CMDFarbeClick
        m_txt.vColor = VFarbCMD1.Farbe
        TextBox.ForeColor = VFarbCMD1.Farbe
        TextBox.Focus()
    End Sub

    Private Sub VFont1_Font_Changed() Handles VFont1.Font_Changed
        m_txt.vFont = VFont1.Schriftart
        TextBox.Font = VFont1.Schriftart
        TextBox.Focus()
    End Sub

    Private Sub CMDLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMDLeft.Click
        m_txt.Format = StringAlignment.Near
        TextBox.TextAlign = HorizontalAlignment.Left
        TextBox.Focus()
    End Sub

    Private Sub CMDCenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMDCenter.Click
        m_txt.Format = StringAlignment.Center
        TextBox.TextAlign = HorizontalAlignment.Center
        TextBox.Focus()
    End Sub

    Private Sub CMDRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMDRight.Click
        m_txt.Format = StringAlignment.Far
        TextBox.TextAlign = HorizontalAlignment.Right
        TextBox.Focus()
    End Sub

    Private Sub FRMText_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Sends focus from the button back to the text box so typing carries on there.
    ''' </summary>
    Private Sub CMDCancel_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMDCancel.GotFocus
        TextBox.Focus()
    End Sub

    Private Sub CMDOk_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMDOk.GotFocus
        TextBox.Focus()
    End Sub

    Private Sub TextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox.GotFocus
        ' On the first focus after init, either everything is selected or the caret goes to the
        ' end of the text, and ScrollToCaret brings that spot into view.
        If bonload Then
            bonload = False
            If bSelectAll Then
                nLength = nPos
                TextBox.SelectAll()
            Else
                TextBox.SelectionStart = TextBox.Text.Length
                TextBox.SelectionLength = 0
                nLength = 0
            End If
            TextBox.ScrollToCaret()


        Else
            ' Later focus returns reuse the selection saved in TextBox_LostFocus, so a saved start
            ' of 3 and length of 2 reselects the same two characters.
            TextBox.SelectionStart = nPos
            TextBox.SelectionLength = nLength

        End If

    End Sub

    ''' <summary>
    ''' Saves the selection so TextBox_GotFocus can restore it when focus comes back from a button
    ''' or picker.
    ''' </summary>
    Private Sub TextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox.LostFocus
        nPos = TextBox.SelectionStart
        nLength = TextBox.SelectionLength


    End Sub
End Class
