Imports System.IO
Imports System.Security.Cryptography
Imports System.Text


Public Class frmFTP

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks the file name, then uploads the printed flyer image from the user's home folder to
    ''' the server. Settings are saved and the form closes only after UploadFile returns without
    ''' throwing. Any exception shows its description and leaves the form open so the user can try
    ''' again.
    ''' </summary>
    Private Sub btnUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpload.Click
        Try
            Cursor.Current = Cursors.WaitCursor
            'Put ftp:// in if not there already
            If Not txtFTPServer.Text.StartsWith("ftp://") Then txtFTPServer.Text = "ftp://" & txtFTPServer.Text
            ' The name must end in .jpg in any letter case and have at least one character before
            ' it, so ".jpg" alone is rejected; both tests are evaluated because And does not
            ' short-circuit.
            If txtFileName.Text.ToLower.EndsWith(".jpg") And txtFileName.Text.Length > 4 Then
                ' Mono cannot build the progress dialog (showUI), so the upload runs without it.
                My.Computer.Network.UploadFile(Environment.GetEnvironmentVariable("SystemDrive") & "\" & Environment.GetEnvironmentVariable("HOMEPATH") & _
                                                "\Easy Flyer Creator\Print\Flyer.Jpg", txtFTPServer.Text & "/" & txtFileName.Text, txtUserName.Text, _
                                                txtPassword.Text, False, 30)
            Else
                MessageBox.Show(LanguageKeyWords.msgEnterValidJPGFile, "Enter JPG File Name", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Cursor.Current = Cursors.Default
                Exit Sub
            End If

            'Upload successful - save settings
            My.Settings.FTPServer = txtFTPServer.Text
            My.Settings.UserName = txtUserName.Text
            ' The stored password is encoded with the same fixed key string that frmFTP_Load
            ' passes to TripleDESDecode. An unchecked box clears the stored value, so the next
            ' load leaves the password field blank.
            If chkSavePassword.Checked Then My.Settings.Password = TripleDESEncode(txtPassword.Text, "efcFTPpassword") Else My.Settings.Password = ""
            My.Settings.FileName = txtFileName.Text
            My.Settings.Save()

            MessageBox.Show(LanguageKeyWords.msgUploadedSuccessfully, "Upload", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        Catch
            ' Err.Description holds the message of whatever exception reached this Catch, such as
            ' a connection, login or missing-file error from UploadFile.
            MessageBox.Show(Err.Description, "Upload Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub frmFTP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtFTPServer.Text = My.Settings.FTPServer
        txtUserName.Text = My.Settings.UserName
        ' Only a non-empty setting is decoded; an empty one means no password was saved.
        If My.Settings.Password <> "" Then txtPassword.Text = TripleDESDecode(My.Settings.Password, "efcFTPpassword")
        txtFileName.Text = My.Settings.FileName
        If txtFTPServer.Text = "" Then txtFTPServer.Text = "ftp://" & txtFTPServer.Text
        ' The default name comes from the flyer selected in frmMain; for example, a flyer named
        ' Sale becomes Sale.jpg.
        If txtFileName.Text = "" Then txtFileName.Text = frmMain.strSelectedFlyerName & ".jpg"
    End Sub

    Private Sub txtPassword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPassword.KeyPress
        ' Enter, character 13, in this box runs the same upload as the button.
        If e.KeyChar = Chr(13) Then btnUpload_Click(sender, e)
    End Sub

    Private Sub txtFileName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFileName.KeyPress
        If e.KeyChar = Chr(13) Then btnUpload_Click(sender, e)
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Try
            ' The help file is picked by the language setting; for example, "en" opens help\en.chm
            ' under the startup folder at the "Upload Flyer" keyword entry.
            Help.ShowHelp(Me, Application.StartupPath & "\help\" & My.Settings.CurrLanguage & ".chm", HelpNavigator.KeywordIndex, "Upload Flyer")
        Catch
            MessageBox.Show(LanguageKeyWords.msgUnableLocateHelpFile, "Easy Flyer Creator", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '==============================================================================
    ' Performs a TripleDES encryption on the passed in value
    '==============================================================================
    Private Function TripleDESEncode(ByVal value As String, ByVal key As String) As String

        Dim des As New TripleDESCryptoServiceProvider
        Dim result() As Byte
        ' TripleDESDecode sets the same eight-byte IV, which it needs in order to reverse this
        ' output.
        des.IV = New Byte(7) {}

        ' use MD5 hash to get a 16-byte key from the provided password
        des.Key = MD5.Create().ComputeHash(Encoding.UTF8.GetBytes(key))

        Dim ms As New MemoryStream()
        Dim encStream As New CryptoStream(ms, des.CreateEncryptor, CryptoStreamMode.Write)

        ' write out encrypted content into MemoryStream
        Dim plainBytes As Byte() = Encoding.UTF8.GetBytes(value)
        encStream.Write(plainBytes, 0, plainBytes.Length)
        ' FlushFinalBlock pads and writes the last block, so ms.Length is a multiple of 8; for
        ' example, a 5-byte password gives 8 bytes and an 8-byte one gives 16.
        encStream.FlushFinalBlock()

        ' read back the encrypted content
        ReDim result(CInt(ms.Length - 1))
        ms.Position = 0
        ms.Read(result, 0, result.Length)

        ' release resources, and return encrypted string
        encStream.Close()
        ' Base64 turns the binary ciphertext into text that fits a string setting; for example, 8
        ' bytes become 12 characters.
        Return Convert.ToBase64String(result)

    End Function

    '==============================================================================
    ' Performs a TripleDES decryption on the passed in value
    '==================================================================================
    Public Function TripleDESDecode(ByVal value As String, ByVal key As String) As String

        Dim des As New TripleDESCryptoServiceProvider
        des.IV = New Byte(7) {}
        ' This reverses the Base64 step of TripleDESEncode; malformed text throws here.
        Dim buffer() As Byte = Convert.FromBase64String(value)

        ' use MD5 hash to get a 16-byte key from the provided password
        des.Key = MD5.Create().ComputeHash(Encoding.UTF8.GetBytes(key))

        ' The Base64 length is only an initial capacity, since the MemoryStream grows as the
        ' decryptor writes.
        Dim ms As New MemoryStream(value.Length)
        Dim decStream As New CryptoStream(ms, des.CreateDecryptor, CryptoStreamMode.Write)

        ' write out decrypted content into MemoryStream
        decStream.Write(buffer, 0, buffer.Length)
        ' This strips the padding; a wrong key or damaged data throws here, and the exception
        ' passes to the caller.
        decStream.FlushFinalBlock()

        ' read back the decrypted content
        Dim result(CInt(ms.Length - 1)) As Byte
        ms.Position = 0
        ms.Read(result, 0, result.Length)

        ' release resources and return unencrypted string
        decStream.Close()
        ' The bytes are read as UTF-8, the same encoding TripleDESEncode used on the plaintext.
        Return Encoding.UTF8.GetString(result)

    End Function

End Class
