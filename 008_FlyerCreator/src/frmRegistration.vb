Imports PCSCommonFunctionsModule
Imports Microsoft.Win32
Imports ImageListView
Imports System.IO
Imports System.Security.Cryptography
Imports System.Windows.Forms

''' <summary>
''' Registration dialog that builds a machine-specific serial for the user to send off, then checks
''' a license number typed back in. Load computes the serial; Register validates the fields, then
''' either checks the decrypted license against this machine or asks the web service to confirm it.
''' On success the license is saved to settings and the main form's features are unlocked.
''' </summary>
Public Class frmRegistration

    Public FillThread As Threading.Thread
    Public conn As OleDb.OleDbConnection
    Dim hdSerialNo As String
    ''' <summary>
    ''' Cipher parameters shared by EncryptLicenseNumber and DecryptLicenseNumber; each of those
    ''' methods sets every one of them again before calling the shared Encrypt or Decrypt, so no
    ''' earlier value carries over between calls.
    ''' </summary>
    Private plainText As String
    Private cipherText As String
    Private passPhrase As String
    Private saltValue As String
    Private hashAlgorithm As String
    Private passwordIterations As Integer
    Private initVector As String
    Private keySize As Integer
    ''' <summary>
    ''' Decrypted license text, reversed in place before the machine checks in DecryptLicenseNumber.
    ''' </summary>
    Dim strregister As String
    ''' <summary>
    ''' Web service proxy used by CallWebService to validate a license online and record the
    ''' registration details.
    ''' </summary>
    Private MyService As New com.velnevan.www.Service
    ''' <summary>
    ''' One balloon tooltip shared by all field checks in Register_Click; each TextChanged handler
    ''' destroys it, so at most one error tip is shown at a time.
    ''' </summary>
    Private TT1 As New CBalloonToolTip

    ''' <summary>
    ''' Fills the lists, makes sure a drive serial is known, and puts the encrypted serial in
    ''' txtSerialNumber. LoadStateAndCountries must run first because it sets the default state and
    ''' country texts that CallWebService later sends.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LoadStateAndCountries()

        ' The settings value equal to this literal triggers capture: the external program is run
        ' to write a registry value, which is then trimmed and saved, so later loads take the Else
        ' branch.
        If My.MySettings.Default.HDSerial = "FLGBD5K3" Then
            Try
                ' WaitForExit blocks the UI thread until the external program ends, so the
                ' registry value it writes is present before it is read.
                Dim myProcess As Process = Process.Start("ezFlyer.exe")
                myProcess.WaitForExit()
                myProcess.Close()
                ' CreateSubKey opens the key, creating it if absent; a missing value yields the
                ' default 0, so the string is "0".
                hdSerialNo = Registry.CurrentUser.CreateSubKey("Sys").GetValue("RsksidhUser", 0).ToString
                hdSerialNo = StrReverse(hdSerialNo)
                ' Drops the first 6 and last 4 characters of the reversed value. Example: a
                ' 20-character value keeps indexes 6 to 15, 10 characters. A value shorter than 10
                ' characters, such as "0", throws and lands in the Catch.
                hdSerialNo = hdSerialNo.Substring(6, hdSerialNo.Length - 10)
                My.MySettings.Default.HDSerial = hdSerialNo
                My.MySettings.Default.Save()
            Catch ex As Exception
                ' Any failure while running the program, reading the registry or trimming closes
                ' the form.
                Me.Close()
            End Try
        Else
            hdSerialNo = My.MySettings.Default.HDSerial
        End If

        ' Serial inputs are the drive serial, the computer name and a numeric code for the OS, so
        ' the serial is tied to this machine's identity.
        Dim strCompName As String = My.Computer.Name
        Dim strOSName As String = My.Computer.Info.OSFullName
        ' Each branch stores an Integer, which VB converts to its string, such as "54". Order
        ' matters because these are substring tests: "Microsoft Windows 7 Home Premium" contains
        ' "Me" in "Home", so it gets 19 before the Vista or Windows 7 tests run. Any unmatched
        ' name gets 27.
        If strOSName.Contains("XP") Then
            strOSName = 54
        ElseIf strOSName.Contains("2003") Then
            strOSName = 49
        ElseIf strOSName.Contains("2000") Then
            strOSName = 39
        ElseIf strOSName.Contains("98") Then
            strOSName = 29
        ElseIf strOSName.Contains("Me") Then
            strOSName = 19
        ElseIf strOSName.Contains("Vista") Then
            strOSName = 18
        ElseIf strOSName.Contains("Windows 7") Then
            strOSName = 34
        Else
            strOSName = 27
        End If

        ' An empty serial falls back to the same literal. DecryptLicenseNumber applies the same
        ' fallback, so both sides compare the same value.
        If hdSerialNo = "" Then hdSerialNo = "FLGBD5K3"

        ' Example: serial "ABC", name "PC1", OS code 54 gives "ABC@PC154", reversed to
        ' "451CP@CBA", then encrypted and shown as Base64.
        EncryptLicenseNumber(StrReverse(hdSerialNo & "@" & strCompName & strOSName))

    End Sub

    ''' <summary>
    ''' Fills the state and country combo boxes and selects their defaults. The state list is not
    ''' cleared first, so it must be called only once; in this form it is called only from Load.
    ''' </summary>
    Private Sub LoadStateAndCountries()

        CmbState.Items.Add("Non-US State")
        CmbState.Items.Add("Alabama")
        CmbState.Items.Add("Alaska")
        CmbState.Items.Add("Arizona")
        CmbState.Items.Add("Arkansas")
        CmbState.Items.Add("California")
        CmbState.Items.Add("Colorado")
        CmbState.Items.Add("Connecticut")
        CmbState.Items.Add("District of Columbia")
        CmbState.Items.Add("Delaware")
        CmbState.Items.Add("Florida")
        CmbState.Items.Add("Georgia")
        CmbState.Items.Add("Hawaii")
        CmbState.Items.Add("Idaho")
        CmbState.Items.Add("Illinois")
        CmbState.Items.Add("Indiana")
        CmbState.Items.Add("Iowa")
        CmbState.Items.Add("Kansas")
        CmbState.Items.Add("Kentucky")
        CmbState.Items.Add("Louisiana")
        CmbState.Items.Add("Maine")
        CmbState.Items.Add("Maryland")
        CmbState.Items.Add("Massachusetts")
        CmbState.Items.Add("Michigan")
        CmbState.Items.Add("Minnesota")
        CmbState.Items.Add("Mississippi")
        CmbState.Items.Add("Missouri")
        CmbState.Items.Add("Montana")
        CmbState.Items.Add("Nebraska")
        CmbState.Items.Add("Nevada")
        CmbState.Items.Add("New Hampshire")
        CmbState.Items.Add("New Jersey")
        CmbState.Items.Add("New Mexico")
        CmbState.Items.Add("New York")
        CmbState.Items.Add("North Carolina")
        CmbState.Items.Add("North Dakota")
        CmbState.Items.Add("Ohio")
        CmbState.Items.Add("Oklahoma")
        CmbState.Items.Add("Oregon")
        CmbState.Items.Add("Pennsylvania")
        CmbState.Items.Add("Rhode Island")
        CmbState.Items.Add("South Carolina")
        CmbState.Items.Add("South Dakota")
        CmbState.Items.Add("Tennessee")
        CmbState.Items.Add("Texas")
        CmbState.Items.Add("Utah")
        CmbState.Items.Add("Vermont")
        CmbState.Items.Add("Virginia")
        CmbState.Items.Add("Washington")
        CmbState.Items.Add("West Virginia")
        CmbState.Items.Add("Wisconsin")
        CmbState.Items.Add("Wyoming")

        ' Default for users outside the US; CallWebService sends whatever text the combo box
        ' holds.
        CmbState.Text = "Non-US State"

        ' The country list is cleared before filling, unlike the state list, so refilling it does
        ' not duplicate entries.
        CmbCountry.Items.Clear()
        CmbCountry.Items.Add("Albania")
        CmbCountry.Items.Add("Algeria")
        CmbCountry.Items.Add("American Samoa")
        CmbCountry.Items.Add("Andorra")
        CmbCountry.Items.Add("Angola")
        CmbCountry.Items.Add("Anguilla")
        CmbCountry.Items.Add("Antarctica")
        CmbCountry.Items.Add("Antigua And Barbuda")
        CmbCountry.Items.Add("Argentina")
        CmbCountry.Items.Add("Armenia")
        CmbCountry.Items.Add("Aruba")
        CmbCountry.Items.Add("Australia")
        CmbCountry.Items.Add("Austria")
        CmbCountry.Items.Add("Azerbaijan")
        CmbCountry.Items.Add("Bahamas")
        CmbCountry.Items.Add("Bahrain")
        CmbCountry.Items.Add("Bangladesh")
        CmbCountry.Items.Add("Barbados")
        CmbCountry.Items.Add("Belarus")
        CmbCountry.Items.Add("Belgium")
        CmbCountry.Items.Add("Belize")
        CmbCountry.Items.Add("Benin")
        CmbCountry.Items.Add("Bermuda")
        CmbCountry.Items.Add("Bhutan")
        CmbCountry.Items.Add("Bolivia")
        CmbCountry.Items.Add("Bosnia And Herzegowina")
        CmbCountry.Items.Add("Botswana")
        CmbCountry.Items.Add("Bouvet Island")
        CmbCountry.Items.Add("Brazil")
        CmbCountry.Items.Add("British Indian Ocean Territory")
        CmbCountry.Items.Add("Brunei Darussalam")
        CmbCountry.Items.Add("Bulgaria")
        CmbCountry.Items.Add("Burkina Faso")
        CmbCountry.Items.Add("Burundi")
        CmbCountry.Items.Add("Cambodia")
        CmbCountry.Items.Add("Cameroon")
        CmbCountry.Items.Add("Canada")
        CmbCountry.Items.Add("Cape Verde")
        CmbCountry.Items.Add("Cayman Islands")
        CmbCountry.Items.Add("Central African Republic")
        CmbCountry.Items.Add("Chad")
        CmbCountry.Items.Add("Chile")
        CmbCountry.Items.Add("China")
        CmbCountry.Items.Add("Christmas Island")
        CmbCountry.Items.Add("Cocos (Keeling) Islands")
        CmbCountry.Items.Add("Colombia")
        CmbCountry.Items.Add("Comoros")
        CmbCountry.Items.Add("Congo")
        CmbCountry.Items.Add("Cook Islands")
        CmbCountry.Items.Add("Costa Rica")
        CmbCountry.Items.Add("Cote D'Ivoire")
        CmbCountry.Items.Add("Croatia (Local Name: Hrvatska)")
        CmbCountry.Items.Add("Cuba")
        CmbCountry.Items.Add("Cyprus")
        CmbCountry.Items.Add("Czech Republic")
        CmbCountry.Items.Add("Denmark")
        CmbCountry.Items.Add("Djibouti")
        CmbCountry.Items.Add("Dominica")
        CmbCountry.Items.Add("Dominican Republic")
        CmbCountry.Items.Add("East Timor")
        CmbCountry.Items.Add("Ecuador")
        CmbCountry.Items.Add("Egypt")
        CmbCountry.Items.Add("El Salvador")
        CmbCountry.Items.Add("Equatorial Guinea")
        CmbCountry.Items.Add("Eritrea")
        CmbCountry.Items.Add("Estonia")
        CmbCountry.Items.Add("Ethiopia")
        CmbCountry.Items.Add("Falkland Islands (Malvinas)")
        CmbCountry.Items.Add("Faroe Islands")
        CmbCountry.Items.Add("Fiji")
        CmbCountry.Items.Add("Finland")
        CmbCountry.Items.Add("France")
        CmbCountry.Items.Add("French Guiana")
        CmbCountry.Items.Add("French Polynesia")
        CmbCountry.Items.Add("French Southern Territories")
        CmbCountry.Items.Add("Gabon")
        CmbCountry.Items.Add("Gambia")
        CmbCountry.Items.Add("Georgia")
        CmbCountry.Items.Add("Germany")
        CmbCountry.Items.Add("Ghana")
        CmbCountry.Items.Add("Gibraltar")
        CmbCountry.Items.Add("Greece")
        CmbCountry.Items.Add("Greenland")
        CmbCountry.Items.Add("Grenada")
        CmbCountry.Items.Add("Guadeloupe")
        CmbCountry.Items.Add("Guam")
        CmbCountry.Items.Add("Guatemala")
        CmbCountry.Items.Add("Guinea")
        CmbCountry.Items.Add("Guinea-Bissau")
        CmbCountry.Items.Add("Guyana")
        CmbCountry.Items.Add("Haiti")
        CmbCountry.Items.Add("Heard And Mc Donald Islands")
        CmbCountry.Items.Add("Holy See (Vatican City State)")
        CmbCountry.Items.Add("Honduras")
        CmbCountry.Items.Add("Hong Kong")
        CmbCountry.Items.Add("Hungary")
        CmbCountry.Items.Add("Icel And")
        CmbCountry.Items.Add("India")
        CmbCountry.Items.Add("Indonesia")
        CmbCountry.Items.Add("Iran (Islamic Republic Of)")
        CmbCountry.Items.Add("Iraq")
        CmbCountry.Items.Add("Ireland")
        CmbCountry.Items.Add("Israel")
        CmbCountry.Items.Add("Italy")
        CmbCountry.Items.Add("Jamaica")
        CmbCountry.Items.Add("Japan")
        CmbCountry.Items.Add("Jordan")
        CmbCountry.Items.Add("Kazakhstan")
        CmbCountry.Items.Add("Kenya")
        CmbCountry.Items.Add("Kiribati")
        CmbCountry.Items.Add("Korea, Dem People'S Republic")
        CmbCountry.Items.Add("Korea, Republic Of")
        CmbCountry.Items.Add("Kuwait")
        CmbCountry.Items.Add("Kyrgyzstan")
        CmbCountry.Items.Add("Lao People'S Dem Republic")
        CmbCountry.Items.Add("Latvia")
        CmbCountry.Items.Add("Lebanon")
        CmbCountry.Items.Add("Lesotho")
        CmbCountry.Items.Add("Liberia")
        CmbCountry.Items.Add("Libyan Arab Jamahiriya")
        CmbCountry.Items.Add("Liechtenstein")
        CmbCountry.Items.Add("Lithuania")
        CmbCountry.Items.Add("Luxembourg")
        CmbCountry.Items.Add("Macau")
        CmbCountry.Items.Add("Macedonia")
        CmbCountry.Items.Add("Madagascar")
        CmbCountry.Items.Add("Malawi")
        CmbCountry.Items.Add("Malaysia")
        CmbCountry.Items.Add("Maldives")
        CmbCountry.Items.Add("Mali")
        CmbCountry.Items.Add("Malta")
        CmbCountry.Items.Add("Marshall Islands")
        CmbCountry.Items.Add("Martinique")
        CmbCountry.Items.Add("Mauritania")
        CmbCountry.Items.Add("Mauritius")
        CmbCountry.Items.Add("Mayotte")
        CmbCountry.Items.Add("Mexico")
        CmbCountry.Items.Add("Micronesia, Federated States")
        CmbCountry.Items.Add("Moldova, Republic Of")
        CmbCountry.Items.Add("Monaco")
        CmbCountry.Items.Add("Mongolia")
        CmbCountry.Items.Add("Montserrat")
        CmbCountry.Items.Add("Morocco")
        CmbCountry.Items.Add("Mozambique")
        CmbCountry.Items.Add("Myanmar")
        CmbCountry.Items.Add("Namibia")
        CmbCountry.Items.Add("Nauru")
        CmbCountry.Items.Add("Nepal")
        CmbCountry.Items.Add("Netherlands")
        CmbCountry.Items.Add("Netherlands Ant Illes")
        CmbCountry.Items.Add("New Caledonia")
        CmbCountry.Items.Add("New Zealand")
        CmbCountry.Items.Add("Nicaragua")
        CmbCountry.Items.Add("Niger")
        CmbCountry.Items.Add("Nigeria")
        CmbCountry.Items.Add("Niue")
        CmbCountry.Items.Add("Norfolk Island")
        CmbCountry.Items.Add("Northern Mariana Islands")
        CmbCountry.Items.Add("Norway")
        CmbCountry.Items.Add("Oman")
        CmbCountry.Items.Add("Pakistan")
        CmbCountry.Items.Add("Palau")
        CmbCountry.Items.Add("Panama")
        CmbCountry.Items.Add("Papua New Guinea")
        CmbCountry.Items.Add("Paraguay")
        CmbCountry.Items.Add("Peru")
        CmbCountry.Items.Add("Philippines")
        CmbCountry.Items.Add("Pitcairn")
        CmbCountry.Items.Add("Poland")
        CmbCountry.Items.Add("Portugal")
        CmbCountry.Items.Add("Puerto Rico")
        CmbCountry.Items.Add("Qatar")
        CmbCountry.Items.Add("Reunion")
        CmbCountry.Items.Add("Romania")
        CmbCountry.Items.Add("Russian Federation")
        CmbCountry.Items.Add("Rwanda")
        CmbCountry.Items.Add("Saint K Itts And Nevis")
        CmbCountry.Items.Add("Saint Lucia")
        CmbCountry.Items.Add("Saint Vincent, The Grenadines")
        CmbCountry.Items.Add("Samoa")
        CmbCountry.Items.Add("San Marino")
        CmbCountry.Items.Add("Sao Tome And Principe")
        CmbCountry.Items.Add("Saudi Arabia")
        CmbCountry.Items.Add("Senegal")
        CmbCountry.Items.Add("Seychelles")
        CmbCountry.Items.Add("Sierra Leone")
        CmbCountry.Items.Add("Singapore")
        CmbCountry.Items.Add("Slovakia (Slovak Republic)")
        CmbCountry.Items.Add("Slovenia")
        CmbCountry.Items.Add("Solomon Islands")
        CmbCountry.Items.Add("Somalia")
        CmbCountry.Items.Add("South Africa")
        CmbCountry.Items.Add("South Georgia , S Sandwich Is.")
        CmbCountry.Items.Add("Spain")
        CmbCountry.Items.Add("Sri Lanka")
        CmbCountry.Items.Add("St. Helena")
        CmbCountry.Items.Add("St. Pierre And Miquelon")
        CmbCountry.Items.Add("Sudan")
        CmbCountry.Items.Add("Suriname")
        CmbCountry.Items.Add("Svalbard, Jan Mayen Islands")
        CmbCountry.Items.Add("Sw Aziland")
        CmbCountry.Items.Add("Sweden")
        CmbCountry.Items.Add("Switzerland")
        CmbCountry.Items.Add("Syrian Arab Republic")
        CmbCountry.Items.Add("Taiwan")
        CmbCountry.Items.Add("Tajikistan")
        CmbCountry.Items.Add("Tanzania, United Republic Of")
        CmbCountry.Items.Add("Thailand")
        CmbCountry.Items.Add("Togo")
        CmbCountry.Items.Add("Tokelau")
        CmbCountry.Items.Add("Tonga")
        CmbCountry.Items.Add("Trinidad And Tobago")
        CmbCountry.Items.Add("Tunisia")
        CmbCountry.Items.Add("Turkey")
        CmbCountry.Items.Add("Turkmenistan")
        CmbCountry.Items.Add("Turks And Caicos Islands")
        CmbCountry.Items.Add("Tuvalu")
        CmbCountry.Items.Add("Uganda")
        CmbCountry.Items.Add("Ukraine")
        CmbCountry.Items.Add("United Arab Emirates")
        CmbCountry.Items.Add("United Kingdom")
        CmbCountry.Items.Add("United States")
        CmbCountry.Items.Add("United States Minor Is.")
        CmbCountry.Items.Add("Uruguay")
        CmbCountry.Items.Add("Uzbekistan")
        CmbCountry.Items.Add("Vanuatu")
        CmbCountry.Items.Add("Venezuela")
        CmbCountry.Items.Add("Viet Nam")
        CmbCountry.Items.Add("Virgin Islands (British)")
        CmbCountry.Items.Add("Virgin Islands (U.S.)")
        CmbCountry.Items.Add("Wallis And Futuna Islands")
        CmbCountry.Items.Add("Western Sahara")
        CmbCountry.Items.Add("Yemen")
        CmbCountry.Items.Add("Yugoslavia")
        CmbCountry.Items.Add("Zaire")
        CmbCountry.Items.Add("Zambia")
        CmbCountry.Items.Add("Zimbabwe")
        ' Default country text; the user can change it before registering.
        CmbCountry.Text = "United States"
    End Sub

    ''' <summary>
    ''' Validates the entered license in one of two ways. A decrypted text containing ")$(" is
    ''' handed to the web service. Otherwise the reversed text must contain this machine's serial,
    ''' computer name and OS code. Every failure, including exceptions, shows the failure dialog.
    ''' </summary>
    Private Sub DecryptLicenseNumber(ByVal cipherText As String)

        passPhrase = "JI8cd"
        saltValue = "Kam"
        hashAlgorithm = "MD5"
        ' Uses 2 iterations where EncryptLicenseNumber uses 3. PasswordDeriveBytes output depends
        ' on the iteration count, so this key differs from the one that produced txtSerialNumber.
        passwordIterations = 2
        initVector = "@1G2c3F4e5F6B7H8"
        keySize = 256

        Try
            ' An empty box shows the failure dialog and returns before any decryption is tried.
            If txtLicenseNumber.Text = "" Then : dlgRegistrationFail.ShowDialog() : Exit Sub : End If
            ' The parameter value is replaced here, so the text actually decrypted is whatever is
            ' in txtLicenseNumber.
            cipherText = txtLicenseNumber.Text
            plainText = Decrypt(cipherText, passPhrase, saltValue, hashAlgorithm, passwordIterations, initVector, keySize)
            strregister = plainText

            ' Licenses whose plain text holds this marker are validated online, and the local
            ' machine checks below are skipped entirely.
            If plainText.Contains(")$(") Then
                CallWebService()
                Exit Sub
            End If

            ' Reversing undoes the reversal done when a serial is built, so the pieces read
            ' forwards for the Contains tests.
            strregister = StrReverse(strregister)

            Dim strOSName As String

            ' The serial is re-read from settings rather than taken from the field, so it is the
            ' value stored by Load.
            hdSerialNo = My.MySettings.Default.HDSerial

            If hdSerialNo = "" Then hdSerialNo = "FLGBD5K3"

            strOSName = My.Computer.Info.OSFullName

            ' Produces the same codes as Form1_Load, though the first two tests match longer
            ' substrings ("Windows XP", "Windows Server 2003"). The same "Home" containing "Me"
            ' ordering applies.
            If strOSName.Contains("Windows XP") Then
                strOSName = 54
            ElseIf strOSName.Contains("Windows Server 2003") Then
                strOSName = 49
            ElseIf strOSName.Contains("2000") Then
                strOSName = 39
            ElseIf strOSName.Contains("98") Then
                strOSName = 29
            ElseIf strOSName.Contains("Me") Then
                strOSName = 19
            ElseIf strOSName.Contains("Vista") Then
                strOSName = 18
            ElseIf strOSName.Contains("Windows 7") Then
                strOSName = 34
            Else
                strOSName = 27
            End If

            ' Substring tests only: all three pieces must appear somewhere in the reversed text,
            ' in any order. Example: "ABC@PC154" passes for serial "ABC", computer "PC1" and code
            ' "54". Because And is not short-circuit, all three tests always run.
            If strregister.Contains(Trim(hdSerialNo)) And strregister.Contains(My.Computer.Name) And strregister.Contains(strOSName) Then
                ' The trimmed license is stored in settings and saved, so it persists for later
                ' runs.
                My.MySettings.Default.AppLicNumber = Trim(txtLicenseNumber.Text)
                My.MySettings.Default.Save()
                MessageBox.Show(msgCongratulation, "Easy Flyer Creator Registration", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ActiveAppButtons()
                Me.Close()
            Else
                dlgRegistrationFail.ShowDialog()
            End If
        Catch ex As Exception
            ' Invalid Base64, a wrong key or bad padding all throw inside Decrypt and end up here.
            dlgRegistrationFail.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Encrypts the machine string with 3 derivation iterations and shows the Base64 result as the
    ''' serial the user copies or sends.
    ''' </summary>
    Private Sub EncryptLicenseNumber(ByVal PlainText As String)

        passPhrase = "JI8cd"
        saltValue = "Kam"
        hashAlgorithm = "MD5"
        passwordIterations = 3
        initVector = "@1G2c3F4e5F6B7H8"
        keySize = 256

        ' Mirrors the field values into the call; Encrypt itself is shared and keeps no state.
        cipherText = Encrypt(PlainText, passPhrase, saltValue, hashAlgorithm, passwordIterations, initVector, keySize)
        txtSerialNumber.Text = cipherText
    End Sub

    ''' <summary>
    ''' Reverses Encrypt. The Base64 input is decoded, a 256-bit key is derived from the passphrase
    ''' and salt, and the bytes are decrypted in CBC mode with the given IV; the result is read back
    ''' as UTF-8. Decryption succeeds only when every parameter matches the ones used to encrypt.
    ''' </summary>
    Public Shared Function Decrypt(ByVal cipherText As String, ByVal passPhrase As String, ByVal saltValue As String, ByVal hashAlgorithm As String, ByVal passwordIterations As Integer, ByVal initVector As String, ByVal keySize As Integer) As String

        Dim initVectorBytes As Byte()
        initVectorBytes = System.Text.Encoding.ASCII.GetBytes(initVector)

        Dim saltValueBytes As Byte()
        saltValueBytes = System.Text.Encoding.ASCII.GetBytes(saltValue)

        Dim cipherTextBytes As Byte()
        ' Throws FormatException when the text is not valid Base64; callers rely on their Catch
        ' for this.
        cipherTextBytes = System.Convert.FromBase64String(cipherText)

        Dim password As PasswordDeriveBytes
        ' PasswordDeriveBytes hashes the passphrase and salt with the named algorithm, repeated
        ' for the given number of iterations, so each parameter changes the key.
        password = New PasswordDeriveBytes(passPhrase, saltValueBytes, hashAlgorithm, passwordIterations)

        Dim keyBytes As Byte()
        ' 256 / 8 = 32 key bytes. VB's / yields a Double, which is converted to the Integer count.
        keyBytes = password.GetBytes(keySize / 8)

        Dim symmetricKey As RijndaelManaged
        symmetricKey = New RijndaelManaged
        ' The 16 ASCII characters of the IV give 16 bytes, matching the 128-bit default block
        ' size, which CreateDecryptor requires.
        symmetricKey.Mode = CipherMode.CBC

        Dim decryptor As ICryptoTransform
        decryptor = symmetricKey.CreateDecryptor(keyBytes, initVectorBytes)

        Dim memStream As IO.MemoryStream
        memStream = New IO.MemoryStream(cipherTextBytes)

        Dim cryptoStream As CryptoStream
        ' Decryption happens as bytes are pulled through the stream, and removing the padding can
        ' throw CryptographicException when the key or data is wrong.
        cryptoStream = New CryptoStream(memStream, decryptor, CryptoStreamMode.Read)

        Dim plainTextBytes As Byte()
        ' ReDim takes an upper bound, so the buffer has Length + 1 bytes. Padded CBC plaintext is
        ' never longer than its ciphertext, so the buffer is large enough.
        ReDim plainTextBytes(cipherTextBytes.Length)

        Dim decryptedByteCount As Integer
        ' The returned count, not the buffer size, marks where the plaintext ends.
        decryptedByteCount = cryptoStream.Read(plainTextBytes, 0, plainTextBytes.Length)

        memStream.Close()
        cryptoStream.Close()

        Dim plainText As String
        ' Decodes only the bytes actually read, so the spare bytes at the end of the buffer are
        ' ignored.
        plainText = System.Text.Encoding.UTF8.GetString(plainTextBytes, 0, decryptedByteCount)
        Decrypt = plainText

    End Function

    ''' <summary>
    ''' Encodes the text as UTF-8, derives the key exactly as Decrypt does, and encrypts in CBC mode
    ''' with PKCS7 padding, the RijndaelManaged default. The result is returned as Base64 so it can
    ''' sit in a text box.
    ''' </summary>
    Public Shared Function Encrypt(ByVal plainText As String, ByVal passPhrase As String, ByVal saltValue As String, ByVal hashAlgorithm As String, ByVal passwordIterations As Integer, ByVal initVector As String, ByVal keySize As Integer) As String

        Dim initVectorBytes As Byte()
        initVectorBytes = System.Text.Encoding.ASCII.GetBytes(initVector)

        Dim saltValueBytes As Byte()
        saltValueBytes = System.Text.Encoding.ASCII.GetBytes(saltValue)

        Dim plainTextBytes As Byte()
        ' UTF-8 here and in Decrypt must match, or non-ASCII computer names would not round-trip.
        plainTextBytes = System.Text.Encoding.UTF8.GetBytes(plainText)

        Dim password As PasswordDeriveBytes
        password = New PasswordDeriveBytes(passPhrase, saltValueBytes, hashAlgorithm, passwordIterations)

        Dim keyBytes As Byte()
        keyBytes = password.GetBytes(keySize / 8)

        Dim symmetricKey As RijndaelManaged
        symmetricKey = New RijndaelManaged
        symmetricKey.Mode = CipherMode.CBC

        Dim encryptor As ICryptoTransform
        ' Each call gets a fresh RijndaelManaged instance, so calls share nothing but the
        ' parameters passed in.
        encryptor = symmetricKey.CreateEncryptor(keyBytes, initVectorBytes)

        Dim memStream As IO.MemoryStream
        memStream = New IO.MemoryStream

        Dim cryptoStream As CryptoStream
        ' Write mode pushes the encrypted output into memStream.
        cryptoStream = New CryptoStream(memStream, encryptor, CryptoStreamMode.Write)

        cryptoStream.Write(plainTextBytes, 0, plainTextBytes.Length)
        ' Writes the final padded block. Without it the last partial block would be missing from
        ' memStream. Example: a 9-byte input becomes one 16-byte block.
        cryptoStream.FlushFinalBlock()

        Dim cipherTextBytes As Byte()
        ' ToArray still works after the stream is closed, but it is called before closing in any
        ' case.
        cipherTextBytes = memStream.ToArray

        memStream.Close()
        cryptoStream.Close()

        Dim cipherText As String
        ' 16 bytes of ciphertext give 24 Base64 characters, including padding.
        cipherText = System.Convert.ToBase64String(cipherTextBytes)

        Encrypt = cipherText

    End Function

    ''' <summary>
    ''' Checks the required fields in order (first name, last name, email, company, license) and
    ''' stops at the first empty one, marking it red with a balloon tip. Only when all five are
    ''' present does it decrypt the license.
    ''' </summary>
    Private Sub Register_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Register.Click

        Dim val As String = txtFirstname.Text.Replace("'", "''")
        val = txtLastName.Text.Replace("'", "''")
        val = txtEmail.Text.Replace("'", "''")
        val = txtCompany.Text.Replace("'", "''")
        val = txtAddress.Text.Replace("'", "''")

        Dim AlreadyDisplayTTTip As Boolean = False
        ' Light red marks a field that is missing.
        Dim backRedFatal As Color = Color.FromArgb(250, 188, 199)
        txtFirstname.BackColor = backRedFatal

        ' Balloon style with an error icon; PopupOnDemand makes the tip appear only when Show is
        ' called.
        TT1.Style = CBalloonToolTip.ttStyleEnum.TTBalloon
        TT1.Icon = CBalloonToolTip.ttIconType.TTIconError
        TT1.PopupOnDemand = True

        ' Trim means a field holding only spaces counts as missing.
        If txtFirstname.Text.Trim.Length <= 0 Then
            txtFirstname.BackColor = backRedFatal

            If Not AlreadyDisplayTTTip Then
                TT1.Title = "Invalid or missing information"
                TT1.TipText = "First Name is invalid or missing"

                TT1.CreateToolTip(txtFirstname.Handle.ToInt32)

                ' Places the tip at the field's bottom-left corner, one pixel above its lower
                ' edge.
                TT1.Show(0, txtFirstname.Height - 1, txtFirstname.Handle.ToInt32)
                AlreadyDisplayTTTip = True
                txtFirstname.Focus()

                Exit Sub
            End If
        Else
            txtFirstname.BackColor = Color.White
        End If

        If txtLastName.Text.Trim.Length <= 0 Then
            txtLastName.BackColor = backRedFatal

            If Not AlreadyDisplayTTTip Then
                TT1.Title = "Invalid or missing information"
                TT1.TipText = "Last Name is invalid or missing"

                TT1.CreateToolTip(txtLastName.Handle.ToInt32)

                TT1.Show(0, txtLastName.Height - 1, txtLastName.Handle.ToInt32)
                AlreadyDisplayTTTip = True
                txtLastName.Focus()

                Exit Sub
            End If
        Else
            txtLastName.BackColor = Color.White
        End If

        If txtEmail.Text.Trim.Length <= 0 Then
            txtEmail.BackColor = backRedFatal

            If Not AlreadyDisplayTTTip Then
                TT1.Title = "Invalid or missing information"
                TT1.TipText = "Email is invalid or missing"

                TT1.CreateToolTip(txtEmail.Handle.ToInt32)

                TT1.Show(0, txtEmail.Height - 1, txtEmail.Handle.ToInt32)
                AlreadyDisplayTTTip = True
                txtEmail.Focus()

                Exit Sub
            End If
        Else
            txtEmail.BackColor = Color.White
        End If

        If txtCompany.Text.Trim.Length <= 0 Then
            txtCompany.BackColor = backRedFatal

            If Not AlreadyDisplayTTTip Then
                TT1.Title = "Invalid or missing information"
                TT1.TipText = "Company Name is invalid or missing"

                TT1.CreateToolTip(txtCompany.Handle.ToInt32)

                TT1.Show(0, txtCompany.Height - 1, txtCompany.Handle.ToInt32)
                AlreadyDisplayTTTip = True
                txtCompany.Focus()

                Exit Sub
            End If
        Else
            txtCompany.BackColor = Color.White
        End If

        ' Address, city, state, zip, country and phone are not required; only these five fields
        ' are checked.
        If txtLicenseNumber.Text.Trim.Length <= 0 Then
            txtLicenseNumber.BackColor = backRedFatal

            If Not AlreadyDisplayTTTip Then
                TT1.Title = "Invalid or missing information"
                TT1.TipText = "License Number is invalid or missing"

                TT1.CreateToolTip(txtLicenseNumber.Handle.ToInt32)

                TT1.Show(0, txtLicenseNumber.Height - 1, txtLicenseNumber.Handle.ToInt32)
                AlreadyDisplayTTTip = True
                txtLicenseNumber.Focus()

                Exit Sub
            End If
        Else
            txtLicenseNumber.BackColor = Color.White
        End If

        ' The wait cursor covers the decryption and any web service call made from it. Both run on
        ' the UI thread.
        Me.Cursor = Cursors.WaitCursor
        DecryptLicenseNumber(Trim(txtLicenseNumber.Text))
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Closes without saving anything, so settings stay as they were.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies the generated serial so the user can paste it into a registration request.
    ''' </summary>
    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        Try
            ' Keeps the clipboard data only while the application runs (False), retrying 5 times,
            ' 200 ms apart, if the clipboard is busy. Any error is ignored.
            Clipboard.SetDataObject(txtSerialNumber.Text, False, 5, 200)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sends the license, serial, machine details and the user's form data to the web service; a
    ''' return value of 1 means accepted. On success it saves the license and unlocks the app, as
    ''' the local path does.
    ''' </summary>
    Public Sub CallWebService()
        Try
            Dim strArichitect As String
            ' The presence of the ProgramFiles(x86) variable is taken as a 64-bit system; without
            ' it the system is reported as 32-bit.
            If Environment.GetEnvironmentVariable("ProgramFiles(x86)") IsNot Nothing Then
                strArichitect = "64 bit"
            Else
                strArichitect = "32 bit"
            End If

            ' Every text value has its single quotes doubled before sending. The OS name goes as
            ' the full name, not the numeric code used in the serial.
            Dim ReturnValue As Integer = MyService.SelectRegistrationNo(txtLicenseNumber.Text, txtSerialNumber.Text, hdSerialNo, My.Computer.Name, My.Computer.Info.OSFullName, strArichitect, txtFirstname.Text.Replace("'", "''"), txtLastName.Text.Replace("'", "''"), txtEmail.Text.Replace("'", "''"), txtCompany.Text.Replace("'", "''"), txtAddress.Text.Replace("'", "''"), txtCity.Text.Replace("'", "''"), CmbState.Text.Replace("'", "''"), txtZip.Text.Replace("'", "''"), CmbCountry.Text.Replace("'", "''"), txtPhone.Text.Replace("'", "''"))
            ' Any return value other than 1 is treated as a rejection.
            If ReturnValue = 1 Then
                ' The value stored comes from Constolic.DecryptLicenseNumber on the serial, not
                ' from the typed license text.
                My.MySettings.Default.AppLicNumber = Constolic.DecryptLicenseNumber(txtSerialNumber.Text)
                My.MySettings.Default.Save()
                MessageBox.Show(msgCongratulation, "Easy Flyer Creator Registration", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ActiveAppButtons()
                Me.Close()
            Else
                dlgRegistrationFail.ShowDialog()
            End If
        Catch ex As Exception
            ' Err is filled from the caught exception; when its number is 5 the link-down message
            ' is shown instead of the failure dialog.
            If Err.Number = 5 Then
                MessageBox.Show(strLinkDown)
            Else
                dlgRegistrationFail.ShowDialog()
            End If
        End Try
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Try
            ' Opens the help file named after the current language setting, at the "Registration"
            ' index keyword. A missing file falls to the Catch.
            Help.ShowHelp(Me, Application.StartupPath & "\help\" & My.MySettings.Default.CurrLanguage & ".chm", HelpNavigator.KeywordIndex, "Registration")
        Catch
            MessageBox.Show(msgUnableLocateHelpFile, "Easy Flyer Creator", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Unlocks the main form after a successful registration. It hides the register controls,
    ''' enables update checks, and enables output actions when the main form is showing preview or
    ''' data.
    ''' </summary>
    Private Sub ActiveAppButtons()
        frmMain.btnRegister.Visible = False
        frmMain.RegisterToolStripMenuItem.Visible = False
        frmMain.CheckUpdatesToolStripMenuItem.Enabled = True

        ' In preview, the print folder under the user's home is emptied and recreated, then the
        ' flyer image is merged again into it.
        If frmMain.currentGroup = "grpPreview" Then
            Try
                ' Delete with True removes the folder and all its contents; CreateDirectory then
                ' makes an empty folder for the new image.
                If IO.Directory.Exists(Environment.GetEnvironmentVariable("SystemDrive") & Environment.GetEnvironmentVariable("HOMEPATH") & "\Easy Flyer Creator\Print") Then
                    IO.Directory.Delete(Environment.GetEnvironmentVariable("SystemDrive") & Environment.GetEnvironmentVariable("HOMEPATH") & "\Easy Flyer Creator\Print", True)
                End If
                IO.Directory.CreateDirectory(Environment.GetEnvironmentVariable("SystemDrive") & Environment.GetEnvironmentVariable("HOMEPATH") & "\Easy Flyer Creator\Print")
            Catch ex As Exception
            End Try
            ' Runs even if the folder steps failed, since those errors are swallowed.
            frmMain.MergeTemplate(Environment.GetEnvironmentVariable("SystemDrive") & Environment.GetEnvironmentVariable("HOMEPATH") & "\Easy Flyer Creator\Print\Flyer.Jpg")
        End If

        ' Output actions stay disabled in other groups; only preview and data enable them here.
        If frmMain.currentGroup = "grpPreview" Or frmMain.currentGroup = "grpData" Then
            frmMain.btnPrint.Enabled = True
            frmMain.btnSave.Enabled = True
            frmMain.btnEmail.Enabled = True
            frmMain.btnUpload.Enabled = True

            frmMain.PrintToolStripMenuItem.Enabled = True
            frmMain.SaveToolStripMenuItem.Enabled = True
            frmMain.EmailToolStripMenuItem.Enabled = True
            frmMain.UploadToolStripMenuItem.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Editing a field removes any error tip and clears its red background. The same pattern
    ''' repeats for each required field.
    ''' </summary>
    Private Sub txtFname_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFirstname.TextChanged
        TT1.Destroy()
        txtFirstname.BackColor = Color.White
    End Sub

    Private Sub txtLName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLastName.TextChanged
        TT1.Destroy()
        txtLastName.BackColor = Color.White
    End Sub

    Private Sub txtEmail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmail.TextChanged
        TT1.Destroy()
        txtEmail.BackColor = Color.White
    End Sub

    Private Sub txtCompany_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCompany.TextChanged
        TT1.Destroy()
        txtCompany.BackColor = Color.White
    End Sub

    Private Sub txtLicenseNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLicenseNumber.TextChanged
        TT1.Destroy()
        txtLicenseNumber.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Opens the privacy policy link with the shell's default handler; errors are shown in a
    ''' message box.
    ''' </summary>
    Private Sub LinklblPolicy_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinklblPolicy.LinkClicked
        Try
            Process.Start(PrivatePolicyLink)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the registration page with the serial appended as a SerialNo query parameter.
    ''' </summary>
    Private Sub LinklblRegLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinklblRegLink.LinkClicked
        Try
            Process.Start(LinklblRegLink.Text & "?SerialNo=" & txtSerialNumber.Text)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a mail message to the sales address, with a preset subject and the serial as the
    ''' body.
    ''' </summary>
    Private Sub LinklblSalesEmail_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinklblSalesEmail.LinkClicked
        Try
            Process.Start(RegmailToAddress & "?subject=Easy Flyer Creator 3.0 Registration Problem&body=" & txtSerialNumber.Text)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the purchase page with the form fields in the query string.
    ''' </summary>
    Private Sub btnBuyNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuyNow.Click
        Try
            ' Each value goes through Uri.EscapeDataString, so spaces, ampersands and similar
            ' characters cannot break the query string.
            Process.Start(RegPurchaseURL & "?FName=" & Uri.EscapeDataString(txtFirstname.Text) & "&LName=" & Uri.EscapeDataString(txtLastName.Text) & "&email=" & Uri.EscapeDataString(txtEmail.Text) & "&Company=" & Uri.EscapeDataString(txtCompany.Text) & "&Address=" & Uri.EscapeDataString(txtAddress.Text) & "&City=" & Uri.EscapeDataString(txtCity.Text) & "&State=" & Uri.EscapeDataString(CmbState.Text) & "&Zip=" & Uri.EscapeDataString(txtZip.Text) & "&Country=" & Uri.EscapeDataString(CmbCountry.Text) & "&Phone=" & Uri.EscapeDataString(txtPhone.Text))
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
