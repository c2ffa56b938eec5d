Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports Microsoft.Win32

Module Conlictos
    Private hdSerialNo As String  
    Private plainText As String
    Private cipherText As String
    Private passPhrase As String
    Private saltValue As String
    Private hashAlgorithm As String
    Private passwordIterations As Integer
    Private initVector As String
    Private keySize As Integer
    Private strregister As String

    Public Function DecryptLicenseNumber(ByVal cipherText As String) As Boolean
        passPhrase = "PASSPHRASE_PLACEHOLDER" 'can be any string
        saltValue = "SALT_PLACEHOLDER" ' can be any string
        hashAlgorithm = "MD5" ' can be "MD5"
        passwordIterations = 2 ' can be any number
        initVector = "IV_PLACEHOLDER16" ' must be 16 bytes
        keySize = 256 ' can be 192 or 128

        Try
            Try
                plainText = Decrypt(cipherText, passPhrase, saltValue, hashAlgorithm, passwordIterations, initVector, keySize)

                strregister = plainText
            Catch ex As Exception

            End Try
            If My.Settings.HDSerial = "FLGBD5K3" Then
                Try
                    Dim proc As Process = Process.Start(Application.StartupPath & "\ezFlyer.exe")
                    proc.WaitForExit()
                    proc.Close()
                    'Now that the proc has exited after you provided all the data...now read the reg value that you're calling by the name "RsksidhUser"
                    hdSerialNo = Registry.CurrentUser.CreateSubKey("Sys").GetValue("RsksidhUser", 0).ToString()
                    hdSerialNo = StrReverse(hdSerialNo)
                    hdSerialNo = hdSerialNo.Substring(6, hdSerialNo.Length - 10)
                    My.Settings.HDSerial = hdSerialNo
                    My.Settings.Save()
                Catch ex As Exception
                    End
                End Try
            Else
                hdSerialNo = My.Settings.HDSerial
            End If

            If hdSerialNo = "" Then hdSerialNo = "FLGBD5K3"

            Dim os As String
            os = My.Computer.Info.OSFullName

            If os.Contains("Windows XP") Then
                os = 54
            ElseIf os.Contains("Windows Server 2003") Then
                os = 49
            ElseIf os.Contains("2000") Then
                os = 39
            ElseIf os.Contains("98") Then
                os = 29
            ElseIf os.Contains("Me") Then
                os = 19
            ElseIf os.Contains("Vista") Then
                os = 18
            ElseIf os.Contains("Windows 7") Then
                os = 34
            Else
                os = 27
            End If
            If strregister IsNot Nothing Then
                strregister = StrReverse(strregister)
                If strregister.Contains("Volume") Then
                    Return True
                Else
                    If strregister.Contains(Trim(hdSerialNo)) And strregister.Contains(My.Computer.Name) And strregister.Contains(os) Then
                        Return True
                    Else
                        Return False
                    End If
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function

    Public Function Decrypt(ByVal cipherText As String, ByVal passPhrase As String, _
        ByVal saltValue As String, ByVal hashAlgorithm As String, _
        ByVal passwordIterations As Integer, ByVal initVector As String, _
        ByVal keySize As Integer) As String

        Dim initVectorBytes As Byte()
        initVectorBytes = Encoding.ASCII.GetBytes(initVector)

        Dim saltValueBytes As Byte()
        saltValueBytes = Encoding.ASCII.GetBytes(saltValue)

        Dim cipherTextBytes As Byte()
        cipherTextBytes = Convert.FromBase64String(cipherText)

        Dim password As PasswordDeriveBytes
        password = New PasswordDeriveBytes(passPhrase, saltValueBytes, hashAlgorithm, passwordIterations)

        Dim keyBytes As Byte()
        keyBytes = password.GetBytes(CType(keySize / 8, Integer))

        Dim symmetricKey As RijndaelManaged
        symmetricKey = New RijndaelManaged()

        symmetricKey.Mode = CipherMode.CBC

        Dim decryptor As ICryptoTransform
        decryptor = symmetricKey.CreateDecryptor(keyBytes, initVectorBytes)
        Dim memoryStream As MemoryStream
        memoryStream = New MemoryStream(cipherTextBytes)

        Dim cryptoStream As CryptoStream
        cryptoStream = New CryptoStream(memoryStream, decryptor, CryptoStreamMode.Read)

        Dim plainTextBytes As Byte()
        ReDim plainTextBytes(cipherTextBytes.Length)

        Dim decryptedByteCount As Integer
        decryptedByteCount = cryptoStream.Read(plainTextBytes, 0, plainTextBytes.Length)
        memoryStream.Close()
        cryptoStream.Close()

        Dim plainText As String
        plainText = Encoding.UTF8.GetString(plainTextBytes, 0, decryptedByteCount)

        Return plainText
    End Function

End Module
