<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMTerrainSelect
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMTerrainSelect))
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CHKSecondaryRoads = New System.Windows.Forms.CheckBox
        Me.CHKHexgrid = New System.Windows.Forms.CheckBox
        Me.CHKCenterdots = New System.Windows.Forms.CheckBox
        Me.CHKRoads = New System.Windows.Forms.CheckBox
        Me.CHKHexsides = New System.Windows.Forms.CheckBox
        Me.Panel = New System.Windows.Forms.Panel
        Me.Bild1 = New Editor.vBild(Me.components)
        Me.LBLsHexName = New System.Windows.Forms.Label
        Me.VListViewSelect1 = New Editor.vListViewSelect
        Me.GroupBox1.SuspendLayout()
        Me.Panel.SuspendLayout()
        CType(Me.Bild1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OK_Button.Location = New System.Drawing.Point(470, 493)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(170, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "open in external Imageeditor"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(646, 493)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(1, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Select a Terrain to fill the selected Hexes"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.CHKSecondaryRoads)
        Me.GroupBox1.Controls.Add(Me.CHKHexgrid)
        Me.GroupBox1.Controls.Add(Me.CHKCenterdots)
        Me.GroupBox1.Controls.Add(Me.CHKRoads)
        Me.GroupBox1.Controls.Add(Me.CHKHexsides)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 389)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(218, 98)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Paint also:"
        '
        'CHKSecondaryRoads
        '
        Me.CHKSecondaryRoads.AutoSize = True
        Me.CHKSecondaryRoads.Location = New System.Drawing.Point(14, 70)
        Me.CHKSecondaryRoads.Name = "CHKSecondaryRoads"
        Me.CHKSecondaryRoads.Size = New System.Drawing.Size(109, 17)
        Me.CHKSecondaryRoads.TabIndex = 12
        Me.CHKSecondaryRoads.Text = "secondary Roads"
        Me.CHKSecondaryRoads.UseVisualStyleBackColor = True
        '
        'CHKHexgrid
        '
        Me.CHKHexgrid.AutoSize = True
        Me.CHKHexgrid.Location = New System.Drawing.Point(127, 47)
        Me.CHKHexgrid.Name = "CHKHexgrid"
        Me.CHKHexgrid.Size = New System.Drawing.Size(62, 17)
        Me.CHKHexgrid.TabIndex = 11
        Me.CHKHexgrid.Text = "Hexgrid"
        Me.CHKHexgrid.UseVisualStyleBackColor = True
        '
        'CHKCenterdots
        '
        Me.CHKCenterdots.AutoSize = True
        Me.CHKCenterdots.Location = New System.Drawing.Point(127, 24)
        Me.CHKCenterdots.Name = "CHKCenterdots"
        Me.CHKCenterdots.Size = New System.Drawing.Size(77, 17)
        Me.CHKCenterdots.TabIndex = 10
        Me.CHKCenterdots.Text = "Centredots"
        Me.CHKCenterdots.UseVisualStyleBackColor = True
        '
        'CHKRoads
        '
        Me.CHKRoads.AutoSize = True
        Me.CHKRoads.Location = New System.Drawing.Point(14, 47)
        Me.CHKRoads.Name = "CHKRoads"
        Me.CHKRoads.Size = New System.Drawing.Size(93, 17)
        Me.CHKRoads.TabIndex = 9
        Me.CHKRoads.Text = "primary Roads"
        Me.CHKRoads.UseVisualStyleBackColor = True
        '
        'CHKHexsides
        '
        Me.CHKHexsides.AutoSize = True
        Me.CHKHexsides.Location = New System.Drawing.Point(14, 24)
        Me.CHKHexsides.Name = "CHKHexsides"
        Me.CHKHexsides.Size = New System.Drawing.Size(69, 17)
        Me.CHKHexsides.TabIndex = 8
        Me.CHKHexsides.Text = "Hexsides"
        Me.CHKHexsides.UseVisualStyleBackColor = True
        '
        'Panel
        '
        Me.Panel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel.AutoScroll = True
        Me.Panel.BackColor = System.Drawing.SystemColors.Window
        Me.Panel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel.Controls.Add(Me.Bild1)
        Me.Panel.Location = New System.Drawing.Point(228, 25)
        Me.Panel.Name = "Panel"
        Me.Panel.Size = New System.Drawing.Size(494, 462)
        Me.Panel.TabIndex = 9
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
        'LBLsHexName
        '
        Me.LBLsHexName.AutoSize = True
        Me.LBLsHexName.Location = New System.Drawing.Point(225, 8)
        Me.LBLsHexName.Name = "LBLsHexName"
        Me.LBLsHexName.Size = New System.Drawing.Size(60, 13)
        Me.LBLsHexName.TabIndex = 10
        Me.LBLsHexName.Text = "Preview of:"
        '
        'VListViewSelect1
        '
        Me.VListViewSelect1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.VListViewSelect1.Location = New System.Drawing.Point(4, 25)
        Me.VListViewSelect1.Name = "VListViewSelect1"
        Me.VListViewSelect1.Size = New System.Drawing.Size(218, 358)
        Me.VListViewSelect1.TabIndex = 1
        '
        'FRMTerrainSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(725, 528)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.LBLsHexName)
        Me.Controls.Add(Me.Panel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.VListViewSelect1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMTerrainSelect"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Terrain"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel.ResumeLayout(False)
        CType(Me.Bild1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents VListViewSelect1 As Editor.vListViewSelect
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CHKHexgrid As System.Windows.Forms.CheckBox
    Friend WithEvents CHKCenterdots As System.Windows.Forms.CheckBox
    Friend WithEvents CHKRoads As System.Windows.Forms.CheckBox
    Friend WithEvents CHKHexsides As System.Windows.Forms.CheckBox
    Friend WithEvents CHKSecondaryRoads As System.Windows.Forms.CheckBox
    Friend WithEvents Panel As System.Windows.Forms.Panel
    Friend WithEvents Bild1 As Editor.vBild
    Friend WithEvents LBLsHexName As System.Windows.Forms.Label

End Class
