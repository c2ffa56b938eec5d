' Stand-in for the Outlook interop library (Outlook is an e-mail client, a host program that can't be had here).
' Application and its MAPI NameSpace hand out new mail items and the default Contacts folder, which is empty.
Namespace Microsoft.Office.Interop.Outlook

    Public Enum OlItemType
        olMailItem = 0
    End Enum

    Public Enum OlBodyFormat
        olFormatHTML = 2
    End Enum

    Public Enum OlDefaultFolders
        olFolderContacts = 10
    End Enum

    Public Class Application
        Public ReadOnly Property Session As New [NameSpace]

        Public Function GetNamespace(ByVal Type As String) As [NameSpace]
            Return Session
        End Function

        Public Function CreateItem(ByVal ItemType As OlItemType) As Object
            Return New MailItem
        End Function
    End Class

    Public Class [NameSpace]
        Public Function GetDefaultFolder(ByVal FolderType As OlDefaultFolders) As MAPIFolder
            Return New MAPIFolder
        End Function
    End Class

End Namespace
