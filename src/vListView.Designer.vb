<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class vListView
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
        Me.TXTName = New System.Windows.Forms.TextBox
        Me.VBlatt1 = New Editor.vBlatt
        Me.PanelCMD = New System.Windows.Forms.Panel
        Me.CMDNew = New System.Windows.Forms.Button
        Me.CMDDelete = New System.Windows.Forms.Button
        Me.CMDUp = New System.Windows.Forms.Button
        Me.CMDDown = New System.Windows.Forms.Button
        Me.PanelCMD.SuspendLayout()
        Me.SuspendLayout()
        '
        'TXTName
        '
        Me.TXTName.Dock = System.Windows.Forms.DockStyle.Top
        Me.TXTName.Location = New System.Drawing.Point(0, 0)
        Me.TXTName.Name = "TXTName"
        Me.TXTName.Size = New System.Drawing.Size(247, 20)
        Me.TXTName.TabIndex = 0
        '
        'VBlatt1
        '
        Me.VBlatt1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VBlatt1.Location = New System.Drawing.Point(0, 20)
        Me.VBlatt1.Margin = New System.Windows.Forms.Padding(0)
        Me.VBlatt1.Name = "VBlatt1"
        Me.VBlatt1.Size = New System.Drawing.Size(247, 153)
        Me.VBlatt1.TabIndex = 1
        '
        'PanelCMD
        '
        Me.PanelCMD.Controls.Add(Me.CMDNew)
        Me.PanelCMD.Controls.Add(Me.CMDDelete)
        Me.PanelCMD.Controls.Add(Me.CMDUp)
        Me.PanelCMD.Controls.Add(Me.CMDDown)
        Me.PanelCMD.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelCMD.Location = New System.Drawing.Point(0, 173)
        Me.PanelCMD.Name = "PanelCMD"
        Me.PanelCMD.Size = New System.Drawing.Size(247, 26)
        Me.PanelCMD.TabIndex = 2
        '
        'CMDNew
        '
        Me.CMDNew.Location = New System.Drawing.Point(0, 2)
        Me.CMDNew.Name = "CMDNew"
        Me.CMDNew.Size = New System.Drawing.Size(50, 23)
        Me.CMDNew.TabIndex = 0
        Me.CMDNew.Text = "New"
        Me.CMDNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CMDNew.UseVisualStyleBackColor = True
        '
        'CMDDelete
        '
        Me.CMDDelete.Location = New System.Drawing.Point(52, 2)
        Me.CMDDelete.Name = "CMDDelete"
        Me.CMDDelete.Size = New System.Drawing.Size(50, 23)
        Me.CMDDelete.TabIndex = 1
        Me.CMDDelete.Text = "Delete"
        Me.CMDDelete.UseVisualStyleBackColor = True
        '
        'CMDUp
        '
        Me.CMDUp.Location = New System.Drawing.Point(104, 2)
        Me.CMDUp.Name = "CMDUp"
        Me.CMDUp.Size = New System.Drawing.Size(45, 23)
        Me.CMDUp.TabIndex = 2
        Me.CMDUp.Text = "Up"
        Me.CMDUp.UseVisualStyleBackColor = True
        '
        'CMDDown
        '
        Me.CMDDown.Location = New System.Drawing.Point(151, 2)
        Me.CMDDown.Name = "CMDDown"
        Me.CMDDown.Size = New System.Drawing.Size(45, 23)
        Me.CMDDown.TabIndex = 3
        Me.CMDDown.Text = "Down"
        Me.CMDDown.UseVisualStyleBackColor = True
        '
        'vListView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.VBlatt1)
        Me.Controls.Add(Me.PanelCMD)
        Me.Controls.Add(Me.TXTName)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "vListView"
        Me.Size = New System.Drawing.Size(247, 199)
        Me.PanelCMD.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TXTName As System.Windows.Forms.TextBox
    Friend WithEvents VBlatt1 As Editor.vBlatt
    Friend WithEvents PanelCMD As System.Windows.Forms.Panel
    Friend WithEvents CMDNew As System.Windows.Forms.Button
    Friend WithEvents CMDDelete As System.Windows.Forms.Button
    Friend WithEvents CMDUp As System.Windows.Forms.Button
    Friend WithEvents CMDDown As System.Windows.Forms.Button

End Class
