''' <summary>
''' The page canvas that holds the page items.
''' </summary>
Public Class PictureBoxClass
    Inherits PictureBox

End Class
