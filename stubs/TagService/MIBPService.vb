' Stand-in for the tag web service that 007_BarcodeAddon calls: keeps tags in memory per category and title
' and draws a tag's barcode as a QR code of its content (through QRCoder).
Imports QRCoder

<ServiceBehavior(InstanceContextMode:=InstanceContextMode.Single)>
Public Class MIBPService
    Implements IMIBPContract

    ''' <summary>Pixels per inch of the barcode images.</summary>
    Const Dpi As Integer = 300

    Private ReadOnly tags As New Dictionary(Of Tuple(Of String, String), Tag)

    Public Function CreateTag(ByVal userCredential As UserCredential, ByVal categoryName As String, ByVal tag As Tag) As Boolean Implements IMIBPContract.CreateTag
        tags(Tuple.Create(categoryName, tag.Title)) = tag
        Return True
    End Function

    Public Function UpdateTag(ByVal userCredential As UserCredential, ByVal categoryName As String, ByVal existingTagName As String, ByVal tag As Tag) As Boolean Implements IMIBPContract.UpdateTag
        tags.Remove(Find(categoryName, existingTagName))
        tags(Tuple.Create(categoryName, tag.Title)) = tag
        Return True
    End Function

    ''' <summary>A PNG, sizeInInches square at Dpi, of the tag's content as a QR code.</summary>
    Public Function GetBarcode(ByVal userCredential As UserCredential, ByVal categoryName As String, ByVal tagName As String, ByVal imageType As ImageTypes, ByVal sizeInInches As Single, ByVal decorationsType As DecorationType, ByVal isBlackWhite As Boolean) As Byte() Implements IMIBPContract.GetBarcode
        Dim t As Tag = tags(Find(categoryName, tagName))
        Dim content As String = t.Title
        If TypeOf t Is URITag Then
            content = DirectCast(t, URITag).MedFiUrl
        ElseIf TypeOf t Is FreeTextTag Then
            content = DirectCast(t, FreeTextTag).FreeText
        ElseIf TypeOf t Is DialerTag Then
            content = "tel:" & DirectCast(t, DialerTag).PhoneNumber
        End If
        Dim side As Integer = CInt(sizeInInches * Dpi)
        Using generator As New QRCodeGenerator(), data As QRCodeData = generator.CreateQrCode(content, QRCodeGenerator.ECCLevel.M), image As New Bitmap(side, side), stream As New IO.MemoryStream()
            ' Whole pixels per module, the symbol centred on a white square of the asked size.
            Using symbol As Bitmap = New QRCode(data).GetGraphic(Math.Max(1, side \ data.ModuleMatrix.Count)), g As Graphics = Graphics.FromImage(image)
                g.Clear(Color.White)
                g.DrawImageUnscaled(symbol, (side - symbol.Width) \ 2, (side - symbol.Height) \ 2)
            End Using
            image.SetResolution(Dpi, Dpi)
            image.Save(stream, Imaging.ImageFormat.Png)
            Return stream.ToArray()
        End Using
    End Function

    ''' <summary>The key of a stored tag; faults with "Tag not found" when there is none.</summary>
    Private Function Find(ByVal categoryName As String, ByVal tagName As String) As Tuple(Of String, String)
        Dim key = Tuple.Create(categoryName, tagName)
        If Not tags.ContainsKey(key) Then Throw New FaultException(Of TagFault)(New TagFault With {.ErrorMessage = "Tag not found", .Reason = TagFaultReason.NotFound}, "Tag not found")
        Return key
    End Function

    ' The contract's other operations are not called by the program.
    Public Function CreateCategory(ByVal userCredential As UserCredential, ByVal category As Category) As Boolean Implements IMIBPContract.CreateCategory
        Throw New NotSupportedException()
    End Function
    Public Function UpdateCategory(ByVal userCredential As UserCredential, ByVal existingCategoryName As String, ByVal category As Category) As Boolean Implements IMIBPContract.UpdateCategory
        Throw New NotSupportedException()
    End Function
    Public Function ActivateCategory(ByVal userCredential As UserCredential, ByVal categoryName As String) As Boolean Implements IMIBPContract.ActivateCategory
        Throw New NotSupportedException()
    End Function
    Public Function PauseCategory(ByVal userCredential As UserCredential, ByVal categoryName As String) As Boolean Implements IMIBPContract.PauseCategory
        Throw New NotSupportedException()
    End Function
    Public Function ActivateTag(ByVal userCredential As UserCredential, ByVal categoryName As String, ByVal tagName As String) As Boolean Implements IMIBPContract.ActivateTag
        Throw New NotSupportedException()
    End Function
    Public Function PauseTag(ByVal userCredential As UserCredential, ByVal categoryName As String, ByVal tagName As String) As Boolean Implements IMIBPContract.PauseTag
        Throw New NotSupportedException()
    End Function
    Public Function DeleteTag(ByVal userCredential As UserCredential, ByVal categoryName As String, ByVal tagName As String) As Boolean Implements IMIBPContract.DeleteTag
        Throw New NotSupportedException()
    End Function
    Public Function GetTagId(ByVal userCredential As UserCredential, ByVal categoryName As String, ByVal tagName As String) As String Implements IMIBPContract.GetTagId
        Throw New NotSupportedException()
    End Function
End Class
