Imports Microsoft.WindowsMobile.Forms

''' <summary>
''' Drives the CallBouncer form as the program and its user do: starts it as the program's main
''' form, on a settings and working folder of the test's own, rings and ends calls through the phone
''' stand-in's incoming-call.txt, answers the contact chooser and closes each message box, keeping
''' its text.
''' </summary>
Public Module Driver
    Public Folder As String
    Public Current As CallBouncer.CallBouncer
    Public Messages As New List(Of String)
    Public ContactsOffered As New List(Of String)
    ''' <summary>The contact the chooser picks; -1 cancels.</summary>
    Public ContactToPick As Integer = -1
    Private WithEvents Closer As Timer
    Private Const Hidden As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance

    ''' <summary>
    ''' The 13 settings lines: six bounce numbers, five allowed numbers, the trial date and the
    ''' registration line.
    ''' </summary>
    Function Settings(ByVal bounce As String(), Optional ByVal allowed As String() = Nothing, Optional ByVal trialDaysAgo As Integer = 0) As String()
        ReDim Preserve bounce(5)
        ReDim Preserve allowed(4)
        Return bounce.Concat(allowed).Concat({CStr(Today.AddDays(-trialDaysAgo)), ""}).ToArray()
    End Function

    Function Start(Optional ByVal lines As String() = Nothing) As CallBouncer.CallBouncer
        Folder = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName()) & IO.Path.DirectorySeparatorChar
        IO.Directory.CreateDirectory(Folder)
        Environment.CurrentDirectory = Folder
        If lines IsNot Nothing Then IO.File.WriteAllLines(Folder & "settings.txt", lines)
        Return Restart()
    End Function

    ''' <summary>Closes the last form and starts the main form again on the same folder.</summary>
    Function Restart() As CallBouncer.CallBouncer
        If Current IsNot Nothing Then Finish()
        Messages.Clear()
        If Closer Is Nothing Then Closer = New Timer With {.Interval = 50, .Enabled = True}
        Current = CallBouncer.My.MyProject.Forms.CallBouncer
        Current.SettingsPath = Folder
        Current.Show()
        Return Current
    End Function

    ''' <summary>
    ''' Closes the main form. Mono keeps a closed form alive, and its SystemState with it, so that is
    ''' unhooked too: it would go on bouncing calls into the next test's form.
    ''' </summary>
    Private Sub Finish()
        For Each state As Object In GetType(CallBouncer.CallBouncer).GetField("StateNotificationList", Hidden).GetValue(Current)
            state.GetType().GetField("ChangedEvent", Hidden).SetValue(state, Nothing)
        Next
        Current.Dispose()
    End Sub

    ''' <summary>settings.txt's lines, an empty last line among them.</summary>
    Function SavedLines() As String()
        Return IO.File.ReadAllText(Folder & "settings.txt").Split({Environment.NewLine}, StringSplitOptions.None)
    End Function

    Sub Ring(ByVal number As String)
        IO.File.WriteAllText(Folder & "incoming-call.txt", number)
        Pump()
    End Sub

    Sub EndCall()
        IO.File.Delete(Folder & "incoming-call.txt")
        Pump()
    End Sub

    Sub Click(ByVal link As LinkLabel)
        GetType(Control).GetMethod("OnClick", Hidden).Invoke(link, {EventArgs.Empty})
    End Sub

    ''' <summary>Runs the message loop for half a second, long enough for the stand-in to see a call.</summary>
    Sub Pump()
        Dim until As Date = Now.AddMilliseconds(500)
        Do While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Private Sub Closer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Closer.Tick
        For Each box As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If box.GetType().Name = "MessageBoxForm" Then
                Messages.Add(box.GetType().GetField("msgbox_text", Hidden).GetValue(box))
                box.Close()
            ElseIf TypeOf box Is ChooseContactDialog AndAlso box.Visible Then
                Dim list As ListBox = box.Controls.OfType(Of ListBox)().Single()
                ContactsOffered = list.Items.Cast(Of Object)().Select(Function(c) c.ToString()).ToList()
                list.SelectedIndex = ContactToPick
                box.DialogResult = If(ContactToPick < 0, DialogResult.Cancel, DialogResult.OK)
            End If
        Next
    End Sub
End Module
