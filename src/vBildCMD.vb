' Image button that lets the user pick a bitmap file for the active item of a linked vListView's
' list, then refreshes the list view and the map and marks the project as needing a save. init or
' init2 must be called first to link the list view and set the tooltip; init2 also makes the
' button fill the item's second bitmap name instead of the first.
Option Strict On
Option Explicit On
Public Class vBildCMD

    Private m_Liste As vListe
    Private m_ListView As vListView
    Private bSecond As Boolean = False
    Sub SetImage()

        CMDBild.Image = OpenImage

    End Sub
    Sub init(ByRef ListeView As vListView, ByVal sTooltip As String)

        ' The tooltip appears after 1 s, stays for 5 s, reappears after 0.5 s when moving between
        ' controls, and shows even while the form is inactive.
        ToolTip1.SetToolTip(CMDBild, sTooltip)
        ToolTip1.AutoPopDelay = 5000
        ToolTip1.InitialDelay = 1000
        ToolTip1.ReshowDelay = 500
        ToolTip1.Active = True
        ToolTip1.ShowAlways = True
        m_ListView = ListeView
        m_Liste = ListeView.Liste

    End Sub
    Sub init2(ByRef ListeView As vListView, ByVal sTooltip As String)

        ToolTip1.SetToolTip(CMDBild, sTooltip)
        ToolTip1.AutoPopDelay = 5000
        ToolTip1.InitialDelay = 1000
        ToolTip1.ReshowDelay = 500
        ToolTip1.Active = True
        ToolTip1.ShowAlways = True
        m_ListView = ListeView
        m_Liste = ListeView.Liste
        bSecond = True
    End Sub
    Private Sub CMDBild_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMDBild.Click
        ' Nothing happens until a list is linked and has an active item; that item must be a
        ' vInterface.vEditItem, or CType throws.
        If m_Liste Is Nothing Then Exit Sub
        If m_Liste.ActivItem Is Nothing Then Exit Sub


        Dim aktivItem As vInterface.vEditItem = CType(m_Liste.ActivItem, vInterface.vEditItem)
        If bSecond = False Then
            Dim sFilePath As String
            If getBitmapFile("Load Bitmap ", sFilePath, "Textures") = True Then
                ' Lets pending window messages run, such as the repaint after the file dialog
                ' closes, before the progress form appears.
                DoEvents()
                Dim frm As New FRMLoading
                frm.init("Load", 2)
                frm.Show()
                frm.Pro("Load Bitmap... ", 1)
                aktivItem.vBitmapFileName = sFilePath
                frm.Beenden()
                DoEvents()
                m_ListView.vRefresh()
                vEineMap.vRefresh()
                Projekt.bHaveToSave()
            End If

        Else
            Dim sFilePath As String
            If getBitmapFile("Load Bitmap ", sFilePath, "Textures") = True Then
                DoEvents()
                Dim frm As New FRMLoading
                frm.init("Load", 2)
                frm.Show()
                frm.Pro("Load Bitmap... ", 1)
                aktivItem.vBitmapFileName2 = sFilePath
                frm.Beenden()
                DoEvents()
                m_ListView.vRefresh()
                vEineMap.vRefresh()
                Projekt.bHaveToSave()
            End If
        End If
    End Sub
End Class
