''' <summary>
''' Crops the clipboard image in place by keeping an inner rectangle and blanking the border around
''' it, then puts the result back on the clipboard. CorniceX1, CorniceY1, CorniceX2 and CorniceY2
''' must be set before the call, and the function returns True whenever it finishes.
''' </summary>
Module EliminaCornice
    Public CorniceX1 As Integer
    Public CorniceY1 As Integer
    Public CorniceX2 As Integer
    Public CorniceY2 As Integer
    Public EstrattoSelezionato As String

    Public Function EliminaCornice() As Boolean
        Dim BMP As New System.Drawing.Bitmap(Clipboard.GetImage)
        Dim canvasWidth As Integer = BMP.Width
        Dim canvasHeight As Integer = BMP.Height
        ' The values act as left, top, right and bottom margins plus fixed extra pixels. For
        ' example, an 800-pixel-wide image with CorniceX1 = CorniceX2 = 0 keeps x from 18 to 782,
        ' which is 800 - 35 = 765 pixels.
        Dim newCorniceX1 As Integer = CorniceX1 + 18
        Dim newCorniceY1 As Integer = CorniceY1 + 17
        Dim newCorniceX2 As Integer = CorniceX2 + 17
        Dim newCorniceY2 As Integer = CorniceY2 + 17

        ' A new bitmap starts fully transparent, so everything outside the kept rectangle becomes
        ' the new frame.
        Dim bmp2 As New System.Drawing.Bitmap(canvasWidth, canvasHeight)
        Dim g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(bmp2)

        g.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.Default
        ' The source and destination rectangles are the same, so the kept pixels stay in place
        ' with no scaling.
        g.DrawImage(BMP, New Rectangle(newCorniceX1, newCorniceY1, canvasWidth - (newCorniceX1 + newCorniceX2), canvasHeight - (newCorniceY1 + newCorniceY2)), New Rectangle(newCorniceX1, newCorniceY1, BMP.Width - (newCorniceX1 + newCorniceX2), BMP.Height - (newCorniceY1 + newCorniceY2)), GraphicsUnit.Pixel)

        g.Dispose()
        Clipboard.SetImage(bmp2)

        BMP.Dispose()
        bmp2.Dispose()

        Return True
    End Function

End Module
