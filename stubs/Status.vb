' Stand-in for the phone's Microsoft.WindowsMobile.Status, which this machine lacks. A call rings
' while incoming-call.txt exists in the working directory, its first line the caller's number;
' deleting the file ends the call. Changed is raised on the UI thread, from a Windows Forms timer,
' each time the ringing state or the number changes.
Namespace Microsoft.WindowsMobile.Status

    Public Enum SystemProperty
        PhoneIncomingCall
    End Enum

    Public Class ChangeEventArgs
        Inherits EventArgs
    End Class

    Public Delegate Sub ChangeEventHandler(ByVal sender As Object, ByVal args As ChangeEventArgs)

    Public Class SystemState
        Private Const CallFile As String = "incoming-call.txt"
        Private WithEvents Poll As New Timer With {.Interval = 100, .Enabled = True}
        Private LastState As String = False.ToString()

        Public Event Changed As ChangeEventHandler

        Public Sub New(ByVal watched As SystemProperty)
        End Sub

        Public Shared ReadOnly Property PhoneIncomingCall As Boolean
            Get
                Return IO.File.Exists(CallFile)
            End Get
        End Property

        Public Shared ReadOnly Property PhoneIncomingCallerNumber As String
            Get
                If Not PhoneIncomingCall Then Return Nothing
                Using reader As New IO.StreamReader(CallFile)
                    Return reader.ReadLine()
                End Using
            End Get
        End Property

        Private Sub Poll_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Poll.Tick
            Dim state As String = PhoneIncomingCall & PhoneIncomingCallerNumber
            If state <> LastState Then
                LastState = state
                RaiseEvent Changed(Me, New ChangeEventArgs())
            End If
        End Sub
    End Class

End Namespace
