<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class vMap
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(vMap))
        Me.Panel = New System.Windows.Forms.Panel
        Me.Bild1 = New Editor.vBild(Me.components)
        Me.Panel.SuspendLayout()
        CType(Me.Bild1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel
        '
        Me.Panel.AutoScroll = True
        Me.Panel.BackColor = System.Drawing.SystemColors.Window
        Me.Panel.BackgroundImage = CType(resources.GetObject("Panel.BackgroundImage"), System.Drawing.Image)
        Me.Panel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel.Controls.Add(Me.Bild1)
        Me.Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel.Location = New System.Drawing.Point(0, 0)
        Me.Panel.Name = "Panel"
        Me.Panel.Size = New System.Drawing.Size(146, 146)
        Me.Panel.TabIndex = 0
        '
        'Bild1
        '
        Me.Bild1.ErrorImage = Nothing
        Me.Bild1.InitialImage = Nothing
        Me.Bild1.Location = New System.Drawing.Point(0, 0)
        Me.Bild1.Name = "Bild1"
        Me.Bild1.Size = New System.Drawing.Size(24, 20)
        Me.Bild1.TabIndex = 0
        Me.Bild1.TabStop = False
        '
        'vMap
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Controls.Add(Me.Panel)
        Me.DoubleBuffered = True
        Me.Name = "vMap"
        Me.Size = New System.Drawing.Size(146, 146)
        Me.Panel.ResumeLayout(False)
        CType(Me.Bild1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel As System.Windows.Forms.Panel
    Friend WithEvents Bild1 As vBild

End Class
