<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class vWinkel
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
        Me.Track_Winkel = New System.Windows.Forms.TrackBar()
        Me.DegreeTXT = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        CType(Me.Track_Winkel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Track_Winkel
        '
        Me.Track_Winkel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Track_Winkel.LargeChange = 10
        Me.Track_Winkel.Location = New System.Drawing.Point(68, 0)
        Me.Track_Winkel.Margin = New System.Windows.Forms.Padding(0)
        Me.Track_Winkel.Maximum = 180
        Me.Track_Winkel.Minimum = -180
        Me.Track_Winkel.Name = "Track_Winkel"
        Me.Track_Winkel.Size = New System.Drawing.Size(104, 42)
        Me.Track_Winkel.TabIndex = 0
        Me.Track_Winkel.TabStop = False
        Me.Track_Winkel.TickFrequency = 180
        '
        'DegreeTXT
        '
        Me.DegreeTXT.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DegreeTXT.AutoSize = True
        Me.DegreeTXT.Location = New System.Drawing.Point(44, 13)
        Me.DegreeTXT.Name = "DegreeTXT"
        Me.DegreeTXT.Size = New System.Drawing.Size(17, 13)
        Me.DegreeTXT.TabIndex = 2
        Me.DegreeTXT.Text = "0°"
        Me.DegreeTXT.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(-2, 13)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(47, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Rotation"
        '
        'vWinkel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.DegreeTXT)
        Me.Controls.Add(Me.Track_Winkel)
        Me.Name = "vWinkel"
        Me.Size = New System.Drawing.Size(166, 32)
        CType(Me.Track_Winkel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Track_Winkel As System.Windows.Forms.TrackBar
    Friend WithEvents DegreeTXT As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label

End Class
