<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMText
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMText))
        Me.TextBox = New System.Windows.Forms.TextBox
        Me.CMDCancel = New System.Windows.Forms.Button
        Me.CMDLeft = New System.Windows.Forms.Button
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.CMDCenter = New System.Windows.Forms.Button
        Me.CMDRight = New System.Windows.Forms.Button
        Me.CMDOk = New System.Windows.Forms.Button
        Me.VFont1 = New Editor.vFont
        Me.VFarbCMD1 = New Editor.vFarbCMD
        Me.SuspendLayout()
        '
        'TextBox
        '
        Me.TextBox.AcceptsReturn = True
        Me.TextBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox.HideSelection = False
        Me.TextBox.Location = New System.Drawing.Point(12, 43)
        Me.TextBox.Multiline = True
        Me.TextBox.Name = "TextBox"
        Me.TextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox.Size = New System.Drawing.Size(391, 189)
        Me.TextBox.TabIndex = 0
        Me.TextBox.WordWrap = False
        '
        'CMDCancel
        '
        Me.CMDCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CMDCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CMDCancel.Location = New System.Drawing.Point(328, 243)
        Me.CMDCancel.Name = "CMDCancel"
        Me.CMDCancel.Size = New System.Drawing.Size(75, 23)
        Me.CMDCancel.TabIndex = 5
        Me.CMDCancel.Text = "Cancel"
        Me.CMDCancel.UseVisualStyleBackColor = True
        '
        'CMDLeft
        '
        Me.CMDLeft.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.CMDLeft.ImageKey = "left.ico"
        Me.CMDLeft.ImageList = Me.ImageList1
        Me.CMDLeft.Location = New System.Drawing.Point(87, 15)
        Me.CMDLeft.Name = "CMDLeft"
        Me.CMDLeft.Size = New System.Drawing.Size(32, 24)
        Me.CMDLeft.TabIndex = 6
        Me.CMDLeft.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CMDLeft.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "left.ico")
        Me.ImageList1.Images.SetKeyName(1, "center.ico")
        Me.ImageList1.Images.SetKeyName(2, "right.ico")
        '
        'CMDCenter
        '
        Me.CMDCenter.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CMDCenter.ImageIndex = 1
        Me.CMDCenter.ImageList = Me.ImageList1
        Me.CMDCenter.Location = New System.Drawing.Point(121, 15)
        Me.CMDCenter.Name = "CMDCenter"
        Me.CMDCenter.Size = New System.Drawing.Size(32, 24)
        Me.CMDCenter.TabIndex = 7
        Me.CMDCenter.UseVisualStyleBackColor = True
        '
        'CMDRight
        '
        Me.CMDRight.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.CMDRight.ImageKey = "right.ico"
        Me.CMDRight.ImageList = Me.ImageList1
        Me.CMDRight.Location = New System.Drawing.Point(155, 15)
        Me.CMDRight.Name = "CMDRight"
        Me.CMDRight.Size = New System.Drawing.Size(32, 24)
        Me.CMDRight.TabIndex = 8
        Me.CMDRight.UseVisualStyleBackColor = True
        '
        'CMDOk
        '
        Me.CMDOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CMDOk.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CMDOk.Location = New System.Drawing.Point(247, 243)
        Me.CMDOk.Name = "CMDOk"
        Me.CMDOk.Size = New System.Drawing.Size(75, 23)
        Me.CMDOk.TabIndex = 11
        Me.CMDOk.Text = "OK"
        Me.CMDOk.UseVisualStyleBackColor = True
        '
        'VFont1
        '
        Me.VFont1.Location = New System.Drawing.Point(51, 15)
        Me.VFont1.Margin = New System.Windows.Forms.Padding(0)
        Me.VFont1.Name = "VFont1"
        Me.VFont1.Size = New System.Drawing.Size(34, 25)
        Me.VFont1.TabIndex = 10
        '
        'VFarbCMD1
        '
        Me.VFarbCMD1.Location = New System.Drawing.Point(15, 15)
        Me.VFarbCMD1.Margin = New System.Windows.Forms.Padding(0)
        Me.VFarbCMD1.Name = "VFarbCMD1"
        Me.VFarbCMD1.Size = New System.Drawing.Size(34, 25)
        Me.VFarbCMD1.TabIndex = 9
        '
        'FRMText
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CMDCancel
        Me.ClientSize = New System.Drawing.Size(415, 273)
        Me.Controls.Add(Me.CMDOk)
        Me.Controls.Add(Me.VFont1)
        Me.Controls.Add(Me.VFarbCMD1)
        Me.Controls.Add(Me.CMDRight)
        Me.Controls.Add(Me.CMDCenter)
        Me.Controls.Add(Me.CMDLeft)
        Me.Controls.Add(Me.CMDCancel)
        Me.Controls.Add(Me.TextBox)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(300, 300)
        Me.Name = "FRMText"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Textinput"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox As System.Windows.Forms.TextBox
    Friend WithEvents CMDCancel As System.Windows.Forms.Button
    Friend WithEvents CMDLeft As System.Windows.Forms.Button
    Friend WithEvents CMDCenter As System.Windows.Forms.Button
    Friend WithEvents CMDRight As System.Windows.Forms.Button
    Friend WithEvents VFarbCMD1 As Editor.vFarbCMD
    Friend WithEvents VFont1 As Editor.vFont
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents CMDOk As System.Windows.Forms.Button
End Class
