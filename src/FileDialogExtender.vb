Imports System.Runtime.InteropServices

''' <summary>
''' Switches the file list of the program's open-file dialog to the view given at creation. The
''' main form passes every message to WndProc; while Enabled, the idle message of a modal dialog
''' whose window holds a shell view sends that view the command. Under Mono the dialogs are
''' forms of its own with no shell view, so nothing is sent there.
''' </summary>
Public Class FileDialogExtender

    Public Enabled As Boolean
    Private m_View As DialogViewTypes
    ''' <summary>
    ''' The dialog whose view was set already: it is set once, so the user can still change it.
    ''' </summary>
    Private m_Dialog As IntPtr

    Private Const WM_COMMAND As Integer = &H111
    Private Const WM_ENTERIDLE As Integer = &H121
    Private Const MSGF_DIALOGBOX As Integer = 0

    <DllImport("user32.dll", CharSet:=CharSet.Auto)>
    Private Shared Function FindWindowEx(ByVal hwndParent As IntPtr, ByVal hwndChildAfter As IntPtr, ByVal lpszClass As String, ByVal lpszWindow As String) As IntPtr
    End Function

    <DllImport("user32.dll", CharSet:=CharSet.Auto)>
    Private Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    End Function

    Public Sub New(ByVal view As DialogViewTypes, ByVal bEnabled As Boolean)
        m_View = view
        Enabled = bEnabled
    End Sub

    Public Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If Not Enabled OrElse m.Msg <> WM_ENTERIDLE OrElse m.WParam.ToInt32() <> MSGF_DIALOGBOX Then Exit Sub
        ' LParam is the dialog. A window of the program itself, as every dialog under Mono, has no
        ' shell view.
        If m.LParam = m_Dialog OrElse Control.FromHandle(m.LParam) IsNot Nothing Then Exit Sub
        Dim shellView As IntPtr = FindWindowEx(m.LParam, IntPtr.Zero, "SHELLDLL_DefView", Nothing)
        If shellView = IntPtr.Zero Then Exit Sub
        SendMessage(shellView, WM_COMMAND, New IntPtr(CInt(m_View)), IntPtr.Zero)
        m_Dialog = m.LParam
    End Sub

End Class
