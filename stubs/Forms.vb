' Stand-in for the phone's Microsoft.WindowsMobile.Forms, which this machine lacks: a small modal
' window in place of the Outlook contact chooser. It lists the contacts in contacts.txt in the
' working directory, one a line: name, a tab, mobile number.
Imports Microsoft.WindowsMobile.PocketOutlook

Namespace Microsoft.WindowsMobile.Forms

    Public Class ChooseContactDialog
        Inherits Form

        Public RequiredProperties As ContactProperty() = {}
        Public SelectedContact As Contact
        Private Contacts As New ListBox With {.Dock = DockStyle.Fill}

        Public Sub New()
            Text = "Choose Contact"
            Controls.Add(Contacts)
            Controls.Add(New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom})
            Controls.Add(New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Dock = DockStyle.Bottom})
        End Sub

        ''' <summary>
        ''' The mobile number is the only property a contact here has, so a contact without one is
        ''' left out when it is required.
        ''' </summary>
        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            If IO.File.Exists("contacts.txt") Then
                For Each line As String In IO.File.ReadAllLines("contacts.txt")
                    Dim fields() As String = (line & ControlChars.Tab).Split(ControlChars.Tab)
                    Dim mobile As String = fields(1).Trim()
                    If mobile <> "" OrElse Array.IndexOf(RequiredProperties, ContactProperty.MobileTelephoneNumber) < 0 Then
                        Contacts.Items.Add(New Contact With {.Name = fields(0), .MobileTelephoneNumber = mobile})
                    End If
                Next
            End If
            MyBase.OnLoad(e)
        End Sub

        Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
            SelectedContact = Contacts.SelectedItem
            If SelectedContact Is Nothing Then DialogResult = DialogResult.Cancel
            MyBase.OnFormClosing(e)
        End Sub
    End Class

End Namespace
