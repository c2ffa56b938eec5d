' Stand-in for the Outlook interop library (Outlook is an e-mail client, a host program that can't be had here).
' The default Contacts folder: its Items list (1-based, as Outlook's) holds contact items and is empty here.
Namespace Microsoft.Office.Interop.Outlook

    Public Class MAPIFolder
        Public ReadOnly Property Name As String = "Contacts"
        Public ReadOnly Property Description As String = ""
        Public ReadOnly Property Items As New Items
    End Class

    Public Class Items
        Private ReadOnly List As New List(Of Object)

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Integer) As Object
            Get
                Return List(Index - 1)
            End Get
        End Property
    End Class

    Public Class ContactItem
        Public Property Account As String = ""
        Public Property AssistantName As String = ""
        Public Property AssistantTelephoneNumber As String = ""
        Public Property BusinessAddress As String = ""
        Public Property BusinessAddressCity As String = ""
        Public Property BusinessAddressCountry As String = ""
        Public Property BusinessAddressPostOfficeBox As String = ""
        Public Property BusinessAddressPostalCode As String = ""
        Public Property BusinessAddressState As String = ""
        Public Property BusinessAddressStreet As String = ""
        Public Property BusinessFaxNumber As String = ""
        Public Property CompanyName As String = ""
        Public Property Department As String = ""
        Public Property Email1Address As String = ""
        Public Property Email1AddressType As String = ""
        Public Property FileAs As String = ""
        Public Property FirstName As String = ""
        Public Property Home2TelephoneNumber As String = ""
        Public Property HomeAddress As String = ""
        Public Property HomeAddressCity As String = ""
        Public Property HomeAddressCountry As String = ""
        Public Property HomeAddressPostOfficeBox As String = ""
        Public Property HomeAddressPostalCode As String = ""
        Public Property HomeAddressState As String = ""
        Public Property HomeFaxNumber As String = ""
        Public Property HomeTelephoneNumber As String = ""
        Public Property Journal As String = ""
        Public Property LastFirstAndSuffix As String = ""
        Public Property LastName As String = ""
        Public Property MobileTelephoneNumber As String = ""
        Public Property OfficeLocation As String = ""
        Public Property OtherAddress As String = ""
        Public Property OtherFaxNumber As String = ""
        Public Property PagerNumber As String = ""
        Public Property PrimaryTelephoneNumber As String = ""
        Public Property TelexNumber As String = ""
        Public Property Title As String = ""
        Public Property User1 As String = ""
        Public Property User2 As String = ""
        Public Property User3 As String = ""
        Public Property User4 As String = ""
        Public Property WebPage As String = ""
    End Class

End Namespace
