<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class vListView
    Inherits System.Windows.Forms.UserControl

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TXTName = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        Me.TXTName.Location = New System.Drawing.Point(0, 0)
        Me.TXTName.Name = "TXTName"
        Me.Controls.Add(Me.TXTName)
        Me.Name = "vListView"
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents TXTName As System.Windows.Forms.TextBox
End Class
