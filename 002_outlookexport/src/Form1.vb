''' <summary>
''' Lists the Outlook stores, then the contact folders of the chosen store, then the full names of
''' that folder's contacts, and saves the selected contacts as vCard files in a chosen directory.
''' Each folder is kept as an "EntryID-StoreID" string and reopened through GetFolderFromID whenever
''' it is needed. Selecting in cbFolder refills cbFolder2, selecting there refills lbContacts, and
''' Export_Click checks its inputs before exportToVCF runs. The listing and the export both reset
''' and reuse the same form-level Outlook fields.
''' </summary>
Public Class outlook_plugin

End Class

Public Class Form1

    ''' <summary>
    ''' Outlook automation starts here, when Form1 is constructed, so the form cannot open without
    ''' Outlook.
    ''' </summary>
    Private objOutlook As New Outlook.Application
    Private objNameSpace As Outlook.NameSpace
    ''' <summary>
    ''' These fields are shared by cbFolder2_SelectedIndexChanged and exportToVCF, and each of them
    ''' resets the fields before walking a folder.
    ''' </summary>
    Dim cContacts As Outlook.MAPIFolder
    Dim oItems As Outlook.Items
    ' An Object, as a contacts folder may hold distribution lists as well as contacts.
    Dim oCt As Object
    Dim iCount As Integer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ' The main entry point for the application.
    <STAThread()> Public Shared Sub Main()
        Application.Run(New Form1())
    End Sub

    ''' <summary>
    ''' The name is what the combo boxes show, and the value is the folder's "EntryID-StoreID"
    ''' string. The read-only properties exist because DisplayMember and ValueMember bind to
    ''' properties by name.
    ''' </summary>
    Public Structure myFolder
        Public name As String
        Public value As String
        Public ReadOnly Property getName() As String
            Get
                getName = name
            End Get
        End Property
        Public ReadOnly Property getvalue() As String
            Get
                getvalue = value
            End Get
        End Property
    End Structure
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim x As Integer

        Dim storeList As ArrayList = New ArrayList

        objNameSpace = objOutlook.GetNamespace("MAPI")

        ' The Folders collection is one-based, and each of its top-level folders is the root of
        ' one store.
        For x = 1 To objNameSpace.Folders.Count
            Dim structFolder As New myFolder
            With structFolder
                .name = objNameSpace.Folders.Item(x).Name
                ' For example, an EntryID "00AB" and a StoreID "00CD" give "00AB-00CD".
                .value = objNameSpace.Folders.Item(x).EntryID & "-" & objNameSpace.Folders.Item(x).StoreID
            End With
            storeList.Add(structFolder)
        Next

        With cbFolder
            .ValueMember = "getvalue"
            .DisplayMember = "getName"
            ' Binding the list can select the first store, which fills cbFolder2 through
            ' cbFolder_SelectedIndexChanged.
            .DataSource = storeList
        End With

    End Sub
    ''' <summary>
    ''' The controls stay disabled while it runs, so the folder and the contact selection it reads
    ''' cannot change mid-export. Every item of the folder is checked once against each selected
    ''' name.
    ''' </summary>
    Private Sub exportToVCF()
        Dim sSplit() As String, sName As String
        ' How many contacts of each file name this export has saved.
        Dim saved As New Hashtable

        Dim myFolder As New myFolder
        Me.cbFolder.Enabled = False
        Me.cbFolder2.Enabled = False
        Me.lbContacts.Enabled = False
        Me.Export.Enabled = False
        Me.exPath.Enabled = False
        Me.exFolder.Enabled = False

        ' The folder is reopened from cbFolder2's current entry rather than taken from cContacts.
        myFolder = cbFolder2.SelectedItem

        objNameSpace = objOutlook.GetNamespace("MAPI")
        ' Splitting into at most two parts breaks at the first hyphen only. Any later hyphens stay
        ' in the StoreID part.
        sSplit = myFolder.getvalue.Split("-".ToCharArray(), 2)

        cContacts = objNameSpace.GetFolderFromID(sSplit(0), sSplit(1))

        oItems = cContacts.Items
        iCount = 0
        ' GetNext continues from the same Items object, which is why it is held in oItems for the
        ' whole loop.
        oCt = oItems.GetFirst
        Do While Not oCt Is Nothing
            ' An Integer, so folders of more than 32,767 items are counted too.
            iCount = iCount + 1
            For Each selectedItem As String In lbContacts.SelectedItems
                ' Contacts are matched by FullName, so all contacts sharing a selected name are saved.
                If TypeOf oCt Is Outlook.ContactItem AndAlso oCt.FullName = selectedItem Then
                    ' Apostrophes, double quotes and characters that file names can't hold are removed.
                    sName = String.Join("", Convert.ToString(oCt.FullName).Replace("'", "").Replace("""", "").Split(System.IO.Path.GetInvalidFileNameChars()))
                    ' A later contact of the same name gets a number, so it doesn't overwrite the first.
                    saved(sName) = saved(sName) + 1
                    ' Three selected contacts named "Ann Lee" become "Ann Lee.vcf", "Ann Lee
                    ' (2).vcf" and "Ann Lee (3).vcf". On the first save the Hashtable returns
                    ' Nothing, and Nothing + 1 gives 1.
                    oCt.SaveAs(exPath.Text.Trim & "\" & sName & If(saved(sName) > 1, " (" & saved(sName) & ")", "") & ".vcf", Outlook.OlSaveAsType.olVCard)
                    ' Without this, a contact whose name is selected in several duplicate list
                    ' entries would be saved once per entry.
                    Exit For
                End If
            Next
            oCt = oItems.GetNext
        Loop
        ' The message appears even when no file was written.
        System.Windows.Forms.MessageBox.Show("Contacts Export Finished")
        Me.cbFolder.Enabled = True
        Me.cbFolder2.Enabled = True
        Me.lbContacts.Enabled = True
        Me.Export.Enabled = True
        Me.exPath.Enabled = True
        Me.exFolder.Enabled = True

        oItems = Nothing
        oCt = Nothing
    End Sub
    ''' <summary>
    ''' Only the store's direct subfolders whose default item type is contact are offered. Contact
    ''' folders nested deeper are not.
    ''' </summary>
    Private Sub cbFolder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFolder.SelectedIndexChanged
        Dim formList As ArrayList = New ArrayList
        Dim sSplit() As String, x As Integer

        Dim myFolder As New myFolder
        myFolder = cbFolder.SelectedItem



        Dim cOverview As Outlook.MAPIFolder

        objNameSpace = objOutlook.GetNamespace("MAPI")
        sSplit = myFolder.getvalue.Split("-".ToCharArray(), 2)
        ' The store root is reopened from its ID rather than read from objNameSpace.Folders.
        cOverview = objNameSpace.GetFolderFromID(sSplit(0), sSplit(1))

        For x = 1 To cOverview.Folders.Count
            If cOverview.Folders.Item(x).DefaultItemType = Outlook.OlItemType.olContactItem Then
                Dim structFolder As New myFolder
                With structFolder
                    .name = cOverview.Folders.Item(x).Name
                    .value = cOverview.Folders.Item(x).EntryID & "-" & cOverview.Folders.Item(x).StoreID
                End With
                formList.Add(structFolder)
            End If
        Next
        ' Cleared here too, as a store with no contacts folder lists no contacts.
        Me.lbContacts.Items.Clear()
        With cbFolder2
            .ValueMember = "getvalue"
            .DisplayMember = "getName"
            ' Rebinding changes the selection, so cbFolder2_SelectedIndexChanged lists the
            ' contacts of the first contact folder.
            .DataSource = formList
        End With
    End Sub
    Private Sub cbFolder2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFolder2.SelectedIndexChanged
        Dim sSplit() As String
        Dim myFolder As New myFolder
        myFolder = cbFolder2.SelectedItem
        ' Nothing is selected when the store has no contacts folder.
        If cbFolder2.SelectedItem Is Nothing Then Exit Sub

        objNameSpace = objOutlook.GetNamespace("MAPI")
        sSplit = myFolder.getvalue.Split("-".ToCharArray(), 2)

        cContacts = objNameSpace.GetFolderFromID(sSplit(0), sSplit(1))

        oItems = cContacts.Items
        iCount = 0
        oCt = oItems.GetFirst
        ' The list is cleared before refilling, so switching folders does not pile up names.
        Me.lbContacts.Items.Clear()
        Do While Not oCt Is Nothing
            iCount = iCount + 1
            ' Contacts without a FullName, and items that are not contacts, are not listed and so can
            ' never be exported.
            If TypeOf oCt Is Outlook.ContactItem AndAlso oCt.FullName <> "" Then
                ' Each contact adds its own entry, so contacts with the same name show as repeated
                ' entries.
                Me.lbContacts.Items.Add(oCt.FullName)
            End If
            oCt = oItems.GetNext
        Loop
        oItems = Nothing
        oCt = Nothing
    End Sub

    Private Sub exFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exFolder.Click
        If Me.FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Me.exPath.Text = Me.FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' The checks run in order: the path is not blank, at least one contact is selected, and the
    ''' directory exists. Only the first failing check is reported.
    ''' </summary>
    Private Sub Export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Export.Click
        If Me.exPath.Text.Trim <> "" Then
            If (lbContacts.SelectedItems.Count > 0) Then
                If System.IO.Directory.Exists(Me.exPath.Text.Trim) Then
                    exportToVCF()
                Else
                    System.Windows.Forms.MessageBox.Show("The folder doesn't exist!")
                End If
            Else
                System.Windows.Forms.MessageBox.Show("You must select at least one contact")
            End If
        Else
            System.Windows.Forms.MessageBox.Show("You must specify an export folder!")
        End If
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim myCredit As New Form2
        ' Form2 is shown modally, so Form1 waits until it is closed.
        myCredit.ShowDialog()
    End Sub
End Class
