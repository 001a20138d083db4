Public NotInheritable Class FRMAboutBox

    ''' <summary>
    ''' Runs once when the form first loads, before it is shown, so every label and the license text
    ''' are filled in before the user sees them.
    ''' </summary>
    Private Sub FRMAboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set the title of the form.
        Dim applicationTitle As String
        ' In Visual Basic a Nothing string compares equal to an empty string, so a missing title
        ' and a blank title both take the fallback branch.
        If My.Application.Info.Title <> "" Then
            applicationTitle = My.Application.Info.Title
        Else
            ' Strips only a trailing extension: an assembly name of HexDraw.exe would become
            ' HexDraw, while a name with no dot is used unchanged.
            applicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        ' With a title of HexDraw this yields the caption About HexDraw.
        Me.Text = String.Format("About {0}", applicationTitle)
        ' Initialize all of the text displayed on the About Box.
        Me.LabelProductName.Text = "HexDraw"
        ' Ausgabe accumulates the license text piece by piece; Vers holds the product-and-version
        ' phrase inserted into it.
        Dim Ausgabe As String
        Dim Vers As String
        ' bVoll is read here but not set in this form, so its value must already be decided when
        ' the dialog opens; the label and Vers are set together so the license wording names the
        ' same edition the version label shows.
        If bVoll Then
            Me.LabelVersion.Text = "Version 1.1"
            Vers = "HexDraw 1.1"
        Else
            Me.LabelVersion.Text = "Trial Version 1.1"
            Vers = "HexDraw 1.1 Trial Version"
        End If

        Me.LabelCopyright.Text = "Copyright 2008 by Jane Roe. All rights reserved."
        Me.LabelCompanyName.Text = "Jane Roe Software Works."
        ' Plus binds tighter than ampersand, so pieces joined with + are concatenated first;
        ' because every operand is a string the final text is the same either way. This opening
        ' paragraph has no line breaks until its final vbCrLf.
        Ausgabe = "END-USER LICENSE AGREEMENT FOR " & Vers & "   " + _
                "IMPORTANT PLEASE READ THE TERMS AND CONDITIONS OF THIS LICENSE AGREEMENT CAREFULLY BEFORE CONTINUING WITH THIS PROGRAM INSTALL " + _
                "Jane Roe Software Works End-User License Agreement ('EULA') is a legal agreement between you (either an individual " + _
                "or a single entity) and Jane Roe Software Works. for the Jane Roe Software Works’s " & Vers & "  " + _
                "identified above which may include associated software components, media, printed materials, and 'online' or electronic documentation. " + _
                "By installing, copying, or otherwise using the " & Vers & " , you agree to be bound by the terms of this EULA. " + _
                "This license agreement represents the entire agreement concerning the program between you and Jane Roe Software Works, (referred to as 'licenser'), and it supersedes any prior proposal, representation, or understanding between the parties. " + _
                 "If you do not agree to the terms of this EULA, do not install or use the " & Vers & " . " + vbCrLf

        ' Each following section is appended to Ausgabe with its own vbCrLf so headings and
        ' paragraphs start on new lines when displayed.
        Ausgabe = Ausgabe + "The " & Vers & "  is protected by copyright laws and international copyright treaties, as well as other intellectual property laws and treaties. The " & Vers & "  is licensed, not sold. " + vbCrLf
        Ausgabe = Ausgabe + "1. GRANT OF LICENSE. " + vbCrLf
        ' The numbered sections form one continued expression; the only doubled vbCrLf, after the
        ' section 2 heading, leaves a blank line there.
        Ausgabe = Ausgabe + "The " & Vers & "  is licensed as follows: " + vbCrLf & _
         "(a) Installation and Use." + vbCrLf & _
         "Jane Roe Software Works grants you the right to install and use copies of the " & Vers & "  " & Vers & " on your computer running a validly licensed copy of the operating system for which the " & Vers & "  was designed [e.g., Windows 95, Windows NT, Windows 98, Windows 2000 , Windows 2003, Windows XP, Windows ME, Windows Vista]." + vbCrLf & _
         "(b) Backup Copies." + vbCrLf & _
         "You may also make copies of the " & Vers & "  as may be necessary for backup and archival purposes." + vbCrLf & _
         "2. DESCRIPTION OF OTHER RIGHTS AND LIMITATIONS." & vbCrLf & vbCrLf & _
         "(a) Maintenance of Copyright Notices." + vbCrLf & _
         "You must not remove or alter any copyright notices on any and all copies of the " & Vers & " ." & vbCrLf & _
         "(b) Distribution." + vbCrLf & _
         "You may not distribute registered copies of the " & Vers & "  to third parties. Evaluation versions available for download from Jane Roe Software Works’s websites may be freely distributed." + vbCrLf & _
         "(c) Prohibition on Reverse Engineering, Decompilation, and Disassembly." + vbCrLf & _
         "You may not reverse engineer, decompile, or disassemble the " & Vers & " , except and only to the extent that such activity is expressly permitted by applicable law notwithstanding this limitation. " + vbCrLf & _
         "(d) Rental." + vbCrLf & _
         "You may not rent, lease, or lend the " & Vers & " ." & vbCrLf & _
         "(e) Support Services." + vbCrLf & _
         "Jane Roe Software Works may provide you with support services related to the " & Vers & "  ('Support Services'). Any supplemental software code provided to you as part of the Support Services shall be considered part of the " & Vers & "  and subject to the terms and conditions of this EULA. " + vbCrLf & _
         "(f) Compliance with Applicable Laws." + vbCrLf & _
         "You must comply with all applicable laws regarding use of the " & Vers & " ." + vbCrLf & _
         "3. TERMINATION " + vbCrLf & _
         "Without prejudice to any other rights, Jane Roe Software Works may terminate this EULA if you fail to comply with the terms and conditions of this EULA. In such event, you must destroy all copies of the " & Vers & "  in your possession." + vbCrLf & _
         "4 : .COPYRIGHT" + vbCrLf & _
         "All title, including but not limited to copyrights, in and to the " & Vers & "  and any copies thereof are owned by Jane Roe Software Works or its suppliers. All title and intellectual property rights in and to the content which may be accessed through use of the " & Vers & "  is the property of the respective content owner and may be protected by applicable copyright or other intellectual property laws and treaties. This EULA grants you no rights to use such content. All rights not expressly granted are reserved by Jane Roe Software Works. " + vbCrLf & _
         "5. NO WARRANTIES" + vbCrLf & _
         "Jane Roe Software Works expressly disclaims any warranty for the " & Vers & " . The " & Vers & "  is provided ‘As Is’ without any express or implied warranty of any kind, including but not limited to any warranties of merchantability, noninfringement, or fitness of a particular purpose. Jane Roe Software Works does not warrant or assume responsibility for the accuracy or completeness of any information, text, graphics, links or other items contained within the " & Vers & " . Jane Roe Software Works makes no warranties respecting any harm that may be caused by the transmission of a computer virus, worm, time bomb, logic bomb, or other such computer program. Jane Roe Software Works further expressly disclaims any warranty or representation to Authorized Users or to any third party." + vbCrLf & _
         "6. LIMITATION OF LIABILITY" + vbCrLf & _
         "In no event shall Jane Roe Software Works be liable for any damages (including, without limitation, lost profits, business interruption, or lost information) rising out of ‚Authorized Users' use of or inability to use the " & Vers & " , even if Jane Roe Software Works has been advised of the possibility of such damages. In no event will Jane Roe Software Works be liable for loss of data or for indirect, special, incidental, consequential (including lost profit), or other damages based in contract, tort or otherwise. Jane Roe Software Works shall have no liability with respect to the content of the " & Vers & "  or any part thereof, including but not limited to errors or omissions contained therein, libel, infringements of rights of publicity, privacy, trademark rights, business interruption, personal injury, loss of privacy, moral rights or the disclosure of confidential information. " + vbCrLf


        ' Assigned once after the text is complete, so the box is updated a single time rather
        ' than after each append.
        TextBoxDescription.Text = Ausgabe
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' Closing is the only action; nothing is saved from the dialog.
        Me.Close()
    End Sub

    Private Sub HexdrawLinkLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles HexdrawLinkLabel.LinkClicked
        Try
            ' The target has no scheme, so opening it depends on the shell resolving the string to
            ' a browser; if it cannot, Process.Start throws.
            System.Diagnostics.Process.Start("www.drawing-tool.example")
        Catch ex As Exception
            ' Any exception from the launch is passed to Fehler with an empty second argument, so
            ' it does not propagate out of the click handler.
            Fehler(ex, "")
        End Try
    End Sub

End Class
