<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class vBreite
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
        Me.NumUpDown_Breite = New System.Windows.Forms.NumericUpDown
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.NumUpDown_Breite, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'NumUpDown_Breite
        '
        Me.NumUpDown_Breite.DecimalPlaces = 1
        Me.NumUpDown_Breite.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NumUpDown_Breite.Location = New System.Drawing.Point(3, 2)
        Me.NumUpDown_Breite.Minimum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NumUpDown_Breite.Name = "NumUpDown_Breite"
        Me.NumUpDown_Breite.Size = New System.Drawing.Size(57, 20)
        Me.NumUpDown_Breite.TabIndex = 0
        Me.NumUpDown_Breite.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'vBreite
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.NumUpDown_Breite)
        Me.Name = "vBreite"
        Me.Size = New System.Drawing.Size(63, 25)
        CType(Me.NumUpDown_Breite, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents NumUpDown_Breite As System.Windows.Forms.NumericUpDown
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
