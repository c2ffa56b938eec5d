' Stand-in for the ThoughtWorks.QRCode library: the QR encoder frmBarcode calls, handing the work to QRCoder.
Imports QRCoder

Namespace ThoughtWorks.QRCode.Codec

    Public Class QRCodeEncoder

        Public Enum ENCODE_MODE
            [BYTE]
        End Enum

        ' Same order as QRCoder's ECCLevel.
        Public Enum ERROR_CORRECTION
            L
            M
            Q
            H
        End Enum

        Public Property QRCodeEncodeMode As ENCODE_MODE = ENCODE_MODE.BYTE
        Public Property QRCodeErrorCorrect As ERROR_CORRECTION = ERROR_CORRECTION.M
        Public Property QRCodeVersion As Integer = 7
        Public Property QRCodeScale As Integer = 4

        ''' <summary>Black-on-white symbol of QRCodeVersion, QRCodeScale pixels per module, in byte mode.</summary>
        Public Function Encode(ByVal content As String) As System.Drawing.Bitmap
            Using generator As New QRCodeGenerator()
                Dim data As QRCodeData = generator.CreateQrCode(content, CType(QRCodeErrorCorrect, QRCodeGenerator.ECCLevel), QRCodeEncodeMode = ENCODE_MODE.BYTE, False, QRCodeGenerator.EciMode.Default, QRCodeVersion)
                Using code As New QRCoder.QRCode(data)
                    Return code.GetGraphic(QRCodeScale)
                End Using
            End Using
        End Function

    End Class

End Namespace
