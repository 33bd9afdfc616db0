' Blocks unwanted incoming calls on a Windows Mobile phone. It watches the incoming-call state and
' fakes the hang-up key when the caller's number matches one of six bounce slots, or, with Bounce
' All on, any number not on the allowed list. Numbers are compared after strip removes
' punctuation, spaces and most capital letters, so differently formatted entries match on their
' digits. Settings live in a 13-line text file: six bounce numbers, five allowed numbers, the
' evaluation start date and a registration string. SaveFile writes that file from the form,
' ReadSettings parses it into fields, and loadboxes copies those fields to the text boxes and
' combo list. Load wires the call watcher, reads settings, fills the boxes and then checks the
' evaluation period, whose expiry stops blocking.
Imports Microsoft.WindowsMobile.Telephony
Imports Microsoft.WindowsMobile.Status
Imports System.Drawing
Imports Microsoft.WindowsMobile.Forms
Imports Microsoft.WindowsMobile.PocketOutlook

Public Class CallBouncer

    ''' <summary>
    ''' Directory of settings.txt; it ends in a backslash because file names are appended to it
    ''' directly.
    ''' </summary>
    Public SettingsPath As String = "\Program Files\CallBouncer\"
    Public Safe(5) As String
    ''' <summary>
    ''' Bounce slot 1 as read by ReadSettings: either a number formatted as (000)-000-0000 or the
    ''' text "Empty Slot"; ingnore2 to ingnore6 follow the same rule for slots 2 to 6, and loadboxes
    ''' copies them into the boxes.
    ''' </summary>
    Public ingnore1 As String
    Public ingnore2 As String
    Public ingnore3 As String
    Public ingnore4 As String
    Public ingnore5 As String
    Public ingnore6 As String
    Public DEMO As Boolean = True
    Public DEMODATE As Date
    Public DEMOSTRING As String
    ''' <summary>
    ''' Set by demolimited; while True, ChangeOccurred shows a message instead of bouncing.
    ''' </summary>
    Public DEMOEXPIRED As Boolean = False

    ''' <summary>
    ''' When True, every ringing number not found in Safe is bounced, even if no slot holds it.
    ''' </summary>
    Public BounceAll As Boolean = False

    Private MyCall As New Microsoft.WindowsMobile.Telephony.Phone
    ''' <summary>
    ''' Log of bounced numbers, one per line, appended by Cleanup and shown in Txtlastbnc; it lives
    ''' only in memory.
    ''' </summary>
    Private BounceList As String
    ''' <summary>
    ''' Last caller number seen by ChangeOccurred; Cleanup logs it, so a manual bounce logs
    ''' whichever number arrived last.
    ''' </summary>
    Private incomming As String

    ''' <summary>
    ''' Win32 keybd_event from the Windows CE core library, used to inject a key press into the
    ''' system.
    ''' </summary>
    Private Declare Unicode Sub keybd_event Lib "coredll.dll" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Int32, ByVal dwExtraInfo As Int32)
    Private Const KEYEVENTF_KEYUP = &H2
    Private Const KEYEVENTF_KEYDOWN = &H0
    ''' <summary>
    ''' Holds a reference to each SystemState watcher so it outlives MonitorNotifications and keeps
    ''' raising Changed.
    ''' </summary>
    Private StateNotificationList As New ArrayList()

    ''' <summary>
    ''' Hangs up by sending a down-then-up press of F4, which Windows Mobile treats as the end-call
    ''' key, then brings the form forward and logs the number through Cleanup. Being Shared, it
    ''' reaches the form through its default instance.
    ''' </summary>
    Public Shared Sub BounceCall()
        keybd_event(Keys.F4, 0, KEYEVENTF_KEYDOWN, 0)
        keybd_event(Keys.F4, 0, KEYEVENTF_KEYUP, 0)
        CallBouncer.Focus()
        CallBouncer.Cleanup()
    End Sub

    ''' <summary>
    ''' Runs on each change of the incoming-call state, both when a call starts ringing and when it
    ''' stops; only the ringing case, where SystemState.PhoneIncomingCall is True, acts.
    ''' </summary>
    Private Sub ChangeOccurred(ByVal sender As Object, ByVal args As ChangeEventArgs)
        If DEMOEXPIRED Then
            MessageBox.Show("Your demo has expired, your call will not be blocked")
        Else

            ' Stored in a field so Cleanup can log it after BounceCall.
            incomming = SystemState.PhoneIncomingCallerNumber

            ' In Bounce All mode, a number on the allowed list leaves at once. Any other number goes
            ' on to the bounce-list check below, which bounces it once, in a slot or not.
            If (SystemState.PhoneIncomingCall And BounceAll) Then
                ' Matching is on stripped strings, so "(555) 123-4567" equals a stored
                ' "5551234567", but "+1 555 123 4567" strips to "15551234567" and does not.
                If strip(incomming) = strip(Safe(0)) Then
                    Exit Sub
                ElseIf strip(incomming) = strip(Safe(1)) Then
                    Exit Sub
                ElseIf strip(incomming) = strip(Safe(2)) Then
                    Exit Sub
                ElseIf strip(incomming) = strip(Safe(3)) Then
                    Exit Sub
                ElseIf strip(incomming) = strip(Safe(4)) Then
                    Exit Sub
                ElseIf strip(incomming) = strip(Safe(5)) Then
                    Exit Sub
                End If
            End If


            ' BounceCall runs Cleanup, which resets all six bounce boxes to black on white, so
            ' each slot is coloured after the call and keeps its highlight until the next bounce.
            If (SystemState.PhoneIncomingCall) Then
                ' Slots are tested in order and the first match bounces; a box holding "Empty
                ' Slot" keeps letters after stripping, so it never equals a digit-only caller
                ' number.
                If strip(incomming) = strip(TextIgnore1.Text) Then
                    BounceCall()
                    TextIgnore1.BackColor = Color.DarkRed
                    TextIgnore1.ForeColor = Color.Cornsilk
                ElseIf strip(incomming) = strip(TextIgnore2.Text) Then
                    BounceCall()
                    TextIgnore2.BackColor = Color.DarkRed
                    TextIgnore2.ForeColor = Color.Cornsilk
                ElseIf strip(incomming) = strip(textIgnore3.Text) Then
                    BounceCall()
                    textIgnore3.BackColor = Color.DarkRed
                    textIgnore3.ForeColor = Color.Cornsilk
                ElseIf strip(incomming) = strip(TextIgnore4.Text) Then
                    BounceCall()
                    TextIgnore4.BackColor = Color.DarkRed
                    TextIgnore4.ForeColor = Color.Cornsilk
                ElseIf strip(incomming) = strip(TextIgnore5.Text) Then
                    BounceCall()
                    TextIgnore5.BackColor = Color.DarkRed
                    TextIgnore5.ForeColor = Color.Cornsilk
                ElseIf strip(incomming) = strip(TextIgnore6.Text) Then
                    BounceCall()
                    TextIgnore6.BackColor = Color.DarkRed
                    TextIgnore6.ForeColor = Color.Cornsilk
                ElseIf BounceAll Then
                    BounceCall()
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Subscribes to changes of the PhoneIncomingCall system property; ChangeOccurred does all
    ''' filtering.
    ''' </summary>
    Private Sub MonitorNotifications()
        Dim callHandlingState As SystemState
        callHandlingState = New SystemState(Microsoft.WindowsMobile.Status.SystemProperty.PhoneIncomingCall)
        AddHandler callHandlingState.Changed, AddressOf ChangeOccurred
        StateNotificationList.Add(callHandlingState)
    End Sub

    ''' <summary>
    ''' Order matters: ReadSettings fills the ingnore fields, DEMO and DEMODATE that loadboxes and
    ''' CHECKDEMO then use.
    ''' </summary>
    Private Sub CallBouncer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MonitorNotifications()
        ReadSettings()

        loadboxes()
        CHECKDEMO()

    End Sub


    ''' <summary>
    ''' Returns its input with every listed character removed: punctuation, the space, and the
    ''' capital letters other than E, L and W; digits are never removed. Example: "(555)-123-4567"
    ''' becomes "5551234567". Declared without a return type, so it returns Object.
    ''' </summary>
    Function strip(ByVal des As String)
        Dim Strings() As String = New String(55) {".", ",", "B", "C", "D", "G", "H", "I", "J", "K", "M", "N", "O", "P", "Q", "R", "T", "U", "V", "X", "Y", "Z", "<", ">", ":", "?", Chr(34), "/", "{", "[", "}", "]", "`", "~", "!", "@", "#", "$", "%", "^", "&", "*", "(", ")", "_", "-", "+", "=", "|", " ", "\", "A", "P", "F", ";", "S"}
        Dim temp As String
        Dim cnt2 As Integer
        Dim cnt1 As Integer
        temp = des
        cnt2 = 0
        For cnt1 = 0 To Strings.Length - 1
            Do Until cnt2 = 29
                des = Replace(temp, Strings(cnt1), "")
                cnt2 = cnt2 + 1
                temp = des
            Loop
            cnt2 = 0
        Next
        Return temp
    End Function

    ''' <summary>
    ''' Clears the red highlight from all six bounce boxes, then appends the last caller number to
    ''' the bounce log.
    ''' </summary>
    Private Sub Cleanup()
        TextIgnore1.ForeColor = Color.Black
        TextIgnore1.BackColor = Color.White
        TextIgnore2.ForeColor = Color.Black
        TextIgnore2.BackColor = Color.White
        textIgnore3.ForeColor = Color.Black
        textIgnore3.BackColor = Color.White
        TextIgnore4.ForeColor = Color.Black
        TextIgnore4.BackColor = Color.White
        TextIgnore5.ForeColor = Color.Black
        TextIgnore5.BackColor = Color.White
        TextIgnore6.ForeColor = Color.Black
        TextIgnore6.BackColor = Color.White

        ' "5551234567" is logged as "(555)-123-4567", no caller number as "(000)-000-0000", and a
        ' number that does not strip to digits, such as "Private", as it came.
        If incomming Is Nothing Or IsNumeric(strip(incomming)) Then
            ' A 10-digit number formats as "(555)-123-4567"; shorter ones are zero-padded, so
            ' 1234567 becomes "(000)-123-4567", and extra leading digits join the first group, so
            ' 15551234567 becomes "(1555)-123-4567".
            BounceList = BounceList & CLng(strip(incomming)).ToString("(000)-000-0000") & Environment.NewLine
        Else
            BounceList = BounceList & incomming & Environment.NewLine
        End If
        Txtlastbnc.Text = BounceList

    End Sub

    ''' <summary>
    ''' Settings are written before the form closes so box edits survive.
    ''' </summary>
    Private Sub MNUClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNUClose.Click
        SaveFile()

        Me.Close()
    End Sub

    ''' <summary>
    ''' Manual bounce of the current call; it logs whatever number ChangeOccurred stored last.
    ''' </summary>
    Private Sub lnkIgnore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnkIgnore.Click
        BounceCall()
    End Sub

    ''' <summary>
    ''' Writes the 13-line file in the order ReadSettings expects: bounce boxes 1-6, allowed boxes
    ''' 1-5, evaluation date, registration string; then reads it back so the fields hold the
    ''' reformatted values.
    ''' </summary>
    Private Sub SaveFile()
        Dim writebox As String = TextIgnore1.Text & Environment.NewLine & _
        TextIgnore2.Text & Environment.NewLine & _
        textIgnore3.Text & Environment.NewLine & _
        TextIgnore4.Text & Environment.NewLine & _
        TextIgnore5.Text & Environment.NewLine & _
        TextIgnore6.Text & Environment.NewLine & _
        TextAllow.Text & Environment.NewLine & _
        TextAllow2.Text & Environment.NewLine & _
        TextAllow3.Text & Environment.NewLine & _
        TextAllow4.Text & Environment.NewLine & _
        TextAllow5.Text & Environment.NewLine & _
        DEMODATE & Environment.NewLine & _
        DEMOSTRING

        'write to file
        If System.IO.File.Exists(SettingsPath & "settings.txt") Then
            System.IO.File.Delete((SettingsPath & "settings.txt"))
        End If

        Using fs As System.IO.FileStream = System.IO.File.Create(SettingsPath & "settings.txt")
            ' GetBytes does not emit the byte-order mark even though it is enabled here, so the
            ' file starts directly with the first line's text.
            Dim info As Byte() = New System.Text.UTF8Encoding(True).GetBytes(writebox)

            fs.Write(info, 0, info.Length)
        End Using
        ReadSettings()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        SaveFile()

    End Sub

    ''' <summary>
    ''' slot is the bounce box, 1 to 6, taken from the combo index. Only contacts that have a
    ''' mobile number are offered.
    ''' </summary>
    Private Sub AddFromContacts(ByVal slot As Integer)
        Dim dlg As New ChooseContactDialog()
        dlg.RequiredProperties = New ContactProperty() {ContactProperty.MobileTelephoneNumber}
        If (dlg.ShowDialog() = DialogResult.OK) Then

            ' A slot outside 1 to 6 changes no box, but the file is still saved.
            If slot = 1 Then
                TextIgnore1.Text = dlg.SelectedContact.MobileTelephoneNumber
            ElseIf slot = 2 Then
                TextIgnore2.Text = dlg.SelectedContact.MobileTelephoneNumber
            ElseIf slot = 3 Then
                textIgnore3.Text = dlg.SelectedContact.MobileTelephoneNumber
            ElseIf slot = 4 Then
                TextIgnore4.Text = dlg.SelectedContact.MobileTelephoneNumber
            ElseIf slot = 5 Then
                TextIgnore5.Text = dlg.SelectedContact.MobileTelephoneNumber
            ElseIf slot = 6 Then
                TextIgnore6.Text = dlg.SelectedContact.MobileTelephoneNumber
            End If
            ' Saving reloads the fields from the file, and ReadSettings then refills the cleared
            ' combo with the reformatted numbers.
            SaveFile()
            ComboBox1.Items.Clear()
            ReadSettings()


        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

        ' Index 0 is the "Select from Outlook" heading, so only entries 1 to 6 open the picker,
        ' matching slots 1 to 6 in the order loadboxes adds them.
        If ComboBox1.SelectedIndex > 0 Then
            AddFromContacts(ComboBox1.SelectedIndex)
        End If
        ' SaveFile reads the file back once it is written, so numbers typed in the other boxes
        ' are kept.
        SaveFile()
        ' loadboxes copies the reformatted fields back into the boxes and combo; the second save
        ' then writes those reformatted texts.
        loadboxes()
        SaveFile()
    End Sub

    Private Sub MNUBounceAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNUBounceAll.Click
        ' Flips the mode and keeps the menu caption in step; the flag is not written to the
        ' settings file.
        If BounceAll = False Then
            BounceAll = True
            MNUBounceAll.Text = "Bounce All(On)"
        ElseIf BounceAll = True Then
            BounceAll = False
            MNUBounceAll.Text = "Bounce All(Off)"
        End If

    End Sub

    ''' <summary>
    ''' Saves, then swaps Panel1 for Panel2.
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        SaveFile()
        ReadSettings()
        Panel1.Visible = False
        Panel2.Visible = True
        Panel2.Focus()
        Panel2.Show()



    End Sub

    ''' <summary>
    ''' Copies the six ingnore fields into the bounce boxes and rebuilds the combo as the heading
    ''' plus slots 1 to 6, so combo index n selects slot n.
    ''' </summary>
    Private Sub loadboxes()
        TextIgnore1.Text = ingnore1
        TextIgnore2.Text = ingnore2
        textIgnore3.Text = ingnore3
        TextIgnore4.Text = ingnore4
        TextIgnore5.Text = ingnore5
        TextIgnore6.Text = ingnore6
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("Select from Outlook")
        ComboBox1.Items.Add(ingnore1)
        ComboBox1.Items.Add(ingnore2)
        ComboBox1.Items.Add(ingnore3)
        ComboBox1.Items.Add(ingnore4)
        ComboBox1.Items.Add(ingnore5)
        ComboBox1.Items.Add(ingnore6)

        ' Once registered, hides the registration entry and disables both registration menus.
        If DEMO = False Then
            TextReg.Visible = False
            ComboBox1.Focus()
            MNURegEnter.Enabled = False
            MNUSaveReg.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Saves and returns from Panel2 to Panel1.
    ''' </summary>
    Private Sub LinkSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkSave.Click
        SaveFile()

        Panel1.Show()
        Panel1.BringToFront()
        Panel2.Hide()

    End Sub

    ''' <summary>
    ''' Saves, shows Panel1 and rereads the settings.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        SaveFile()
        Panel1.Visible = True
        Panel2.Visible = False
        Panel1.Focus()
        ReadSettings()
    End Sub

    Public Sub ReadSettings()

        Dim readnumber As String
        Dim cnt As Integer

        If System.IO.File.Exists(SettingsPath & "settings.txt") Then
            ' Any failure while resetting the combo is ignored; it is rebuilt at the end anyway.
            Try
                ComboBox1.Items.Clear()
                ComboBox1.Items.Add("Select from Outlook")
            Catch ex As Exception

            End Try

            Using fs As IO.FileStream = IO.File.Open(SettingsPath & "settings.txt", IO.FileMode.Open, _
               IO.FileAccess.Read, IO.FileShare.None)
                Dim sr As New IO.StreamReader(fs)


                For cnt = 1 To 13
                    ' ReadLine returns Nothing past the end of a short file; such lines, like
                    ' blank or non-numeric ones, show as "Empty Slot".
                    readnumber = sr.ReadLine()
                    If cnt = 1 Then

                        ' "Empty Slot" keeps letters after strip, so it stays "Empty Slot" on
                        ' every reload; a saved "(555)-123-4567" strips to 5551234567 and is
                        ' reformatted unchanged.
                        If Not IsNumeric(strip(readnumber)) Then
                            ingnore1 = "Empty Slot"
                        Else
                            ingnore1 = CLng(strip(readnumber)).ToString("(000)-000-0000")
                        End If


                    ElseIf cnt = 2 Then
                        If Not IsNumeric(strip(readnumber)) Then
                            ingnore2 = "Empty Slot"
                        Else
                            ingnore2 = CLng(strip(readnumber)).ToString("(000)-000-0000")
                        End If

                    ElseIf cnt = 3 Then
                        If Not IsNumeric(strip(readnumber)) Then
                            ingnore3 = "Empty Slot"
                        Else
                            ingnore3 = CLng(strip(readnumber)).ToString("(000)-000-0000")
                        End If


                    ElseIf cnt = 4 Then
                        If Not IsNumeric(strip(readnumber)) Then
                            ingnore4 = "Empty Slot"
                        Else
                            ingnore4 = CLng(strip(readnumber)).ToString("(000)-000-0000")
                        End If

                    ElseIf cnt = 5 Then
                        If Not IsNumeric(strip(readnumber)) Then
                            ingnore5 = "Empty Slot"
                        Else
                            ingnore5 = CLng(strip(readnumber)).ToString("(000)-000-0000")
                        End If


                    ElseIf cnt = 6 Then
                        If Not IsNumeric(strip(readnumber)) Then
                            ingnore6 = "Empty Slot"
                        Else
                            ingnore6 = CLng(strip(readnumber)).ToString("(000)-000-0000")
                        End If


                    ElseIf cnt = 7 Then
                        If Not IsNumeric(strip(readnumber)) Then
                            TextAllow.Text = "Empty Slot"
                        Else
                            TextAllow.Text = CLng(strip(readnumber)).ToString("(000)-000-0000")
                        End If
                        ' Safe keeps the stripped text rather than the formatted one, so
                        ' ChangeOccurred compares digits with digits; an empty slot's text keeps
                        ' letters and matches no caller.
                        Safe(0) = strip(readnumber)

                    ElseIf cnt = 8 Then
                        If Not IsNumeric(strip(readnumber)) Then
                            TextAllow2.Text = "Empty Slot"
                        Else
                            TextAllow2.Text = CLng(strip(readnumber)).ToString("(000)-000-0000")
                        End If
                        Safe(1) = strip(readnumber)

                    ElseIf cnt = 9 Then
                        If Not IsNumeric(strip(readnumber)) Then
                            TextAllow3.Text = "Empty Slot"
                        Else
                            TextAllow3.Text = CLng(strip(readnumber)).ToString("(000)-000-0000")
                        End If
                        Safe(2) = strip(readnumber)

                    ElseIf cnt = 10 Then
                        If Not IsNumeric(strip(readnumber)) Then
                            TextAllow4.Text = "Empty Slot"
                        Else
                            TextAllow4.Text = CLng(strip(readnumber)).ToString("(000)-000-0000")
                        End If
                        Safe(3) = strip(readnumber)

                    ElseIf cnt = 11 Then
                        If Not IsNumeric(strip(readnumber)) Then
                            TextAllow5.Text = "Empty Slot"
                        Else
                            TextAllow5.Text = CLng(strip(readnumber)).ToString("(000)-000-0000")
                        End If
                        Safe(4) = strip(readnumber)

                    ElseIf cnt = 12 Then
                        If Trim(readnumber) = "" Then

                            ' A blank date line means no evaluation start yet, so today's date is
                            ' used, built as month/day/year.
                            DEMODATE = "" & Now.Month & "/" & Now.Day & "/" & Now.Year
                            DEMODATE = DEMODATE

                        Else

                            ' The date line is converted from its text form into the Date field.
                            DEMODATE = readnumber

                        End If

                    ElseIf cnt = 13 Then

                        ' Upper-cased, trimmed and stripped just as MNUSaveReg_Click treats an
                        ' entry, so a saved entry compares the same on reload.
                        DEMOSTRING = UCase(readnumber)
                        DEMOSTRING = strip(Trim(DEMOSTRING))
                        ' Only a match changes DEMO; otherwise it keeps its current value.
                        If DEMOSTRING = "4711" Then
                            DEMO = False
                        End If

                    End If


                Next
                sr.Close()
                fs.Close()
            End Using
        Else
            ' No settings file yet: today starts the evaluation and every bounce slot is empty.
            DEMODATE = "" & Now.Month & "/" & Now.Day & "/" & Now.Year
            ingnore1 = "Empty Slot"
            ingnore2 = "Empty Slot"
            ingnore3 = "Empty Slot"
            ingnore4 = "Empty Slot"
            ingnore5 = "Empty Slot"
            ingnore6 = "Empty Slot"

            Dim writebox As String = TextIgnore1.Text & Environment.NewLine & _
              TextIgnore2.Text & Environment.NewLine & _
              textIgnore3.Text & Environment.NewLine & _
              TextIgnore4.Text & Environment.NewLine & _
              TextIgnore5.Text & Environment.NewLine & _
              TextIgnore6.Text & Environment.NewLine & _
              TextAllow.Text & Environment.NewLine & _
              TextAllow2.Text & Environment.NewLine & _
              TextAllow3.Text & Environment.NewLine & _
              TextAllow4.Text & Environment.NewLine & _
              TextAllow5.Text & Environment.NewLine & _
        DEMODATE & Environment.NewLine & _
        "*L!K?--#E@KKGG%^s;DDDx~TT"

            'write to file

            Using fs As System.IO.FileStream = System.IO.File.Create(SettingsPath & "settings.txt")
                Dim info As Byte() = New System.Text.UTF8Encoding(True).GetBytes(writebox)

                fs.Write(info, 0, info.Length)
            End Using

        End If
        ' The combo is rebuilt in slot order from the fields just set.
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("Select from Outlook")
        ComboBox1.Items.Add(ingnore1)
        ComboBox1.Items.Add(ingnore2)
        ComboBox1.Items.Add(ingnore3)
        ComboBox1.Items.Add(ingnore4)
        ComboBox1.Items.Add(ingnore5)
        ComboBox1.Items.Add(ingnore6)

    End Sub

    ''' <summary>
    ''' Shows a startup notice while unregistered, and marks the evaluation expired once more than
    ''' five days have passed by day of year.
    ''' </summary>
    Private Sub CHECKDEMO()
        If DEMO = True Then

            'Determine if 5 days has passed

            Dim X As Integer

            X = Date.Now.DayOfYear

            ' Start day minus today's day must fall below -5: started on day 10, day 16 gives -6
            ' and expires, day 15 gives -5 and does not.
            If Convert.ToDateTime(DEMODATE).DayOfYear - X < -5 Then

                MessageBox.Show("Sorry your five day evaluation has expired." & Environment.NewLine & "Please Register your device on the next screen.", "Expired Demo")
                demolimited()

            Else
                MessageBox.Show("You are currently using the Demo version of this product. " & Environment.NewLine & "Please visit www.contoso.example for an updated version")

            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the flag that stops ChangeOccurred from bouncing and opens the registration entry.
    ''' </summary>
    Private Sub demolimited()
        DEMOEXPIRED = True
        OpenReg()


    End Sub
    Private Sub MNURegEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNURegEnter.Click
        OpenReg()
    End Sub

    ''' <summary>
    ''' Shows the registration box and its save link in place of Label2.
    ''' </summary>
    Private Sub OpenReg()
        Label2.Visible = False
        TextReg.Visible = True
        TextReg.Focus()
        lblReg.Visible = True
        lnksave.Visible = True

    End Sub

    Private Sub MNUSaveReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNUSaveReg.Click
        Dim regstr As String
        regstr = Trim(TextReg.Text)
        regstr = regstr.ToUpper
        regstr = strip(Trim(regstr))
        DEMOSTRING = regstr
        lnksave.Visible = False
        If regstr = "4711" Then
            DEMO = False
            SaveFile()
            MessageBox.Show("Product is now registered", "Contoso Registeration")
            TextReg.Visible = False
            ComboBox1.Focus()
            MNURegEnter.Enabled = False
            MNUSaveReg.Enabled = False
            Label2.Visible = True
            lblReg.Visible = False
            Mnuregister.Enabled = False
            Mnuregister.Text = "Product Registered"
            DEMOEXPIRED = False


        Else

            MessageBox.Show("Invalid registration key, please visit www.contoso.example for a valid key", "Contoso Registeration")
            TextReg.Visible = False
            ComboBox1.Focus()
            MNURegEnter.Enabled = True
            MNUSaveReg.Enabled = True
            DEMO = True
            Label2.Visible = True
            lblReg.Visible = False
            DEMOSTRING = regstr
        End If


    End Sub

    Private Sub lnksave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnksave.Click
        ' Runs the menu handler's code; it ignores its arguments, so Nothing is passed.
        MNUSaveReg_Click(Nothing, Nothing)

    End Sub

End Class
