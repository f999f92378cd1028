''' <summary>
''' Borderless base form of bg and splash. SetBitmap shows the bitmap as the window's face and
''' gives the window its size; the controls on it only place mouse events, so the face shows
''' through them.
''' </summary>
Public Class PerPixelAlphaForm
    Inherits Form

    Public Sub New()
        Me.FormBorderStyle = FormBorderStyle.None
    End Sub

    Public Sub SetBitmap(ByVal bitmap As Bitmap)
        Me.BackgroundImage = bitmap
        Me.ClientSize = bitmap.Size
        For Each c As Control In Me.Controls
            c.BackColor = Color.Transparent
        Next
        Me.Invalidate()
    End Sub
End Class
