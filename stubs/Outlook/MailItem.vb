' Stand-in for the Outlook interop library (Outlook is an e-mail client, a host program that can't be had here).
' A mail item is composed as usual; Save and Display write it (recipients, subject, attachments, HTML body) to the
' plain text file <home>/Outlook/Message.txt, where <home> is %SystemDrive%%HOMEPATH% (else the user's profile
' folder), overwritten by each message, so the user can see what was composed. Nothing is sent.
Namespace Microsoft.Office.Interop.Outlook

    Public Class MailItem
        Public Property BodyFormat As OlBodyFormat
        Public Property Subject As String = ""
        Public Property HTMLBody As String = ""
        Public ReadOnly Property Recipients As New Recipients
        Public ReadOnly Property Attachments As New Attachments

        Public Sub Save()
            Dim home As String = Environment.GetEnvironmentVariable("SystemDrive") & Environment.GetEnvironmentVariable("HOMEPATH")
            If home = "" Then home = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)
            Dim folder As String = Path.Combine(home, "Outlook")
            Directory.CreateDirectory(folder)
            File.WriteAllText(Path.Combine(folder, "Message.txt"), _
                "To: " & String.Join("; ", Recipients.Names) & vbNewLine & _
                "Subject: " & Subject & vbNewLine & _
                "Attachments: " & String.Join("; ", Attachments.Files) & vbNewLine & vbNewLine & _
                HTMLBody & vbNewLine)
        End Sub

        Public Sub Display()
            Save()
        End Sub
    End Class

    Public Class Recipients
        Friend ReadOnly Names As New List(Of String)

        Public Sub Add(ByVal Name As String)
            Names.Add(Name)
        End Sub
    End Class

    Public Class Attachments
        Friend ReadOnly Files As New List(Of String)

        Public Function Add(ByVal Source As Object, Optional ByVal Type As Object = Nothing, Optional ByVal Position As Object = Nothing, Optional ByVal DisplayName As Object = Nothing) As Attachment
            Files.Add(CStr(Source))
            Return New Attachment
        End Function
    End Class

    Public Class Attachment
    End Class

End Namespace
