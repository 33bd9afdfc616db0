Imports System.Drawing

''' <summary>One test for each of the jobs in ../shared/JOBS.md, then the rules they rest on.</summary>
<TestFixture>
Public Class CallBouncerTests

    <TearDown>
    Public Sub CloseForm()
        Finish()
    End Sub

    <Test>
    Public Sub StartWritesSettingsAndShowsEmptySlots()
        Dim form = Start()

        Assert.AreEqual("Call Bouncer", form.Text)
        CollectionAssert.AreEqual({"Exit", "Settings"}, form.Menu.MenuItems.Cast(Of MenuItem).Select(Function(m) m.Text))
        Assert.AreEqual(13, SavedLines().Length)
        CollectionAssert.AreEqual(Enumerable.Repeat("Empty Slot", 6), {form.TextIgnore1, form.TextIgnore2, form.textIgnore3, form.TextIgnore4, form.TextIgnore5, form.TextIgnore6}.Select(Function(box) box.Text))
        CollectionAssert.AreEqual({"Select from Outlook"}.Concat(Enumerable.Repeat("Empty Slot", 6)), form.ComboBox1.Items)
        StringAssert.StartsWith("You are currently using the Demo version", Messages.Single())
    End Sub

End Class
