' Event handlers and helpers for the flyer editor form cover image height entry, applying and
' removing an alpha mask on the current picture box, building a Base64 serial string through
' Rijndael encryption, copy/paste menu forwarding, and the language menu. ApplyMaskEffect deletes
' any mask file named in the picture box's Tag(7), copies the chosen mask into the CurrentFlyer
' working folder and puts its path in arr(7). RemoveMask deletes that file and clears the slot.
' Both rebuild the shown image from the file at ImageLocation through ImageEffects. MaskImage
' turns a mask's red channel into per-pixel alpha, and LoadLanguages fills the language menu whose
' entries route through LanguageSelect.
Imports System.IO
Imports PixTwixLib.PixTwix
Imports System.Text
Imports EvleTix
Imports System.Security.Cryptography
Imports System.Drawing.Drawing2D
Imports System


Partial Public Class frmMain

    Inherits System.Windows.Forms.Form

    Private Sub txtImgHeight_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtImgHeight.KeyDown

        ' Only Enter triggers a resize. The Text comparisons rely on implicit string-to-number
        ' conversion, so accepted heights are 40 through 9999: 40 passes, while 39 or 10000 show
        ' the limit message. Non-numeric text is ignored without a message.
        If e.KeyValue = Keys.Enter Then
            If IsNumeric(txtImgHeight.Text) Then
                If txtImgHeight.Text > 39 And txtImgHeight.Text < 10000 Then
                    ChangePictureSize(CurPicturebox)
                Else
                    MessageBox.Show(LanguageKeyWords.msgImgHeightLImit, "Size Limit", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End If


    End Sub

    Private Sub btnMask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMask.Click
        ApplyMaskEffect()
    End Sub
    Private Sub ApplyMaskEffect()

        Try

            OpenFileDialog1.Title = "Apply Mask"
            ' The picker is limited to .jpg files under the Masks folder beside the executable,
            ' shown as thumbnails through the dialog extender.
            OpenFileDialog1.Filter = "All Mask Files|*.jpg"
            ' FileName is cleared first so a cancelled dialog leaves it empty, which the check
            ' below relies on.
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.InitialDirectory = Application.StartupPath & "\Masks"
            _extender.DialogViewType = FileDialogExtender.DialogViewTypes.Thumbnails
            _extender.Enabled = True
            OpenFileDialog1.ShowDialog()

            If OpenFileDialog1.FileName <> "" Then

                ' The earlier mask file for this picture box is deleted before the new one is
                ' copied in, so it is not left in the working folder.
                If (CurPicturebox.Tag(7) IsNot Nothing) Then
                    If My.Computer.FileSystem.FileExists(CurPicturebox.Tag(7)) Then
                        My.Computer.FileSystem.DeleteFile(CurPicturebox.Tag(7))
                    End If
                End If

                Dim fnam As String = CheckFileName(My.Computer.FileSystem.GetFileInfo(OpenFileDialog1.FileName).Name)
                ' File.Copy is called without overwrite, so if a file of that name already exists
                ' in CurrentFlyer it throws and the Catch shows the error.
                File.Copy(OpenFileDialog1.FileName, FlyerWorkingPath & "\CurrentFlyer\" & My.Computer.FileSystem.GetFileInfo(fnam).Name)
                Dim MaskPath As String = FlyerWorkingPath & "\CurrentFlyer\" & My.Computer.FileSystem.GetFileInfo(fnam).Name
                ' The base image is read from its file on disk rather than from the displayed
                ' Image, which may already carry effects. The stream is closed right after
                ' BitmapCopy.
                Dim fs As New System.IO.FileStream(CurPicturebox.ImageLocation, FileMode.Open, FileAccess.Read, FileShare.Read)
                Dim bm As Bitmap = BitmapCopy(fs)
                Dim MaskImg As Image = bm
                fs.Close()

                If IO.File.Exists(CurPicturebox.ImageLocation) Then
                    If MaskImg IsNot Nothing Then
                        arr(7) = MaskPath

                        CurPicturebox.Image = ImageEffects(MaskImg)
                    End If
                    MaskImg = Nothing
                End If
                bm = Nothing

            End If
            ' Runs after either path, including a cancelled dialog.
            System.GC.Collect()
        Catch ex As Exception

            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC365", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ApplyMaskToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyMaskToolStripMenuItem.Click
        ApplyMaskEffect()
    End Sub


    ''' <summary>
    ''' Returns the image with each pixel's alpha taken from the mask stretched to the same size. It
    ''' also sets CurPicturebox.Image to the result and shows the loading indicator meanwhile. If
    ''' anything throws, it returns Nothing.
    ''' </summary>
    Private Function MaskImage(ByVal MaskImagePath As String, ByVal Actualimg As Image) As Image

        Me.Cursor = Cursors.WaitCursor
        lblLoading.Visible = True
        picProgressLoading.Visible = True
        Dim resultImg As Image = Nothing
        Try
            Dim actualimage As Bitmap
            Dim UserLayer As Bitmap
            Dim fs As System.IO.FileStream
            Dim bm As Bitmap
            Dim img As Image
            Dim g As Graphics
            Dim OutputImage As Bitmap
            ' DoEvents lets the wait cursor and loading controls paint before the long pixel loop.
            Application.DoEvents()
            actualimage = New Bitmap(Actualimg)
            Dim firstCopy As Bitmap = actualimage
            ' Works on a 32bppPArgb copy so pixels carry an alpha channel that SetPixel can
            ' change. The intermediate copy is disposed, and the caller's image is not modified.
            actualimage = actualimage.Clone(New Rectangle(0, 0, actualimage.Width, actualimage.Height), Imaging.PixelFormat.Format32bppPArgb)
            firstCopy.Dispose()
            fs = New System.IO.FileStream(MaskImagePath, FileMode.Open, FileAccess.Read, FileShare.Read)
            bm = New Bitmap(fs)
            img = bm

            pixtwix.SetImage(img)
            ' The mask is stretched to the photo's exact size with Lanczos3, so GetPixel(i, j)
            ' uses the same coordinates on both bitmaps and stays in range.
            pixtwix.ResizePicture(actualimage.Width, actualimage.Height, TxResamplingFilter.txrfLanczos3)
            img = pixtwix.GetBitmap()
            bm.Dispose()
            fs.Close()

            UserLayer = CType(img, Bitmap)
            OutputImage = New Bitmap(actualimage.Width, actualimage.Height)
            g = Graphics.FromImage(OutputImage)
            Dim i, j As Integer
            Dim Color1 As Color
            Dim mycolor As Color
            i = 0
            j = 0
            Application.DoEvents()
            For i = 0 To actualimage.Width - 1
                For j = 0 To actualimage.Height - 1
                    Color1 = UserLayer.GetPixel(i, j)

                    ' Only the red channel is read, so grayscale masks work directly. Red 255
                    ' leaves the pixel as it was. Any other value becomes the alpha with the
                    ' colour kept: red 0 makes the pixel fully transparent, and red 128 about half
                    ' transparent.
                    If Color1.R <> 255 Then

                        mycolor = actualimage.GetPixel(i, j)
                        Dim someValue As Integer

                        someValue = Color1.R
                        mycolor = Color.FromArgb(someValue, mycolor.R, mycolor.G, mycolor.B)
                        actualimage.SetPixel(i, j, mycolor)

                    End If
                Next
            Next
            ' The masked bitmap is drawn onto a fresh OutputImage of the same size, which becomes
            ' both the displayed image and the return value.
            g.DrawImage(actualimage, 0, 0, actualimage.Width, actualimage.Height)
            g.Save()
            CurPicturebox.Image = OutputImage
            g.Dispose()
            g = Nothing
            img = Nothing
            actualimage = Nothing
            UserLayer = Nothing
            OutputImage = Nothing

            resultImg = CurPicturebox.Image

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC356", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Cursor = Cursors.Default
            lblLoading.Visible = False
            picProgressLoading.Visible = False
        End Try
        Return resultImg

    End Function
    ''' <summary>
    ''' Tag(7) is cleared only when its file still exists and is deleted. The display is then
    ''' rebuilt from ImageLocation through ImageEffects. Nothing happens when Tag(7) is Nothing.
    ''' </summary>
    Private Sub RemoveMaskToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveMaskToolStripMenuItem.Click
        If CurPicturebox IsNot Nothing Then
            If (CurPicturebox.Tag(7) IsNot Nothing) Then
                If My.Computer.FileSystem.FileExists(CurPicturebox.Tag(7)) Then
                    My.Computer.FileSystem.DeleteFile(CurPicturebox.Tag(7))
                    CurPicturebox.Tag(7) = ""
                End If

                If Not (CurPicturebox.ImageLocation Is Nothing) Then
                    If IO.File.Exists(CurPicturebox.ImageLocation) Then
                        Dim fs As New System.IO.FileStream(CurPicturebox.ImageLocation, FileMode.Open, FileAccess.Read, FileShare.Read)
                        Dim bm As New Bitmap(fs)
                        Dim ActualImg As Image
                        ActualImg = bm
                        fs.Close()
                        If ActualImg IsNot Nothing Then
                            CurPicturebox.Image = ImageEffects(ActualImg)
                        End If
                        ActualImg = Nothing
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Key, salt and IV are fixed, so the same input always yields the same Base64 string.
    ''' </summary>
    Private Function GenerateSerialNumber(ByVal PlainText As String) As String

        Dim passPhrase As String = "YOUR_PASSPHRASE"
        Dim saltValue As String = "YOUR_SALT"
        Dim hashAlgorithm As String = "MD5"
        Dim passwordIterations As Integer = 3
        Dim initVector As String = "YOUR_INIT_VECTOR"
        Dim keySize As Integer = 256

        Dim CipherText As String
        CipherText = MFEncrypt(PlainText, passPhrase, saltValue, hashAlgorithm, passwordIterations, initVector, keySize)

        Return CipherText
    End Function
    Public Shared Function MFEncrypt(ByVal plainText As String, ByVal passPhrase As String, ByVal saltValue As String, ByVal hashAlgorithm As String, ByVal passwordIterations As Integer, ByVal initVector As String, ByVal keySize As Integer) As String
        Dim cipherText As String
        Dim initVectorBytes As Byte()
        initVectorBytes = System.Text.Encoding.ASCII.GetBytes(initVector)
        Dim saltValueBytes As Byte()
        saltValueBytes = System.Text.Encoding.ASCII.GetBytes(saltValue)
        Dim plainTextBytes As Byte()
        plainTextBytes = System.Text.Encoding.UTF8.GetBytes(plainText)
        Dim password As PasswordDeriveBytes
        ' The key comes from PasswordDeriveBytes over passphrase and salt. keySize / 8 requests 32
        ' bytes when keySize is 256, giving a 256-bit Rijndael key.
        password = New PasswordDeriveBytes(passPhrase, saltValueBytes, hashAlgorithm, passwordIterations)
        Dim keyBytes As Byte()
        keyBytes = password.GetBytes(keySize / 8)
        Dim symmetricKey As RijndaelManaged
        symmetricKey = New RijndaelManaged()
        symmetricKey.Mode = CipherMode.CBC
        Dim encryptor As ICryptoTransform
        ' RijndaelManaged keeps its default 128-bit block, so the IV must be 16 bytes or
        ' CreateEncryptor throws.
        encryptor = symmetricKey.CreateEncryptor(keyBytes, initVectorBytes)
        Dim memoryStream As MemoryStream
        memoryStream = New MemoryStream()
        Dim cryptoStream As CryptoStream
        cryptoStream = New CryptoStream(memoryStream, encryptor, CryptoStreamMode.Write)
        cryptoStream.Write(plainTextBytes, 0, plainTextBytes.Length)
        ' FlushFinalBlock writes the last padded block before ToArray reads the stream. Default
        ' PKCS7 padding rounds up to a multiple of 16: 10 UTF-8 bytes give 16 cipher bytes (24
        ' Base64 characters), and 16 bytes give 32 (44 characters).
        cryptoStream.FlushFinalBlock()
        Dim cipherTextBytes As Byte()
        cipherTextBytes = memoryStream.ToArray()
        memoryStream.Close()
        cryptoStream.Close()
        cipherText = Convert.ToBase64String(cipherTextBytes)
        Return cipherText
    End Function

    Private Sub CopyMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyMenu.Click
        ' The context-menu Copy and Paste forward to the menu-bar handlers with the same sender
        ' and event args.
        CopyToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub PasteMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PasteMenu.Click
        PasteToolStripMenuItem_Click(sender, e)
    End Sub
    Private Sub LoadLanguages()
        Dim dataRow As DataRow
        Dim langdataset As New DataSet("tblAppLanguages")

        Try
            ' A missing Language.xml leaves the menu empty without a message. A missing
            ' tblAppLanguages table or a read error ends in the Catch.
            If My.Computer.FileSystem.FileExists(Application.StartupPath & "\Language.xml") Then
                langdataset.ReadXml(Application.StartupPath & "\Language.xml")

                For Each dataRow In langdataset.Tables("tblAppLanguages").Rows
                    If Not dataRow("Language") Is DBNull.Value Then
                        Dim item As ToolStripMenuItem = DirectCast(LanguageToolStripMenuItem.DropDownItems.Add(dataRow("Language")), ToolStripMenuItem)
                        ' The entry matching the saved CurrLanguage is checked and applied while
                        ' loading, so the interface starts in that language. Rows with a null
                        ' Language are skipped.
                        If item.Text = My.Settings.CurrLanguage Then
                            item.Checked = True
                            SetLanguage(My.Settings.CurrLanguage)
                        End If
                        AddHandler item.Click, AddressOf LanguageSelect
                    End If

                Next
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC308", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dataRow = Nothing
            langdataset.Dispose()
            langdataset = Nothing
        End Try

    End Sub
    Private Sub LanguageSelect(ByVal sender As Object, ByVal e As EventArgs)

        If Not (TypeOf sender Is ToolStripMenuItem) Then
            Exit Sub
        End If

        Dim item As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)

        ' All entries are unchecked before the clicked one is checked, so exactly one language
        ' shows as selected.
        For Each subitem As ToolStripMenuItem In LanguageToolStripMenuItem.DropDownItems
            subitem.Checked = False
        Next

        item.Checked = True
        ' The choice is persisted so that LoadLanguages checks and applies it on the next start.
        My.Settings.CurrLanguage = item.Text
        My.Settings.Save()
        SetLanguage(item.Text)
        LoadPlugins()
    End Sub


End Class
