<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class vFarbCMD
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(vFarbCMD))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.CMDFarbe = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Black
        Me.ImageList1.Images.SetKeyName(0, "16 Farbe.ico")
        '
        'CMDFarbe
        '
        Me.CMDFarbe.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CMDFarbe.ImageIndex = 0
        Me.CMDFarbe.ImageList = Me.ImageList1
        Me.CMDFarbe.Location = New System.Drawing.Point(1, 0)
        Me.CMDFarbe.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.CMDFarbe.Name = "CMDFarbe"
        Me.CMDFarbe.Size = New System.Drawing.Size(32, 24)
        Me.CMDFarbe.TabIndex = 0
        Me.CMDFarbe.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CMDFarbe.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CMDFarbe.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.ShowAlways = True
        '
        'vFarbCMD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.CMDFarbe)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "vFarbCMD"
        Me.Size = New System.Drawing.Size(34, 25)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents CMDFarbe As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
