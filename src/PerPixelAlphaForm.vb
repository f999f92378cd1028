''' <summary>
''' Borderless base form of bg and splash. SetBitmap shows the bitmap as the window's face and
''' gives the window its size.
''' </summary>
Public Class PerPixelAlphaForm
    Inherits Form

    Public Sub New()
        Me.FormBorderStyle = FormBorderStyle.None
    End Sub

    Public Sub SetBitmap(ByVal bitmap As Bitmap)
        Me.BackgroundImage = bitmap
        Me.ClientSize = bitmap.Size
        Me.Invalidate()
    End Sub
End Class
