' Stand-in for the phone's Microsoft.WindowsMobile.PocketOutlook, which this machine lacks: a
' contact is a name and a mobile number, read from contacts.txt by ChooseContactDialog.
Namespace Microsoft.WindowsMobile.PocketOutlook

    Public Enum ContactProperty
        MobileTelephoneNumber
    End Enum

    Public Class Contact
        Friend Name As String
        Public MobileTelephoneNumber As String

        Public Overrides Function ToString() As String
            Return Name & "  " & MobileTelephoneNumber
        End Function
    End Class

End Namespace
