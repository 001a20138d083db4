<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMSeitenMaße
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
        Me.PicBox = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.NUDMitte = New System.Windows.Forms.NumericUpDown()
        Me.RadZweispaltig = New System.Windows.Forms.RadioButton()
        Me.RadEinspaltig = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NUDUnten = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NUDOben = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NUDRechts = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NUDLinks = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.NUDFuß = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NUDKopf = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.NUDHöhe = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.NUDBreite = New System.Windows.Forms.NumericUpDown()
        Me.BTNOk = New System.Windows.Forms.Button()
        Me.BTNAbbrechen = New System.Windows.Forms.Button()
        Me.TXTFußtext = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CHKKopfLinie = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.NUDSeitenzahl = New System.Windows.Forms.NumericUpDown()
        Me.CHKMittellinie = New System.Windows.Forms.CheckBox()
        Me.CHKAlpha = New System.Windows.Forms.CheckBox()
        Me.CHKRegister = New System.Windows.Forms.CheckBox()
        CType(Me.PicBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NUDMitte, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.NUDUnten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDOben, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDRechts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDLinks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.NUDFuß, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDKopf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.NUDHöhe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDBreite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDSeitenzahl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PicBox
        '
        Me.PicBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PicBox.BackColor = System.Drawing.Color.White
        Me.PicBox.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicBox.Location = New System.Drawing.Point(3, 26)
        Me.PicBox.Name = "PicBox"
        Me.PicBox.Size = New System.Drawing.Size(301, 426)
        Me.PicBox.TabIndex = 0
        Me.PicBox.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.NUDMitte)
        Me.GroupBox1.Controls.Add(Me.RadZweispaltig)
        Me.GroupBox1.Controls.Add(Me.RadEinspaltig)
        Me.GroupBox1.Location = New System.Drawing.Point(315, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(201, 68)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Spalten"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(112, 21)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Mitte"
        '
        'NUDMitte
        '
        Me.NUDMitte.Location = New System.Drawing.Point(147, 19)
        Me.NUDMitte.Name = "NUDMitte"
        Me.NUDMitte.Size = New System.Drawing.Size(45, 20)
        Me.NUDMitte.TabIndex = 10
        Me.NUDMitte.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'RadZweispaltig
        '
        Me.RadZweispaltig.AutoSize = True
        Me.RadZweispaltig.Location = New System.Drawing.Point(24, 40)
        Me.RadZweispaltig.Name = "RadZweispaltig"
        Me.RadZweispaltig.Size = New System.Drawing.Size(78, 17)
        Me.RadZweispaltig.TabIndex = 1
        Me.RadZweispaltig.Text = "Zweispaltig"
        Me.RadZweispaltig.UseVisualStyleBackColor = True
        '
        'RadEinspaltig
        '
        Me.RadEinspaltig.AutoSize = True
        Me.RadEinspaltig.Location = New System.Drawing.Point(24, 17)
        Me.RadEinspaltig.Name = "RadEinspaltig"
        Me.RadEinspaltig.Size = New System.Drawing.Size(70, 17)
        Me.RadEinspaltig.TabIndex = 0
        Me.RadEinspaltig.Text = "Einspaltig"
        Me.RadEinspaltig.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.NUDUnten)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.NUDOben)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.NUDRechts)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.NUDLinks)
        Me.GroupBox2.Location = New System.Drawing.Point(315, 81)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(201, 139)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Seitenränder in mm"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(51, 110)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(36, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Unten"
        '
        'NUDUnten
        '
        Me.NUDUnten.Location = New System.Drawing.Point(89, 108)
        Me.NUDUnten.Name = "NUDUnten"
        Me.NUDUnten.Size = New System.Drawing.Size(45, 20)
        Me.NUDUnten.TabIndex = 10
        Me.NUDUnten.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(54, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Oben"
        '
        'NUDOben
        '
        Me.NUDOben.Location = New System.Drawing.Point(89, 19)
        Me.NUDOben.Name = "NUDOben"
        Me.NUDOben.Size = New System.Drawing.Size(45, 20)
        Me.NUDOben.TabIndex = 8
        Me.NUDOben.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(93, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Rechts"
        '
        'NUDRechts
        '
        Me.NUDRechts.Location = New System.Drawing.Point(140, 64)
        Me.NUDRechts.Name = "NUDRechts"
        Me.NUDRechts.Size = New System.Drawing.Size(45, 20)
        Me.NUDRechts.TabIndex = 6
        Me.NUDRechts.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Links"
        '
        'NUDLinks
        '
        Me.NUDLinks.Location = New System.Drawing.Point(38, 64)
        Me.NUDLinks.Name = "NUDLinks"
        Me.NUDLinks.Size = New System.Drawing.Size(45, 20)
        Me.NUDLinks.TabIndex = 4
        Me.NUDLinks.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.NUDFuß)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.NUDKopf)
        Me.GroupBox3.Location = New System.Drawing.Point(315, 228)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(200, 100)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Kopf / Fuß Höhe in mm"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 69)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Fußhöhe"
        '
        'NUDFuß
        '
        Me.NUDFuß.Location = New System.Drawing.Point(77, 67)
        Me.NUDFuß.Name = "NUDFuß"
        Me.NUDFuß.Size = New System.Drawing.Size(45, 20)
        Me.NUDFuß.TabIndex = 8
        Me.NUDFuß.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Kopfhöhe"
        '
        'NUDKopf
        '
        Me.NUDKopf.Location = New System.Drawing.Point(77, 28)
        Me.NUDKopf.Name = "NUDKopf"
        Me.NUDKopf.Size = New System.Drawing.Size(45, 20)
        Me.NUDKopf.TabIndex = 6
        Me.NUDKopf.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.NUDHöhe)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.NUDBreite)
        Me.GroupBox4.Location = New System.Drawing.Point(315, 336)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(200, 100)
        Me.GroupBox4.TabIndex = 6
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Seiten Breite / Höhe in mm"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 69)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(33, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Höhe"
        '
        'NUDHöhe
        '
        Me.NUDHöhe.Location = New System.Drawing.Point(57, 67)
        Me.NUDHöhe.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUDHöhe.Name = "NUDHöhe"
        Me.NUDHöhe.Size = New System.Drawing.Size(65, 20)
        Me.NUDHöhe.TabIndex = 8
        Me.NUDHöhe.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 30)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(34, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Breite"
        '
        'NUDBreite
        '
        Me.NUDBreite.Location = New System.Drawing.Point(57, 28)
        Me.NUDBreite.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUDBreite.Name = "NUDBreite"
        Me.NUDBreite.Size = New System.Drawing.Size(65, 20)
        Me.NUDBreite.TabIndex = 6
        Me.NUDBreite.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'BTNOk
        '
        Me.BTNOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTNOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BTNOk.Location = New System.Drawing.Point(425, 484)
        Me.BTNOk.Name = "BTNOk"
        Me.BTNOk.Size = New System.Drawing.Size(75, 23)
        Me.BTNOk.TabIndex = 7
        Me.BTNOk.Text = "Ok"
        Me.BTNOk.UseVisualStyleBackColor = True
        '
        'BTNAbbrechen
        '
        Me.BTNAbbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTNAbbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTNAbbrechen.Location = New System.Drawing.Point(339, 484)
        Me.BTNAbbrechen.Name = "BTNAbbrechen"
        Me.BTNAbbrechen.Size = New System.Drawing.Size(75, 23)
        Me.BTNAbbrechen.TabIndex = 8
        Me.BTNAbbrechen.Text = "Abbrechen"
        Me.BTNAbbrechen.UseVisualStyleBackColor = True
        '
        'TXTFußtext
        '
        Me.TXTFußtext.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TXTFußtext.Location = New System.Drawing.Point(73, 458)
        Me.TXTFußtext.Name = "TXTFußtext"
        Me.TXTFußtext.Size = New System.Drawing.Size(434, 20)
        Me.TXTFußtext.TabIndex = 9
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(9, 461)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(42, 13)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Fußtext"
        '
        'CHKKopfLinie
        '
        Me.CHKKopfLinie.AutoSize = True
        Me.CHKKopfLinie.Location = New System.Drawing.Point(3, 5)
        Me.CHKKopfLinie.Name = "CHKKopfLinie"
        Me.CHKKopfLinie.Size = New System.Drawing.Size(73, 17)
        Me.CHKKopfLinie.TabIndex = 11
        Me.CHKKopfLinie.Text = "Kopf-Linie"
        Me.CHKKopfLinie.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(9, 489)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 13)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "Seitenzahl"
        '
        'NUDSeitenzahl
        '
        Me.NUDSeitenzahl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NUDSeitenzahl.Location = New System.Drawing.Point(73, 487)
        Me.NUDSeitenzahl.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUDSeitenzahl.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDSeitenzahl.Name = "NUDSeitenzahl"
        Me.NUDSeitenzahl.Size = New System.Drawing.Size(77, 20)
        Me.NUDSeitenzahl.TabIndex = 12
        Me.NUDSeitenzahl.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CHKMittellinie
        '
        Me.CHKMittellinie.AutoSize = True
        Me.CHKMittellinie.Location = New System.Drawing.Point(75, 5)
        Me.CHKMittellinie.Name = "CHKMittellinie"
        Me.CHKMittellinie.Size = New System.Drawing.Size(78, 17)
        Me.CHKMittellinie.TabIndex = 14
        Me.CHKMittellinie.Text = "Mittell-Linie"
        Me.CHKMittellinie.UseVisualStyleBackColor = True
        '
        'CHKAlpha
        '
        Me.CHKAlpha.AutoSize = True
        Me.CHKAlpha.Location = New System.Drawing.Point(159, 5)
        Me.CHKAlpha.Name = "CHKAlpha"
        Me.CHKAlpha.Size = New System.Drawing.Size(53, 17)
        Me.CHKAlpha.TabIndex = 15
        Me.CHKAlpha.Text = "Alpha"
        Me.CHKAlpha.UseVisualStyleBackColor = True
        '
        'CHKRegister
        '
        Me.CHKRegister.AutoSize = True
        Me.CHKRegister.Location = New System.Drawing.Point(218, 5)
        Me.CHKRegister.Name = "CHKRegister"
        Me.CHKRegister.Size = New System.Drawing.Size(65, 17)
        Me.CHKRegister.TabIndex = 16
        Me.CHKRegister.Text = "Register"
        Me.CHKRegister.UseVisualStyleBackColor = True
        '
        'FRMSeitenMaße
        '
        Me.AcceptButton = Me.BTNOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BTNAbbrechen
        Me.ClientSize = New System.Drawing.Size(519, 515)
        Me.Controls.Add(Me.CHKRegister)
        Me.Controls.Add(Me.CHKAlpha)
        Me.Controls.Add(Me.CHKMittellinie)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.NUDSeitenzahl)
        Me.Controls.Add(Me.CHKKopfLinie)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TXTFußtext)
        Me.Controls.Add(Me.BTNAbbrechen)
        Me.Controls.Add(Me.BTNOk)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PicBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MinimumSize = New System.Drawing.Size(524, 509)
        Me.Name = "FRMSeitenMaße"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Seitenmaße"
        Me.TopMost = True
        CType(Me.PicBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NUDMitte, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.NUDUnten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDOben, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDRechts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDLinks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.NUDFuß, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDKopf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.NUDHöhe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDBreite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDSeitenzahl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PicBox As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadZweispaltig As System.Windows.Forms.RadioButton
    Friend WithEvents RadEinspaltig As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NUDOben As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NUDRechts As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NUDLinks As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents NUDUnten As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents NUDFuß As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents NUDKopf As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents NUDHöhe As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents NUDBreite As System.Windows.Forms.NumericUpDown
    Friend WithEvents BTNOk As System.Windows.Forms.Button
    Friend WithEvents BTNAbbrechen As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents NUDMitte As System.Windows.Forms.NumericUpDown
    Friend WithEvents TXTFußtext As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CHKKopfLinie As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents NUDSeitenzahl As System.Windows.Forms.NumericUpDown
    Friend WithEvents CHKMittellinie As System.Windows.Forms.CheckBox
    Friend WithEvents CHKAlpha As System.Windows.Forms.CheckBox
    Friend WithEvents CHKRegister As System.Windows.Forms.CheckBox
End Class
