<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class vFont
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
        Me.components = New System.ComponentModel.Container
        Me.CMDFont = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'CMDFont
        '
        Me.CMDFont.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMDFont.ImageKey = "(none)"
        Me.CMDFont.Location = New System.Drawing.Point(1, 0)
        Me.CMDFont.Name = "CMDFont"
        Me.CMDFont.Size = New System.Drawing.Size(32, 24)
        Me.CMDFont.TabIndex = 1
        Me.CMDFont.Text = "A"
        Me.CMDFont.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CMDFont.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.CMDFont.UseVisualStyleBackColor = True
        '
        'vFont
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.CMDFont)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "vFont"
        Me.Size = New System.Drawing.Size(34, 25)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CMDFont As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
