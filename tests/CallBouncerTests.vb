''' <summary>One test for each of CallBouncer's jobs, then the rules they rest on.</summary>
<TestFixture>
Public Class CallBouncerTests
    ''' <summary>
    ''' Each entry in the bounced-calls box ends with a line break, so the expected log texts are
    ''' built from this.
    ''' </summary>
    Private ReadOnly NL As String = Environment.NewLine

    <Test>
    Public Sub StartWritesSettingsAndShowsEmptySlots()
        ' No settings file is written first, so the form's own first start must create the 13
        ' lines: bounce slots at indexes 0–5, allowed slots at 6–10, the trial date at 11 and the
        ' registration key at 12.
        Dim form = Start()

        Assert.AreEqual("Call Bouncer", form.Text)
        CollectionAssert.AreEqual({"Exit", "Settings"}, form.Menu.MenuItems.Cast(Of MenuItem).Select(Function(m) m.Text))
        Assert.AreEqual(13, SavedLines().Length)
        CollectionAssert.AreEqual(Enumerable.Repeat("Empty Slot", 6), {form.TextIgnore1, form.TextIgnore2, form.textIgnore3, form.TextIgnore4, form.TextIgnore5, form.TextIgnore6}.Select(Function(box) box.Text))
        CollectionAssert.AreEqual({"Select from Outlook"}.Concat(Enumerable.Repeat("Empty Slot", 6)), form.ComboBox1.Items)
        StringAssert.StartsWith("You are currently using the Demo version", Messages.Single())
    End Sub

    <Test>
    Public Sub ListedCallerIsBouncedLoggedAndHighlighted()
        ' Only the first slot holds a number, so only the first ring is logged and only
        ' TextIgnore1 is recoloured; the unlisted second caller leaves the log untouched.
        Dim form = Start(Settings({"5551234567"}))

        Ring("5551234567")
        ' Deleting incoming-call.txt ends the call, so the next Ring is seen as a separate call.
        EndCall()
        Ring("5559990000")

        Assert.AreEqual("(555)-123-4567" & NL, form.Txtlastbnc.Text)
        Assert.AreEqual(Color.DarkRed, form.TextIgnore1.BackColor)
        Assert.AreEqual(Color.Cornsilk, form.TextIgnore1.ForeColor)
    End Sub

    <Test>
    Public Sub BounceAllLetsOnlyAllowedNumbersRing()
        ' The allowed number is rung with dashes, which shows that allowed numbers are compared
        ' after stripping, like bounce numbers.
        Dim form = Start(Settings({"5556667777"}, {"5550001111"}))

        form.MNUBounceAll.PerformClick()
        Assert.AreEqual("Bounce All(On)", form.MNUBounceAll.Text)
        Ring("555-000-1111")
        EndCall()
        Ring("5552223333")
        EndCall()
        Ring("5556667777")
        Assert.AreEqual("(555)-222-3333" & NL & "(555)-666-7777" & NL, form.Txtlastbnc.Text)
        Assert.AreEqual(Color.DarkRed, form.TextIgnore1.BackColor)

        form.MNUBounceAll.PerformClick()
        Assert.AreEqual("Bounce All(Off)", form.MNUBounceAll.Text)
    End Sub

    <Test>
    Public Sub IgnoreCallBouncesTheRingingCall()
        ' No list is set up, so the ignore link alone bounces the call; the non-numeric caller
        ' "Private" is logged as it came, without number formatting.
        Dim form = Start()

        Ring("5554443333")
        Click(form.lnkIgnore)
        EndCall()
        Ring("Private")
        Click(form.lnkIgnore)

        Assert.AreEqual("(555)-444-3333" & NL & "Private" & NL, form.Txtlastbnc.Text)
    End Sub

    <Test>
    Public Sub ContactsMobileNumberFillsTheChosenSlot()
        Dim form = Start()
        ' Bob has no mobile number, so the chooser offers only Ann, which the single-item count
        ' checks.
        IO.File.WriteAllLines(Folder & "contacts.txt", {"Bob" & vbTab, "Ann" & vbTab & "555 222 3333"})

        ' Combo index 0 is "Select from Outlook", so index 3 targets the third slot, saved at
        ' index 2.
        ContactToPick = 0
        form.ComboBox1.SelectedIndex = 3
        Assert.AreEqual(1, ContactsOffered.Count)
        Assert.AreEqual("(555)-222-3333", form.textIgnore3.Text)
        Assert.AreEqual("(555)-222-3333", SavedLines()(2))

        ' Cancelling leaves the chosen slot empty, yet the number typed into slot 1 is still
        ' expected to come back formatted.
        ContactToPick = -1
        form.TextIgnore1.Text = "5551112222"
        form.ComboBox1.SelectedIndex = 4
        Assert.AreEqual("Empty Slot", form.TextIgnore4.Text)
        Assert.AreEqual("(555)-111-2222", form.TextIgnore1.Text)
        Assert.AreEqual("Empty Slot", SavedLines()(3))
    End Sub

    <Test>
    Public Sub AllowedListShowsSavesAndReturns()
        ' A value with no digits in an allowed slot is expected to show as "Empty Slot".
        Dim form = Start(Settings({}, {"5550001111", "not a number"}))

        form.MenuItem4.PerformClick()
        Assert.IsTrue(form.Panel2.Visible And Not form.Panel1.Visible)
        Assert.AreEqual("(555)-000-1111", form.TextAllow.Text)
        Assert.AreEqual("Empty Slot", form.TextAllow2.Text)

        form.TextAllow3.Text = "5550002222"
        Click(form.LinkSave)
        Assert.IsTrue(form.Panel1.Visible And Not form.Panel2.Visible)
        ' LinkSave stores the third allowed slot at index 8 (6 + 2), as typed.
        Assert.AreEqual("5550002222", SavedLines()(8))

        form.MenuItem4.PerformClick()
        form.MenuItem3.PerformClick()
        Assert.IsTrue(form.Panel1.Visible And Not form.Panel2.Visible)
    End Sub

    <Test>
    Public Sub ExitSavesTheNumbersAndTheNextStartShowsThem()
        ' Without a settings file the trial date written on exit is today; typed numbers are saved
        ' unformatted and only formatted when read back on the next start.
        Dim form = Start()
        form.TextIgnore1.Text = "555 123 4567"
        form.TextAllow.Text = "5550001111"

        form.MNUClose.PerformClick()
        Assert.IsTrue(form.IsDisposed)
        Dim lines = SavedLines()
        Assert.AreEqual(13, lines.Length)
        Assert.AreEqual("555 123 4567", lines(0))
        Assert.AreEqual("5550001111", lines(6))
        Assert.AreEqual(Today, CDate(lines(11)))

        form = Restart()
        Assert.AreEqual("(555)-123-4567", form.TextIgnore1.Text)
        Assert.AreEqual("(555)-000-1111", form.TextAllow.Text)
    End Sub

    <Test>
    Public Sub ExpiredTrialAsksForRegistrationAndBlocksNoCall()
        ' Six days back crosses the new year in early January, where a day-of-year comparison
        ' cannot tell, so the test is skipped then.
        Assume.That(Today.DayOfYear > 6, "the trial compares days of the year")
        Dim form = Start(Settings({"5551234567"}, trialDaysAgo:=6))

        StringAssert.StartsWith("Sorry your five day evaluation has expired", Messages.Single())
        Assert.IsTrue(form.TextReg.Visible)
        Ring("5551234567")
        Assert.AreEqual("", form.Txtlastbnc.Text)
        Assert.Contains("Your demo has expired, your call will not be blocked", Messages)
    End Sub

    <Test>
    Public Sub WrongRegistrationKeyIsRefusedAndSaved()
        ' Both save paths, the link and the menu item, must refuse a wrong key, keep the demo mode
        ' and still store the last key typed.
        Dim form = Start()

        form.MNURegEnter.PerformClick()
        Assert.IsTrue(form.TextReg.Visible)
        form.TextReg.Text = "12-34"
        Click(form.lnksave)
        form.TextReg.Text = "5678"
        form.MNUSaveReg.PerformClick()

        Assert.AreEqual(2, Messages.Where(Function(m) m.StartsWith("Invalid registration key, ")).Count)
        Assert.IsTrue(form.DEMO)
        form.MNUClose.PerformClick()
        Assert.AreEqual("5678", SavedLines()(12))
    End Sub

    <Test>
    Public Sub NumbersAreStrippedAndFormatted()
        ' Eleven digits keep the extra leading digit inside the parentheses; slot 1 does not match
        ' the ten-digit callers, so slot 2 is highlighted.
        Dim form = Start(Settings({"15551234567", "5551234567"}))
        Assert.AreEqual("(1555)-123-4567", form.TextIgnore1.Text)

        Ring("(555) 123-4567")
        EndCall()
        Ring("555.123.4567")

        Assert.AreEqual("(555)-123-4567" & NL & "(555)-123-4567" & NL, form.Txtlastbnc.Text)
        Assert.AreEqual(Color.DarkRed, form.TextIgnore2.BackColor)
    End Sub

    <Test>
    Public Sub TrialFiveDaysOldHasNotExpired()
        ' Five days old is the boundary: still the demo greeting, while six days gives the expiry
        ' message.
        Start(Settings({}, trialDaysAgo:=5))

        StringAssert.StartsWith("You are currently using the Demo version", Messages.Single())
    End Sub

End Class
