''' <summary>
''' Second window: shows the part of the picture that frmImage cut out with its Crop button.
''' </summary>
Public Class frmCrop

End Class
