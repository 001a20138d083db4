<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMneu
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
    Me.CMDNewMap = New System.Windows.Forms.Button
    Me.GroupBox1 = New System.Windows.Forms.GroupBox
    Me.LBLSize = New System.Windows.Forms.Label
    Me.PanelGroundColor = New System.Windows.Forms.Panel
    Me.LBLSelectColor = New System.Windows.Forms.Label
    Me.VFarbCMDGround = New Editor.vFarbCMD
    Me.LBLLibrary = New System.Windows.Forms.Label
    Me.ComboBiblio = New System.Windows.Forms.ComboBox
    Me.LBLMaximumMapSize = New System.Windows.Forms.Label
    Me.LBLMapSizeInINCH = New System.Windows.Forms.Label
    Me.LBLMapSizeInMM = New System.Windows.Forms.Label
    Me.LBLHexSizeInMM = New System.Windows.Forms.Label
    Me.NUDHexInMillimeter = New System.Windows.Forms.NumericUpDown
    Me.Label2 = New System.Windows.Forms.Label
    Me.Label1 = New System.Windows.Forms.Label
    Me.NUD_Zeilen = New System.Windows.Forms.NumericUpDown
    Me.NUD_Spalten = New System.Windows.Forms.NumericUpDown
    Me.CMDCancel = New System.Windows.Forms.Button
    Me.GroupBox1.SuspendLayout()
    CType(Me.NUDHexInMillimeter, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.NUD_Zeilen, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.NUD_Spalten, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'CMDNewMap
    '
    Me.CMDNewMap.Anchor = System.Windows.Forms.AnchorStyles.Bottom
    Me.CMDNewMap.Location = New System.Drawing.Point(188, 306)
    Me.CMDNewMap.Name = "CMDNewMap"
    Me.CMDNewMap.Size = New System.Drawing.Size(95, 23)
    Me.CMDNewMap.TabIndex = 6
    Me.CMDNewMap.Text = "Ok"
    Me.CMDNewMap.UseVisualStyleBackColor = True
    '
    'GroupBox1
    '
    Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.GroupBox1.Controls.Add(Me.LBLSize)
    Me.GroupBox1.Controls.Add(Me.PanelGroundColor)
    Me.GroupBox1.Controls.Add(Me.LBLSelectColor)
    Me.GroupBox1.Controls.Add(Me.VFarbCMDGround)
    Me.GroupBox1.Controls.Add(Me.LBLLibrary)
    Me.GroupBox1.Controls.Add(Me.ComboBiblio)
    Me.GroupBox1.Controls.Add(Me.LBLMaximumMapSize)
    Me.GroupBox1.Controls.Add(Me.LBLMapSizeInINCH)
    Me.GroupBox1.Controls.Add(Me.LBLMapSizeInMM)
    Me.GroupBox1.Controls.Add(Me.LBLHexSizeInMM)
    Me.GroupBox1.Controls.Add(Me.NUDHexInMillimeter)
    Me.GroupBox1.Controls.Add(Me.Label2)
    Me.GroupBox1.Controls.Add(Me.Label1)
    Me.GroupBox1.Controls.Add(Me.NUD_Zeilen)
    Me.GroupBox1.Controls.Add(Me.NUD_Spalten)
    Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(288, 288)
    Me.GroupBox1.TabIndex = 8
    Me.GroupBox1.TabStop = False
    Me.GroupBox1.Text = "Size"
    '
    'LBLSize
    '
    Me.LBLSize.AutoSize = True
    Me.LBLSize.Location = New System.Drawing.Point(20, 197)
    Me.LBLSize.Name = "LBLSize"
    Me.LBLSize.Size = New System.Drawing.Size(27, 13)
    Me.LBLSize.TabIndex = 19
    Me.LBLSize.Text = "Size"
    '
    'PanelGroundColor
    '
    Me.PanelGroundColor.BackColor = System.Drawing.Color.White
    Me.PanelGroundColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.PanelGroundColor.Location = New System.Drawing.Point(173, 255)
    Me.PanelGroundColor.Name = "PanelGroundColor"
    Me.PanelGroundColor.Size = New System.Drawing.Size(97, 23)
    Me.PanelGroundColor.TabIndex = 18
    '
    'LBLSelectColor
    '
    Me.LBLSelectColor.AutoSize = True
    Me.LBLSelectColor.Location = New System.Drawing.Point(36, 258)
    Me.LBLSelectColor.Name = "LBLSelectColor"
    Me.LBLSelectColor.Size = New System.Drawing.Size(82, 13)
    Me.LBLSelectColor.TabIndex = 17
    Me.LBLSelectColor.Text = "Select a Color : "
    '
    'VFarbCMDGround
    '
    Me.VFarbCMDGround.Location = New System.Drawing.Point(127, 254)
    Me.VFarbCMDGround.Margin = New System.Windows.Forms.Padding(0)
    Me.VFarbCMDGround.Name = "VFarbCMDGround"
    Me.VFarbCMDGround.Size = New System.Drawing.Size(34, 25)
    Me.VFarbCMDGround.TabIndex = 16
    '
    'LBLLibrary
    '
    Me.LBLLibrary.AutoSize = True
    Me.LBLLibrary.Location = New System.Drawing.Point(37, 227)
    Me.LBLLibrary.Name = "LBLLibrary"
    Me.LBLLibrary.Size = New System.Drawing.Size(89, 13)
    Me.LBLLibrary.TabIndex = 15
    Me.LBLLibrary.Text = "Select a Library : "
    '
    'ComboBiblio
    '
    Me.ComboBiblio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.ComboBiblio.FormattingEnabled = True
    Me.ComboBiblio.Location = New System.Drawing.Point(130, 224)
    Me.ComboBiblio.Name = "ComboBiblio"
    Me.ComboBiblio.Size = New System.Drawing.Size(141, 21)
    Me.ComboBiblio.TabIndex = 14
    '
    'LBLMaximumMapSize
    '
    Me.LBLMaximumMapSize.AutoSize = True
    Me.LBLMaximumMapSize.Location = New System.Drawing.Point(20, 158)
    Me.LBLMaximumMapSize.Name = "LBLMaximumMapSize"
    Me.LBLMaximumMapSize.Size = New System.Drawing.Size(95, 13)
    Me.LBLMaximumMapSize.TabIndex = 13
    Me.LBLMaximumMapSize.Text = "Maximum MapSize"
    '
    'LBLMapSizeInINCH
    '
    Me.LBLMapSizeInINCH.AutoSize = True
    Me.LBLMapSizeInINCH.Location = New System.Drawing.Point(20, 134)
    Me.LBLMapSizeInINCH.Name = "LBLMapSizeInINCH"
    Me.LBLMapSizeInINCH.Size = New System.Drawing.Size(81, 13)
    Me.LBLMapSizeInINCH.TabIndex = 12
    Me.LBLMapSizeInINCH.Text = "Mapsize in Inch"
    '
    'LBLMapSizeInMM
    '
    Me.LBLMapSizeInMM.AutoSize = True
    Me.LBLMapSizeInMM.Location = New System.Drawing.Point(20, 110)
    Me.LBLMapSizeInMM.Name = "LBLMapSizeInMM"
    Me.LBLMapSizeInMM.Size = New System.Drawing.Size(103, 13)
    Me.LBLMapSizeInMM.TabIndex = 11
    Me.LBLMapSizeInMM.Text = "Mapsize in Millimeter"
    '
    'LBLHexSizeInMM
    '
    Me.LBLHexSizeInMM.AutoSize = True
    Me.LBLHexSizeInMM.Location = New System.Drawing.Point(111, 83)
    Me.LBLHexSizeInMM.Name = "LBLHexSizeInMM"
    Me.LBLHexSizeInMM.Size = New System.Drawing.Size(101, 13)
    Me.LBLHexSizeInMM.TabIndex = 10
    Me.LBLHexSizeInMM.Text = "Hexsize in Millimeter"
    '
    'NUDHexInMillimeter
    '
    Me.NUDHexInMillimeter.CausesValidation = False
    Me.NUDHexInMillimeter.DecimalPlaces = 2
    Me.NUDHexInMillimeter.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
    Me.NUDHexInMillimeter.Location = New System.Drawing.Point(40, 79)
    Me.NUDHexInMillimeter.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
    Me.NUDHexInMillimeter.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
    Me.NUDHexInMillimeter.Name = "NUDHexInMillimeter"
    Me.NUDHexInMillimeter.Size = New System.Drawing.Size(62, 20)
    Me.NUDHexInMillimeter.TabIndex = 9
    Me.NUDHexInMillimeter.Value = New Decimal(New Integer() {20, 0, 0, 0})
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(111, 55)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(56, 13)
    Me.Label2.TabIndex = 8
    Me.Label2.Text = "Hex-Rows"
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(111, 25)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(69, 13)
    Me.Label1.TabIndex = 7
    Me.Label1.Text = "Hex-Columns"
    '
    'NUD_Zeilen
    '
    Me.NUD_Zeilen.CausesValidation = False
    Me.NUD_Zeilen.Location = New System.Drawing.Point(52, 50)
    Me.NUD_Zeilen.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
    Me.NUD_Zeilen.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
    Me.NUD_Zeilen.Name = "NUD_Zeilen"
    Me.NUD_Zeilen.Size = New System.Drawing.Size(50, 20)
    Me.NUD_Zeilen.TabIndex = 6
    Me.NUD_Zeilen.Value = New Decimal(New Integer() {20, 0, 0, 0})
    '
    'NUD_Spalten
    '
    Me.NUD_Spalten.CausesValidation = False
    Me.NUD_Spalten.Location = New System.Drawing.Point(52, 21)
    Me.NUD_Spalten.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
    Me.NUD_Spalten.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
    Me.NUD_Spalten.Name = "NUD_Spalten"
    Me.NUD_Spalten.Size = New System.Drawing.Size(50, 20)
    Me.NUD_Spalten.TabIndex = 5
    Me.NUD_Spalten.Value = New Decimal(New Integer() {20, 0, 0, 0})
    '
    'CMDCancel
    '
    Me.CMDCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
    Me.CMDCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.CMDCancel.Location = New System.Drawing.Point(76, 306)
    Me.CMDCancel.Name = "CMDCancel"
    Me.CMDCancel.Size = New System.Drawing.Size(97, 23)
    Me.CMDCancel.TabIndex = 7
    Me.CMDCancel.Text = "Cancel"
    Me.CMDCancel.UseVisualStyleBackColor = True
    '
    'FRMneu
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(314, 337)
    Me.Controls.Add(Me.GroupBox1)
    Me.Controls.Add(Me.CMDCancel)
    Me.Controls.Add(Me.CMDNewMap)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "FRMneu"
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "New Map"
    Me.GroupBox1.ResumeLayout(False)
    Me.GroupBox1.PerformLayout()
    CType(Me.NUDHexInMillimeter, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.NUD_Zeilen, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.NUD_Spalten, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents CMDNewMap As System.Windows.Forms.Button
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents LBLHexSizeInMM As System.Windows.Forms.Label
  Friend WithEvents NUDHexInMillimeter As System.Windows.Forms.NumericUpDown
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents NUD_Zeilen As System.Windows.Forms.NumericUpDown
  Friend WithEvents NUD_Spalten As System.Windows.Forms.NumericUpDown
  Friend WithEvents LBLMapSizeInMM As System.Windows.Forms.Label
  Friend WithEvents LBLMapSizeInINCH As System.Windows.Forms.Label
  Friend WithEvents LBLMaximumMapSize As System.Windows.Forms.Label
  Friend WithEvents CMDCancel As System.Windows.Forms.Button
  Friend WithEvents ComboBiblio As System.Windows.Forms.ComboBox
  Friend WithEvents LBLLibrary As System.Windows.Forms.Label
  Friend WithEvents LBLSelectColor As System.Windows.Forms.Label
  Friend WithEvents VFarbCMDGround As Editor.vFarbCMD
  Friend WithEvents PanelGroundColor As System.Windows.Forms.Panel
  Friend WithEvents LBLSize As System.Windows.Forms.Label
End Class
