<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMEditHexgrid
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RBNumbers = New System.Windows.Forms.RadioButton
        Me.RBCharsAndNumbers = New System.Windows.Forms.RadioButton
        Me.RBNumbersWithBlank = New System.Windows.Forms.RadioButton
        Me.RBNummernMitPunkt = New System.Windows.Forms.RadioButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.CMDok = New System.Windows.Forms.Button
        Me.CMDCancel = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.VFarbCMDLeftBorderColor = New Editor.vFarbCMD
        Me.VFarbCMDTopBorder = New Editor.vFarbCMD
        Me.VBreite_Centerdot = New Editor.vBreite
        Me.VFarbCMD_Centerdot = New Editor.vFarbCMD
        Me.VAbstand = New Editor.vBreite
        Me.VStartCol = New Editor.vBreite
        Me.VStartRow = New Editor.vBreite
        Me.VFarbCMD_Hexnumber = New Editor.vFarbCMD
        Me.VFont_Hexnumbers = New Editor.vFont
        Me.VBreite_Hexgrid = New Editor.vBreite
        Me.VFarbCMD_Hexgrid = New Editor.vFarbCMD
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.VBreite_Hexgrid)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.VFarbCMD_Hexgrid)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(337, 100)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Hexgrid"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(99, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Hexgrid Width"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(99, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Hexgrid Color"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.VAbstand)
        Me.GroupBox2.Controls.Add(Me.VStartCol)
        Me.GroupBox2.Controls.Add(Me.VStartRow)
        Me.GroupBox2.Controls.Add(Me.RBNumbers)
        Me.GroupBox2.Controls.Add(Me.RBCharsAndNumbers)
        Me.GroupBox2.Controls.Add(Me.RBNumbersWithBlank)
        Me.GroupBox2.Controls.Add(Me.RBNummernMitPunkt)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.VFarbCMD_Hexnumber)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.VFont_Hexnumbers)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 114)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(337, 197)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Hexnumbers"
        '
        'RBNumbers
        '
        Me.RBNumbers.AutoSize = True
        Me.RBNumbers.Location = New System.Drawing.Point(206, 31)
        Me.RBNumbers.Name = "RBNumbers"
        Me.RBNumbers.Size = New System.Drawing.Size(67, 17)
        Me.RBNumbers.TabIndex = 8
        Me.RBNumbers.Text = "Numbers"
        Me.RBNumbers.UseVisualStyleBackColor = True
        '
        'RBCharsAndNumbers
        '
        Me.RBCharsAndNumbers.AutoSize = True
        Me.RBCharsAndNumbers.Location = New System.Drawing.Point(206, 100)
        Me.RBCharsAndNumbers.Name = "RBCharsAndNumbers"
        Me.RBCharsAndNumbers.Size = New System.Drawing.Size(123, 17)
        Me.RBCharsAndNumbers.TabIndex = 7
        Me.RBCharsAndNumbers.Text = "Letters and Numbers"
        Me.RBCharsAndNumbers.UseVisualStyleBackColor = True
        '
        'RBNumbersWithBlank
        '
        Me.RBNumbersWithBlank.AutoSize = True
        Me.RBNumbersWithBlank.Checked = True
        Me.RBNumbersWithBlank.Location = New System.Drawing.Point(206, 77)
        Me.RBNumbersWithBlank.Name = "RBNumbersWithBlank"
        Me.RBNumbersWithBlank.Size = New System.Drawing.Size(119, 17)
        Me.RBNumbersWithBlank.TabIndex = 0
        Me.RBNumbersWithBlank.TabStop = True
        Me.RBNumbersWithBlank.Text = "Numbers with Blank"
        Me.RBNumbersWithBlank.UseVisualStyleBackColor = True
        '
        'RBNummernMitPunkt
        '
        Me.RBNummernMitPunkt.AutoSize = True
        Me.RBNummernMitPunkt.Location = New System.Drawing.Point(206, 54)
        Me.RBNummernMitPunkt.Name = "RBNummernMitPunkt"
        Me.RBNummernMitPunkt.Size = New System.Drawing.Size(116, 17)
        Me.RBNummernMitPunkt.TabIndex = 5
        Me.RBNummernMitPunkt.Text = "Numbers with Point"
        Me.RBNummernMitPunkt.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(99, 66)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Hexnumber Color"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(99, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Hexnumber Font"
        '
        'CMDok
        '
        Me.CMDok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CMDok.Location = New System.Drawing.Point(194, 541)
        Me.CMDok.Name = "CMDok"
        Me.CMDok.Size = New System.Drawing.Size(75, 23)
        Me.CMDok.TabIndex = 2
        Me.CMDok.Text = "OK"
        Me.CMDok.UseVisualStyleBackColor = True
        '
        'CMDCancel
        '
        Me.CMDCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CMDCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CMDCancel.Location = New System.Drawing.Point(275, 541)
        Me.CMDCancel.Name = "CMDCancel"
        Me.CMDCancel.Size = New System.Drawing.Size(75, 23)
        Me.CMDCancel.TabIndex = 3
        Me.CMDCancel.Text = "Cancel"
        Me.CMDCancel.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.VBreite_Centerdot)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.VFarbCMD_Centerdot)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 319)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(337, 100)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Centerdots"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(99, 63)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(84, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Centerdot Width"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(99, 31)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Centerdot Color"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.VFarbCMDLeftBorderColor)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.VFarbCMDTopBorder)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 427)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(337, 100)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Border"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(99, 64)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(116, 13)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Left/Right Border Color"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(99, 31)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(125, 13)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Top/Bottom Border Color"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(99, 100)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(102, 13)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "Distance to Hexside"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(99, 129)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(81, 13)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "Starting Column"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(99, 160)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(68, 13)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "Starting Row"
        '
        'VFarbCMDLeftBorderColor
        '
        Me.VFarbCMDLeftBorderColor.Location = New System.Drawing.Point(51, 59)
        Me.VFarbCMDLeftBorderColor.Margin = New System.Windows.Forms.Padding(0)
        Me.VFarbCMDLeftBorderColor.Name = "VFarbCMDLeftBorderColor"
        Me.VFarbCMDLeftBorderColor.Size = New System.Drawing.Size(34, 25)
        Me.VFarbCMDLeftBorderColor.TabIndex = 4
        '
        'VFarbCMDTopBorder
        '
        Me.VFarbCMDTopBorder.Location = New System.Drawing.Point(51, 25)
        Me.VFarbCMDTopBorder.Margin = New System.Windows.Forms.Padding(0)
        Me.VFarbCMDTopBorder.Name = "VFarbCMDTopBorder"
        Me.VFarbCMDTopBorder.Size = New System.Drawing.Size(34, 25)
        Me.VFarbCMDTopBorder.TabIndex = 0
        '
        'VBreite_Centerdot
        '
        Me.VBreite_Centerdot.Breite = 3.0!
        Me.VBreite_Centerdot.Location = New System.Drawing.Point(22, 57)
        Me.VBreite_Centerdot.Name = "VBreite_Centerdot"
        Me.VBreite_Centerdot.Size = New System.Drawing.Size(63, 25)
        Me.VBreite_Centerdot.TabIndex = 2
        '
        'VFarbCMD_Centerdot
        '
        Me.VFarbCMD_Centerdot.Location = New System.Drawing.Point(51, 25)
        Me.VFarbCMD_Centerdot.Margin = New System.Windows.Forms.Padding(0)
        Me.VFarbCMD_Centerdot.Name = "VFarbCMD_Centerdot"
        Me.VFarbCMD_Centerdot.Size = New System.Drawing.Size(34, 25)
        Me.VFarbCMD_Centerdot.TabIndex = 0
        '
        'VAbstand
        '
        Me.VAbstand.Breite = 3.0!
        Me.VAbstand.Location = New System.Drawing.Point(22, 92)
        Me.VAbstand.Name = "VAbstand"
        Me.VAbstand.Size = New System.Drawing.Size(63, 25)
        Me.VAbstand.TabIndex = 12
        '
        'VStartCol
        '
        Me.VStartCol.Breite = 3.0!
        Me.VStartCol.Location = New System.Drawing.Point(22, 123)
        Me.VStartCol.Name = "VStartCol"
        Me.VStartCol.Size = New System.Drawing.Size(63, 25)
        Me.VStartCol.TabIndex = 11
        '
        'VStartRow
        '
        Me.VStartRow.Breite = 3.0!
        Me.VStartRow.Location = New System.Drawing.Point(22, 154)
        Me.VStartRow.Name = "VStartRow"
        Me.VStartRow.Size = New System.Drawing.Size(63, 25)
        Me.VStartRow.TabIndex = 10
        '
        'VFarbCMD_Hexnumber
        '
        Me.VFarbCMD_Hexnumber.Location = New System.Drawing.Point(51, 60)
        Me.VFarbCMD_Hexnumber.Margin = New System.Windows.Forms.Padding(0)
        Me.VFarbCMD_Hexnumber.Name = "VFarbCMD_Hexnumber"
        Me.VFarbCMD_Hexnumber.Size = New System.Drawing.Size(34, 25)
        Me.VFarbCMD_Hexnumber.TabIndex = 3
        '
        'VFont_Hexnumbers
        '
        Me.VFont_Hexnumbers.Location = New System.Drawing.Point(51, 27)
        Me.VFont_Hexnumbers.Margin = New System.Windows.Forms.Padding(0)
        Me.VFont_Hexnumbers.Name = "VFont_Hexnumbers"
        Me.VFont_Hexnumbers.Size = New System.Drawing.Size(34, 25)
        Me.VFont_Hexnumbers.TabIndex = 0
        '
        'VBreite_Hexgrid
        '
        Me.VBreite_Hexgrid.Breite = 3.0!
        Me.VBreite_Hexgrid.Location = New System.Drawing.Point(22, 56)
        Me.VBreite_Hexgrid.Name = "VBreite_Hexgrid"
        Me.VBreite_Hexgrid.Size = New System.Drawing.Size(63, 25)
        Me.VBreite_Hexgrid.TabIndex = 2
        '
        'VFarbCMD_Hexgrid
        '
        Me.VFarbCMD_Hexgrid.Location = New System.Drawing.Point(51, 25)
        Me.VFarbCMD_Hexgrid.Margin = New System.Windows.Forms.Padding(0)
        Me.VFarbCMD_Hexgrid.Name = "VFarbCMD_Hexgrid"
        Me.VFarbCMD_Hexgrid.Size = New System.Drawing.Size(34, 25)
        Me.VFarbCMD_Hexgrid.TabIndex = 0
        '
        'FRMEditHexgrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(364, 570)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.CMDCancel)
        Me.Controls.Add(Me.CMDok)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMEditHexgrid"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Hexgrid"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CMDok As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents VFarbCMD_Hexgrid As vFarbCMD
    Friend WithEvents CMDCancel As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents VBreite_Hexgrid As vBreite
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents VFarbCMD_Hexnumber As vFarbCMD
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents VFont_Hexnumbers As vFont
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents VBreite_Centerdot As vBreite
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents VFarbCMD_Centerdot As vFarbCMD
    Friend WithEvents RBCharsAndNumbers As System.Windows.Forms.RadioButton
    Friend WithEvents RBNumbersWithBlank As System.Windows.Forms.RadioButton
    Friend WithEvents RBNummernMitPunkt As System.Windows.Forms.RadioButton
    Friend WithEvents RBNumbers As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents VFarbCMDTopBorder As vFarbCMD
    Friend WithEvents VFarbCMDLeftBorderColor As vFarbCMD
    Friend WithEvents VAbstand As vBreite
    Friend WithEvents VStartCol As vBreite
    Friend WithEvents VStartRow As vBreite
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
