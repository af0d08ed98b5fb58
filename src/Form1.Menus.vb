Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Menu buttons"
    ' The File, Edit, Map and Help buttons work as the Calc and Setup buttons of
    ' Form1.MenuCommands: the hover border, and the menu shown under the button.
    Private Sub MenuButton_MouseEnter(sender As System.Object, e As System.EventArgs) Handles ButtonMenuFile.MouseEnter, ButtonMenuEdit.MouseEnter, ButtonMenuMap.MouseEnter, ButtonMenuCalc.MouseEnter
        bdr1 = True
        CType(sender, Button).Refresh()
    End Sub
    Private Sub MenuButton_MouseLeave(sender As System.Object, e As System.EventArgs) Handles ButtonMenuFile.MouseLeave, ButtonMenuEdit.MouseLeave, ButtonMenuMap.MouseLeave
        bdr1 = False
        CType(sender, Button).Refresh()
    End Sub
    Private Sub MenuButton_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles ButtonMenuFile.Paint, ButtonMenuEdit.Paint, ButtonMenuMap.Paint
        Dim b As Button = CType(sender, Button)
        Try
            If (b.Enabled = True) Then
                If (bdr1) Then
                    Dim p As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.FromArgb(255, 15, 175, 250), 1I)
                    e.Graphics.DrawRectangle(p, New Drawing.Rectangle(0, 0, b.Width - 1, b.Height - 1))
                Else
                    Dim p As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.FromArgb(255, 12, 95, 161), 1I)
                    e.Graphics.DrawRectangle(p, New Drawing.Rectangle(0, 0, b.Width - 1, b.Height - 1))
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub MenuButton_Click(sender As Object, e As System.EventArgs) Handles ButtonMenuFile.Click, ButtonMenuEdit.Click, ButtonMenuMap.Click, ButtonMenuHelp.Click
        bdr1 = False
        ButtonMenuFile.Refresh()
        ButtonMenuEdit.Refresh()
        ButtonMenuMap.Refresh()
        ButtonMenuCalc.Refresh()
        ButtonMenuHelp.Refresh()
        ButtonMenuSetup.Refresh()
        Dim menu As ContextMenuStrip = ContextMenuFile
        If sender Is ButtonMenuEdit Then menu = ContextMenuEdit
        If sender Is ButtonMenuMap Then menu = ContextMenuStripMap
        If sender Is ButtonMenuHelp Then menu = ContextMenuHelp
        menu.Show(Me.Left + CType(sender, Button).Left + 8, Me.Top + PanelMenu.Height + 30)
        PanelMenu.Focus()
    End Sub
#End Region

#Region "Cut, Copy, Paste"
    Private Sub CopyToolStripMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenu.Click, CopyToolStripMenuItem.Click
        docopy()
    End Sub

    Private Sub PasteToolStripMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenu.Click, PasteToolStripMenuItem.Click
        dopaste()
    End Sub

    ''' <summary>
    ''' Cut, copy and paste go to the description box when it has focus, otherwise to the f cell at
    ''' (c, r), as doundo does. The cell takes the focus first, so that its Leave writes the changed
    ''' text into arr as it does for typed text.
    ''' </summary>
    Public Sub docut()
        Try
            If ActiveControl.Name = "TextBoxDescription" Then
                TextBoxDescription.Cut()
            Else
                f(c, r).Focus()
                f(c, r).Cut()
            End If
        Catch : End Try
    End Sub
    Public Sub docopy()
        Try
            If ActiveControl.Name = "TextBoxDescription" Then
                TextBoxDescription.Copy()
            Else
                f(c, r).Copy()
            End If
        Catch : End Try
    End Sub
    Public Sub dopaste()
        Try
            If ActiveControl.Name = "TextBoxDescription" Then
                TextBoxDescription.Paste()
            Else
                f(c, r).Focus()
                f(c, r).Paste()
            End If
        Catch : End Try
    End Sub

    Private Sub ContextMenuEdit_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuEdit.Opening
        ' Paste is offered only when the clipboard holds text, as in FormImage.editlabels.
        PasteToolStripMenu.Enabled = Clipboard.ContainsText()
    End Sub
#End Region

#Region "About and registration"
    Private Sub AboutToolStripMenu_Click(sender As System.Object, e As System.EventArgs) Handles AboutToolStripMenu.Click
        Dim s As String
        s = appname.Trim & vbCrLf & "Version " & System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString
        MessageBox.Show(s, "About", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub RegistrationToolStrip_Click(sender As System.Object, e As System.EventArgs) Handles RegistrationToolStrip.Click
        register()
    End Sub

    ''' <summary>
    ''' Asks for the license code and checks it with checklicense, which shows its own message and
    ''' leaves demo mode on when the code fails. A code that passes is kept in setup3, where
    ''' Form1_Load reads it.
    ''' </summary>
    Public Sub register()
        Dim s As String
        s = InputBox("Please enter the license code.", "Registration", "", 100, 100)
        ' A cancelled InputBox returns an empty string and exits here.
        If s.Trim = "" Then Exit Sub
        licensecode = s.Trim
        Try
            checklicense(17, 53)
        Catch ex As Exception
            demoversion = True
            licensecode = ""
            MessageBox.Show("You have entered an incorrect license code.  System reverts back to Demo mode.", "Registration", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        If demoversion Then Exit Sub
        Try
            Dim xmlWriter As New Xml.XmlTextWriter(setup3, System.Text.Encoding.UTF8)
            xmlWriter.WriteStartDocument()
            xmlWriter.WriteStartElement("Setup")
            xmlWriter.WriteStartElement("Lic")
            xmlWriter.WriteString(licensecode)
            xmlWriter.WriteEndElement()
            xmlWriter.WriteEndElement()
            xmlWriter.WriteEndDocument()
            xmlWriter.Flush()
            xmlWriter.Close()
        Catch ex As Exception
            MessageBox.Show("Error encountered when saving the license code.", "Registration", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        RegistrationToolStrip.Enabled = False
        ButtonDemo.Visible = False
        MessageBox.Show("Thank you for registering " & appname.Trim & ".", "Registration", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
#End Region

End Class
