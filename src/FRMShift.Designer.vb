<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMShift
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMShift))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CMD_NW = New System.Windows.Forms.Button
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.CMD_SW = New System.Windows.Forms.Button
        Me.CMD_NO = New System.Windows.Forms.Button
        Me.CMD_SO = New System.Windows.Forms.Button
        Me.CMD_S = New System.Windows.Forms.Button
        Me.CMD_N = New System.Windows.Forms.Button
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(45, 171)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(76, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CMD_NW)
        Me.GroupBox1.Controls.Add(Me.CMD_SW)
        Me.GroupBox1.Controls.Add(Me.CMD_NO)
        Me.GroupBox1.Controls.Add(Me.CMD_SO)
        Me.GroupBox1.Controls.Add(Me.CMD_S)
        Me.GroupBox1.Controls.Add(Me.CMD_N)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(188, 150)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Direction"
        '
        'CMD_NW
        '
        Me.CMD_NW.ImageIndex = 0
        Me.CMD_NW.ImageList = Me.ImageList1
        Me.CMD_NW.Location = New System.Drawing.Point(25, 42)
        Me.CMD_NW.Name = "CMD_NW"
        Me.CMD_NW.Size = New System.Drawing.Size(33, 28)
        Me.CMD_NW.TabIndex = 5
        Me.CMD_NW.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "NW.ico")
        Me.ImageList1.Images.SetKeyName(1, "S.ico")
        Me.ImageList1.Images.SetKeyName(2, "SO.ico")
        Me.ImageList1.Images.SetKeyName(3, "SW.ico")
        Me.ImageList1.Images.SetKeyName(4, "N.ico")
        Me.ImageList1.Images.SetKeyName(5, "NO.ico")
        '
        'CMD_SW
        '
        Me.CMD_SW.ImageIndex = 3
        Me.CMD_SW.ImageList = Me.ImageList1
        Me.CMD_SW.Location = New System.Drawing.Point(25, 92)
        Me.CMD_SW.Name = "CMD_SW"
        Me.CMD_SW.Size = New System.Drawing.Size(33, 28)
        Me.CMD_SW.TabIndex = 4
        Me.CMD_SW.UseVisualStyleBackColor = True
        '
        'CMD_NO
        '
        Me.CMD_NO.ImageIndex = 5
        Me.CMD_NO.ImageList = Me.ImageList1
        Me.CMD_NO.Location = New System.Drawing.Point(126, 42)
        Me.CMD_NO.Name = "CMD_NO"
        Me.CMD_NO.Size = New System.Drawing.Size(33, 28)
        Me.CMD_NO.TabIndex = 3
        Me.CMD_NO.UseVisualStyleBackColor = True
        '
        'CMD_SO
        '
        Me.CMD_SO.ImageIndex = 2
        Me.CMD_SO.ImageList = Me.ImageList1
        Me.CMD_SO.Location = New System.Drawing.Point(126, 92)
        Me.CMD_SO.Name = "CMD_SO"
        Me.CMD_SO.Size = New System.Drawing.Size(33, 28)
        Me.CMD_SO.TabIndex = 2
        Me.CMD_SO.UseVisualStyleBackColor = True
        '
        'CMD_S
        '
        Me.CMD_S.ImageIndex = 1
        Me.CMD_S.ImageList = Me.ImageList1
        Me.CMD_S.Location = New System.Drawing.Point(76, 107)
        Me.CMD_S.Name = "CMD_S"
        Me.CMD_S.Size = New System.Drawing.Size(33, 28)
        Me.CMD_S.TabIndex = 1
        Me.CMD_S.UseVisualStyleBackColor = True
        '
        'CMD_N
        '
        Me.CMD_N.ImageIndex = 4
        Me.CMD_N.ImageList = Me.ImageList1
        Me.CMD_N.Location = New System.Drawing.Point(76, 17)
        Me.CMD_N.Name = "CMD_N"
        Me.CMD_N.Size = New System.Drawing.Size(33, 28)
        Me.CMD_N.TabIndex = 0
        Me.CMD_N.UseVisualStyleBackColor = True
        '
        'FRMShift
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(203, 203)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMShift"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Shift Map"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CMD_N As System.Windows.Forms.Button
    Friend WithEvents CMD_NW As System.Windows.Forms.Button
    Friend WithEvents CMD_SW As System.Windows.Forms.Button
    Friend WithEvents CMD_NO As System.Windows.Forms.Button
    Friend WithEvents CMD_SO As System.Windows.Forms.Button
    Friend WithEvents CMD_S As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList

End Class
