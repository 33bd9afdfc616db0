' Stand-in for the phone's Microsoft.WindowsMobile.Telephony, which this machine lacks. The
' program only constructs a Phone.
Namespace Microsoft.WindowsMobile.Telephony

    Public Class Phone
    End Class

End Namespace
