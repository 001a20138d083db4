<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class vListViewSelect
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.VBlatt1 = New Editor.vBlatt
        Me.SuspendLayout()
        '
        'VBlatt1
        '
        Me.VBlatt1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VBlatt1.Location = New System.Drawing.Point(0, 0)
        Me.VBlatt1.Margin = New System.Windows.Forms.Padding(0)
        Me.VBlatt1.Name = "VBlatt1"
        Me.VBlatt1.Size = New System.Drawing.Size(218, 358)
        Me.VBlatt1.TabIndex = 0
        '
        'vListViewSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.VBlatt1)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "vListViewSelect"
        Me.Size = New System.Drawing.Size(218, 358)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents VBlatt1 As Editor.vBlatt

End Class
