Imports System.Reflection

' Every test here uses the one X display and the program's shared modules: run them one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The main form as My.Application starts it: the command line holds args, as Run sets it from
''' Main's arguments, and the default instance My.Forms.FRMMain is shown, so FRMMain_Load runs and
''' opens a map given there. Dispose closes it without the save question.
''' </summary>
Public Class MainFormStart
    Implements IDisposable

    Public ReadOnly Form As FRMMain

    Public Sub New(ParamArray ByVal args() As String)
        GetType(ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", BindingFlags.NonPublic Or BindingFlags.Instance) _
            .SetValue(Global.Editor.My.MyProject.Application, New ObjectModel.ReadOnlyCollection(Of String)(args), Nothing)
        [Global].Projekt = Nothing
        Form = Global.Editor.My.MyProject.Forms.FRMMain
        Form.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' File > New with the dialog answered: a map of that many columns and rows.
    ''' </summary>
    Public Sub NeueKarte(ByVal nSpalten As Integer, ByVal nZeilen As Integer)
        Antworte(Of FRMneu)(Sub(f)
                                f.NUD_Spalten.Value = nSpalten
                                f.NUD_Zeilen.Value = nZeilen
                                f.CMDNewMap.PerformClick()
                            End Sub)
        Form.NewToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' A press and release of the mouse button at p on the map picture, as vMap gets them.
    ''' </summary>
    Public Sub Klick(ByVal p As PointF, Optional ByVal button As MouseButtons = MouseButtons.Left)
        Dim e As New MouseEventArgs(button, 1, CInt(p.X), CInt(p.Y), 0)
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Form.VMap1.Bild1, New Object() {e})
        GetType(Control).GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Form.VMap1.Bild1, New Object() {e})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
    End Sub
End Class
