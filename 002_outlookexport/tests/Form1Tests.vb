Imports outlook_export

' Drives Form1 and Form2 as a user does, with the Outlook stand-in reading a data file that each
' test writes.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' A fresh random temporary directory per instance; xUnit builds a new instance for each test,
    ''' so every test gets its own data file and export folder, and Dispose deletes both.
    ''' </summary>
    Private ReadOnly work As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly exported As String = Path.Combine(work, "export")
    Private ReadOnly form As Form1

    Public Sub New()
        ' CreateDirectory also creates the missing parent, so work exists before the data file is
        ' written into it.
        Directory.CreateDirectory(exported)
        Dim data As String = Path.Combine(work, "outlook.txt")
        ' "Contacts" holds a distribution list too, "Public" no contacts folder, and "Big" 32,768
        ' contacts with no name, one more than an Int16 counts.
        File.WriteAllLines(data, {"store" & vbTab & "Mailbox", "folder" & vbTab & "Contacts" & vbTab & "2",
            "contact" & vbTab & "Carl Ray", "contact" & vbTab, "distlist" & vbTab & "Team", "contact" & vbTab & "Ann ""Nan"" O'Neil",
            "contact" & vbTab & "Bob Stone", "contact" & vbTab & "Acme Sales/Support",
            "folder" & vbTab & "Inbox" & vbTab & "0", "folder" & vbTab & "Friends" & vbTab & "2", "contact" & vbTab & "Dan Fox",
            "store" & vbTab & "Public", "folder" & vbTab & "Tasks" & vbTab & "0",
            "store" & vbTab & "Archive", "folder" & vbTab & "Old" & vbTab & "2", "contact" & vbTab & "Eve Hale", "folder" & vbTab & "Big" & vbTab & "2"}.
            Concat(Enumerable.Repeat("contact" & vbTab, 32768)))
        ' Set before Form1 is created and shown, because GetNamespace reads the variable on each
        ' call and parses the file it names.
        Environment.SetEnvironmentVariable("OUTLOOK_DATA", data)
        form = New Form1()
        ' Showing the form fills the lists: from here on, the first store and its first contacts
        ' folder are already selected.
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The form is disposed before its export directory is deleted.
        form.Dispose()
        Directory.Delete(work, True)
    End Sub

    ' Runs the action and closes each dialog it opens, after handing it to onDialog; returns the
    ' text of each message box shown.
    Private Function Closing(ByVal action As Action, Optional ByVal onDialog As Action(Of Form) = Nothing) As List(Of String)
        Dim messages As New List(Of String)
        ' Polls every 50 ms. A modal dialog opened by action runs its own message loop, so ticks
        ' still fire while action is blocked. Closing the dialog lets action return.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                ' The snapshot lets forms be closed while iterating. The main form and hidden
                ' forms are skipped.
                For Each dialog As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot form AndAlso f.Visible).ToList()
                    ' Only forms with a private msgbox_text field add a message; other dialogs,
                    ' such as Form2, add nothing.
                    Dim text = dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    If text IsNot Nothing Then messages.Add(text.GetValue(dialog))
                    ' onDialog runs while the dialog is still open, before Close.
                    If onDialog IsNot Nothing Then onDialog(dialog)
                    dialog.Close()
                Next
            End Sub
        timer.Start()
        action()
        ' Disposed once action returns, so no later tick closes anything.
        timer.Dispose()
        Return messages
    End Function

    Private Function Names(ByVal box As ListControl, ByVal items As IEnumerable) As String()
        ' Compares the text each list displays, whatever the item objects are.
        Return items.Cast(Of Object)().Select(Function(item) box.GetItemText(item)).ToArray()
    End Function

    <Fact>
    Public Sub StartListsTheStores()
        Assert.Equal("Export From Outlook Contacts", form.Text)
        Assert.Equal({"Mailbox", "Public", "Archive"}, Names(form.cbFolder, form.cbFolder.Items))
    End Sub

    <Fact>
    Public Sub PickingAStoreListsOnlyItsContactsFolders()
        ' Mailbox is selected by default. Inbox has type 0 rather than 2, so it is left out.
        Assert.Equal({"Contacts", "Friends"}, Names(form.cbFolder2, form.cbFolder2.Items))
        ' Index 2 is Archive.
        form.cbFolder.SelectedIndex = 2
        Assert.Equal({"Old", "Big"}, Names(form.cbFolder2, form.cbFolder2.Items))
        form.cbFolder.SelectedIndex = 1
        ' Public has no folder of type 2, so both lists end up empty.
        Assert.Empty(form.cbFolder2.Items)
        Assert.Empty(form.lbContacts.Items)
    End Sub

    <Fact>
    Public Sub PickingAFolderListsItsContactsThatHaveANameSorted()
        ' The unnamed contact and the distribution list Team are left out. "Acme" sorts before
        ' "Ann" because "c" precedes "n".
        Assert.Equal({"Acme Sales/Support", "Ann ""Nan"" O'Neil", "Bob Stone", "Carl Ray"}, Names(form.lbContacts, form.lbContacts.Items))
        form.cbFolder2.SelectedIndex = 1
        Assert.Equal({"Dan Fox"}, Names(form.lbContacts, form.lbContacts.Items))
    End Sub

    <Fact>
    Public Sub AFolderOfMoreThan32767ItemsIsCounted()
        ' Archive, then Big with 32,768 unnamed contacts: every item must be walked without the
        ' count overflowing, and none is listed.
        form.cbFolder.SelectedIndex = 2
        form.cbFolder2.SelectedIndex = 1
        Assert.Empty(form.lbContacts.Items)
    End Sub

    <Fact>
    Public Sub ExportSavesTheSelectedContactsAsVCards()
        ' Indices 0, 1 and 3 of the sorted list are Acme, Ann and Carl; Bob is skipped.
        form.lbContacts.SetSelected(0, True)
        form.lbContacts.SetSelected(1, True)
        form.lbContacts.SetSelected(3, True)
        ' Even with the trailing space, the files must land in exported.
        form.exPath.Text = exported & " "
        ' A modal dialog disables Form1 as a whole, so the button's own state is read.
        Dim ownState = GetType(Control).GetField("is_enabled", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim enabledWhileShown As Boolean = True
        ' Records the button's own state while the "finished" box is open.
        Assert.Equal({"Contacts Export Finished"}, Closing(AddressOf form.Export.PerformClick, Sub(dialog) enabledWhileShown = ownState.GetValue(form.Export)))
        Assert.False(enabledWhileShown)
        Assert.True(form.Export.Enabled And form.lbContacts.Enabled And form.exFolder.Enabled)
        ' The slash, double quotes and apostrophe are dropped from file names, so "Acme
        ' Sales/Support" becomes "Acme SalesSupport.vcf".
        Assert.Equal({"Acme SalesSupport.vcf", "Ann Nan ONeil.vcf", "Carl Ray.vcf"}, Directory.GetFiles(exported).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n).ToArray())
        Dim card As String = File.ReadAllText(Path.Combine(exported, "Carl Ray.vcf"))
        Assert.StartsWith("BEGIN:VCARD", card)
        Assert.Contains("FN:Carl Ray", card)
    End Sub

    <Fact>
    Public Sub ExportRefusesInTheOrderOfItsChecks()
        ' With nothing set, the path check comes first.
        Assert.Equal({"You must specify an export folder!"}, Closing(AddressOf form.Export.PerformClick))
        form.exPath.Text = Path.Combine(work, "missing")
        ' A missing folder with no selection reports the selection, so selection is checked before
        ' existence.
        Assert.Equal({"You must select at least one contact"}, Closing(AddressOf form.Export.PerformClick))
        form.lbContacts.SetSelected(0, True)
        Assert.Equal({"The folder doesn't exist!"}, Closing(AddressOf form.Export.PerformClick))
        form.exPath.Text = "  "
        ' A path of only spaces counts as empty.
        Assert.Equal({"You must specify an export folder!"}, Closing(AddressOf form.Export.PerformClick))
        ' No refusal writes any file.
        Assert.Empty(Directory.GetFiles(exported))
    End Sub

    <Fact>
    Public Sub CreditsShowsThePictureAndTheText()
        Dim credits As Form2 = Nothing
        ' Closing a modal form hides it without disposing it, so its controls stay readable
        ' afterwards.
        Closing(AddressOf form.Button1.PerformClick, Sub(dialog) credits = dialog)
        Assert.NotNull(credits.PictureBox1.Image)
        Assert.StartsWith("Sample Tools Studio" & vbCrLf, credits.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub FolderPutsTheChosenPathIntoTheBox()
        ' Preset so that clicking OK accepts this path.
        form.FolderBrowserDialog1.SelectedPath = exported
        Closing(AddressOf form.exFolder.PerformClick,
            Sub(dialog) dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick())
        Assert.Equal(exported, form.exPath.Text)
    End Sub
End Class
