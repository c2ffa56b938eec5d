' Stand-in for the PixTwix imaging library, which can't be had here: only the members the
' designer's photo masking calls. It holds one image and resizes it with System.Drawing's
' high-quality bicubic resampling. Unlock accepts any key and checks nothing.
Namespace PixTwixLib

    Public Class PixTwix

        Public Enum TxResamplingFilter
            txrfLanczos3
        End Enum

        Private m_Image As Bitmap

        Public Sub Unlock(ByVal key As String)
        End Sub

        Public Sub SetImage(ByVal img As Image)
            m_Image = New Bitmap(img)
        End Sub

        Public Sub ResizePicture(ByVal width As Integer, ByVal height As Integer, ByVal filter As TxResamplingFilter)
            Dim resized As New Bitmap(width, height)
            Using g As Graphics = Graphics.FromImage(resized)
                g.InterpolationMode = InterpolationMode.HighQualityBicubic
                g.PixelOffsetMode = PixelOffsetMode.HighQuality
                g.DrawImage(m_Image, 0, 0, width, height)
            End Using
            m_Image.Dispose()
            m_Image = resized
        End Sub

        Public Function GetBitmap() As Bitmap
            Return New Bitmap(m_Image)
        End Function

    End Class

End Namespace
