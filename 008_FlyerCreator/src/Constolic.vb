Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Module Constolic
    Private hdSerialNo As String  
    Private plainText As String
    Private cipherText As String
    Private passPhrase As String
    Private saltValue As String
    Private hashAlgorithm As String
    Private passwordIterations As Integer
    Private initVector As String
    Private keySize As Integer
    Private varlicNo As String
    Private varSerialNo As String
    Private strRegArray As String()
    Private strhdSerial As String
    Private strOS As String
    Private strComputer As String
    Private OSName As String
    Public KeyWriter As StreamWriter

    Public Function DecryptLicenseNumber(ByVal cipherText As String) As String
        passPhrase = "PASSPHRASE_PLACEHOLDER" 'can be any string
        saltValue = "SALT_PLACEHOLDER" ' can be any string
        hashAlgorithm = "MD5" ' can be "MD5"
        passwordIterations = 3 ' can be any number
        initVector = "IV_PLACEHOLDER16" ' must be 16 bytes
        keySize = 256 ' can be 192 or 128

        plainText = Decrypt(cipherText, passPhrase, saltValue, hashAlgorithm, passwordIterations, initVector, keySize)

        Dim intserialNo As Long
        Dim strRegister As String
        strRegister = plainText
        strRegister = StrReverse(strRegister)
        strRegArray = strRegister.Split("@")
        strhdSerial = Trim(strRegArray(0))
        strOS = strRegArray(1).Substring(strRegArray(1).Length - 2)
        strComputer = strRegArray(1).Remove(strRegArray(1).Length - 2, 2)
        OSName = My.Computer.Info.OSFullName
        If strOS = 54 Then
            OSName = "Windows XP"
        ElseIf strOS = 49 Then
            OSName = "Windows Server 2003"
        ElseIf strOS = 39 Then
            OSName = "Windows 2000"
        ElseIf strOS = 29 Then
            OSName = "Windows 98"
        ElseIf strOS = 19 Then
            OSName = "Windows Me"
        ElseIf strOS = 18 Then
            OSName = "Windows Vista"
        ElseIf strOS = 34 Then
            OSName = "Windows 7"
        Else
            OSName = "Unknown Windows Version"
        End If

        Dim strConcat As String
        strConcat = strOS & strhdSerial & "-V-" & strComputer & intserialNo
        Call EncryptLicenseNumber(StrReverse(strConcat))
        Return varlicNo
    End Function

    Private Sub EncryptLicenseNumber(ByVal PlainText As String)
        passPhrase = "PASSPHRASE_PLACEHOLDER" 'can be any string
        saltValue = "SALT_PLACEHOLDER" ' can be any string
        hashAlgorithm = "MD5" ' can be "MD5"
        passwordIterations = 2 ' can be any number
        initVector = "IV_PLACEHOLDER16" ' must be 16 bytes
        keySize = 256 ' can be 192 or 128 

        cipherText = Encrypt(PlainText, passPhrase, saltValue, hashAlgorithm, _
                                passwordIterations, initVector, keySize)

        varlicNo = cipherText
    End Sub

    Public Function Decrypt(ByVal cipherText As String, _
        ByVal passPhrase As String, _
        ByVal saltValue As String, _
        ByVal hashAlgorithm As String, _
        ByVal passwordIterations As Integer, _
        ByVal initVector As String, _
        ByVal keySize As Integer _
                   ) As String

        Dim initVectorBytes As Byte()
        initVectorBytes = Encoding.ASCII.GetBytes(initVector)

        Dim saltValueBytes As Byte()
        saltValueBytes = Encoding.ASCII.GetBytes(saltValue)

        Dim cipherTextBytes As Byte()
        cipherTextBytes = Convert.FromBase64String(cipherText)

        Dim password As PasswordDeriveBytes
        password = New PasswordDeriveBytes(passPhrase, _
                                               saltValueBytes, _
                                               hashAlgorithm, _
                                               passwordIterations)

        Dim keyBytes As Byte()
        keyBytes = password.GetBytes(keySize / 8)

        Dim symmetricKey As RijndaelManaged
        symmetricKey = New RijndaelManaged()

        symmetricKey.Mode = CipherMode.CBC

        Dim decryptor As ICryptoTransform
        decryptor = symmetricKey.CreateDecryptor( _
                                                       keyBytes, _
                                                       initVectorBytes)

        Dim memoryStream As MemoryStream
        memoryStream = New MemoryStream(cipherTextBytes)

        Dim cryptoStream As CryptoStream
        cryptoStream = New CryptoStream(memoryStream, _
                                               decryptor, _
                                               CryptoStreamMode.Read)

        Dim plainTextBytes As Byte()
        ReDim plainTextBytes(cipherTextBytes.Length)

        Dim decryptedByteCount As Integer
        decryptedByteCount = cryptoStream.Read(plainTextBytes, _
                                               0, _
                                               plainTextBytes.Length)

        memoryStream.Close()
        cryptoStream.Close()

        Dim plainText As String
        plainText = Encoding.UTF8.GetString(plainTextBytes, 0, decryptedByteCount)

        Return plainText
    End Function

    Public Function Encrypt(ByVal plainText As String, _
        ByVal passPhrase As String, _
        ByVal saltValue As String, _
        ByVal hashAlgorithm As String, _
        ByVal passwordIterations As Integer, _
        ByVal initVector As String, _
        ByVal keySize As Integer _
            ) As String

        Dim initVectorBytes As Byte()
        initVectorBytes = Encoding.ASCII.GetBytes(initVector)

        Dim saltValueBytes As Byte()
        saltValueBytes = Encoding.ASCII.GetBytes(saltValue)

        Dim plainTextBytes As Byte()
        plainTextBytes = Encoding.UTF8.GetBytes(plainText)

        Dim password As PasswordDeriveBytes
        password = New PasswordDeriveBytes(passPhrase, _
                                               saltValueBytes, _
                                               hashAlgorithm, _
                                               passwordIterations)

        Dim keyBytes As Byte()
        keyBytes = password.GetBytes(keySize / 8)

        Dim symmetricKey As RijndaelManaged
        symmetricKey = New RijndaelManaged()

        symmetricKey.Mode = CipherMode.CBC

        Dim encryptor As ICryptoTransform
        encryptor = symmetricKey.CreateEncryptor(keyBytes, initVectorBytes)

        Dim memoryStream As MemoryStream
        memoryStream = New MemoryStream()

        Dim cryptoStream As CryptoStream
        cryptoStream = New CryptoStream(memoryStream, _
                                               encryptor, _
                                               CryptoStreamMode.Write)

        cryptoStream.Write(plainTextBytes, 0, plainTextBytes.Length)
        cryptoStream.FlushFinalBlock()

        Dim cipherTextBytes As Byte()
        cipherTextBytes = memoryStream.ToArray()

        memoryStream.Close()
        cryptoStream.Close()

        Dim cipherText As String
        cipherText = Convert.ToBase64String(cipherTextBytes)
        Dim strNoPlus As String = cipherText
        cipherText = cipherText.Replace(" ", "+")
        Return strNoPlus
    End Function

End Module
