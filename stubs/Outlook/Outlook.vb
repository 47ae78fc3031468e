' Stands in for Outlook, the host program that this machine lacks: it gives outlookexport's Form1
' the members it calls. The stores, their folders and the contacts are read from the plain text
' file that the OUTLOOK_DATA environment variable names, one tab-separated entry a line:
'   store <name>    folder <name> <OlItemType value>    contact <full name>    distlist <name>
' Lines of another kind are skipped.
' Each folder belongs to the store above it and each contact or distribution list to the folder
' above it.

Public Enum OlItemType
    olMailItem = 0
    olContactItem = 2
End Enum

Public Enum OlSaveAsType
    olVCard = 6
End Enum

Public Class Application

    Public Function GetNamespace(ByVal Type As String) As [NameSpace]
        Return New [NameSpace](Environment.GetEnvironmentVariable("OUTLOOK_DATA"))
    End Function
End Class

Public Class [NameSpace]

    Public ReadOnly Property Folders As New Folders
    ' Every folder, stores included, by its EntryID and StoreID.
    Private ReadOnly byID As New Dictionary(Of String, MAPIFolder)

    Friend Sub New(ByVal dataFile As String)
        Dim store As MAPIFolder = Nothing, folder As MAPIFolder = Nothing
        For Each line As String In File.ReadAllLines(dataFile)
            Dim fields() As String = line.Split(ControlChars.Tab)
            Select Case fields(0)
                Case "store"
                    store = Add(Folders, New MAPIFolder(fields(1), OlItemType.olMailItem, Hex(byID.Count + 1), Nothing))
                Case "folder"
                    folder = Add(store.Folders, New MAPIFolder(fields(1), CType(fields(2), OlItemType), Hex(byID.Count + 1), store.StoreID))
                Case "contact"
                    folder.Items.List.Add(New ContactItem(fields(1)))
                Case "distlist"
                    folder.Items.List.Add(New DistListItem)
            End Select
        Next
    End Sub

    Private Function Add(ByVal parent As Folders, ByVal folder As MAPIFolder) As MAPIFolder
        parent.List.Add(folder)
        byID.Add(folder.EntryID & " " & folder.StoreID, folder)
        Return folder
    End Function

    Public Function GetFolderFromID(ByVal EntryIDFolder As String, ByVal EntryIDStore As String) As MAPIFolder
        Return byID(EntryIDFolder & " " & EntryIDStore)
    End Function
End Class

Public Class Folders

    Friend ReadOnly List As New List(Of MAPIFolder)

    Public ReadOnly Property Count As Integer
        Get
            Return List.Count
        End Get
    End Property

    ' 1-based, as Outlook's collections are.
    Public Function Item(ByVal Index As Integer) As MAPIFolder
        Return List(Index - 1)
    End Function
End Class

Public Class MAPIFolder

    Public ReadOnly Property Name As String
    Public ReadOnly Property DefaultItemType As OlItemType
    Public ReadOnly Property EntryID As String
    ' A store's StoreID is its own EntryID.
    Public ReadOnly Property StoreID As String
    Public ReadOnly Property Folders As New Folders
    Public ReadOnly Property Items As New Items

    Friend Sub New(ByVal name As String, ByVal type As OlItemType, ByVal entryID As String, ByVal storeID As String)
        Me.Name = name
        DefaultItemType = type
        Me.EntryID = entryID
        Me.StoreID = If(storeID, entryID)
    End Sub
End Class

Public Class Items

    ' Contacts and distribution lists, as Outlook's items are of more than one kind.
    Friend ReadOnly List As New List(Of Object)
    Private position As Integer

    Public Function GetFirst() As Object
        position = 0
        Return GetNext()
    End Function

    ' Nothing past the last item.
    Public Function GetNext() As Object
        position += 1
        Return If(position <= List.Count, List(position - 1), Nothing)
    End Function
End Class

' A distribution list; the program calls none of its members.
Public Class DistListItem
End Class

Public Class ContactItem

    Public ReadOnly Property FullName As String

    Friend Sub New(ByVal fullName As String)
        Me.FullName = fullName
    End Sub

    ' Writes the contact as a vCard; N takes the last word of the full name as the family name.
    Public Sub SaveAs(ByVal Path As String, ByVal Type As OlSaveAsType)
        Dim last As Integer = FullName.LastIndexOf(" "c)
        File.WriteAllText(Path, "BEGIN:VCARD" & vbCrLf & "VERSION:2.1" & vbCrLf &
            "N:" & FullName.Substring(last + 1) & ";" & FullName.Substring(0, Math.Max(last, 0)) & vbCrLf &
            "FN:" & FullName & vbCrLf & "END:VCARD" & vbCrLf)
    End Sub
End Class
