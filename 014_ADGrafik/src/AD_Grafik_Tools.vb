' Scales an image to fit within a maximum width and height, keeping its aspect ratio and drawing a
' new bicubic-resampled bitmap; images already within bounds come back as the same instance.
Imports System.Drawing

Public Class AD_Grafik_Tools
    Public Shared Function AD_Grafik_AutoSizeImage(oBitmap As Image, maxWidth As Integer, maxHeight As Integer, Optional bStretch As Boolean = False) As Image
        Dim fRatio As Single = maxWidth / maxHeight
        Dim newWidth As Integer = oBitmap.Width
        Dim newHeight As Integer = oBitmap.Height
        Dim fSourceRatio As Single = newWidth / newHeight
        ' bStretch forces the resize, so smaller images are enlarged until one side meets its
        ' bound.
        If oBitmap.Width > maxWidth Or oBitmap.Height > maxHeight Or bStretch = True Then
            ' For example, 400x300 into 200x200 has a source ratio of 1.33, above 1, so the width
            ' becomes 200 and the height becomes 300/(400/200)=150.
            If fSourceRatio <= fRatio Then
                newWidth = newWidth / (newHeight / maxHeight)
                newHeight = maxHeight
            Else
                newHeight = newHeight / (newWidth / maxWidth)
                newWidth = maxWidth
            End If
            Dim newBitmap As New Bitmap(newWidth, newHeight)
            Using graphics As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(newBitmap)
                graphics.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
                graphics.DrawImage(oBitmap, New Rectangle(0, 0, newWidth, newHeight))
            End Using
            Return newBitmap
        Else
            Return oBitmap
        End If
    End Function
End Class
