''' <summary>
''' Renders a string as a soft, blurred image. The text is first drawn once with reduced alpha into
''' a temporary bitmap. That bitmap is then stamped many times at small offsets into the result, and
''' the overlapping copies add up to a smeared glow. The caller owns the returned bitmap, and a
''' rectangle with no width or height returns Nothing.
''' </summary>
Public Class TextBlur
    Public Function ImageFromText(ByVal strText As String, ByVal fnt As Font, ByVal txtFormat As StringFormat, _
    ByVal clrBlur As Color, ByVal intBlur As Integer, ByVal rectArea As Rectangle) As Image
        Dim bmpTmp As Bitmap
        Dim bmpResult As Bitmap = Nothing
        If rectArea.Width < 1 Or rectArea.Height < 1 Then Return Nothing
        'create temporary bitmap
        bmpTmp = New Bitmap(rectArea.Width, rectArea.Height)

        Dim grpTmp As Graphics = Graphics.FromImage(bmpTmp)
        ' Alpha is divided by intBlur + 1 so that stacked copies build up gradually; A = 255 and
        ' intBlur = 4 give 51 per copy.
        Dim blurBrush As New SolidBrush(Color.FromArgb(CInt(clrBlur.A / (intBlur + 1)), _
                                                       clrBlur.R, clrBlur.G, clrBlur.B))
        With grpTmp
            .SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            .InterpolationMode = Drawing2D.InterpolationMode.HighQualityBilinear
            .TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
            ' Only rectArea's size is used; the text is laid out from the origin of the temporary
            ' bitmap.
            .DrawString(strText, fnt, blurBrush, _
                        New Rectangle(0, 0, rectArea.Width, rectArea.Height), txtFormat)
        End With
        grpTmp.Dispose()
        blurBrush.Dispose()

        'create destination bitmap
        bmpResult = New Bitmap(rectArea.Width, rectArea.Height)
        Dim grpResult As Graphics = Graphics.FromImage(bmpResult)
        With grpResult
            .SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            .InterpolationMode = Drawing2D.InterpolationMode.HighQualityBilinear
            .TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
            ' This draws (intBlur + 1)² copies shifted 0 to intBlur pixels right and down. With
            ' intBlur = 2 that is nine copies, and any part pushed past the edge is clipped.
            For x As Integer = 0 To intBlur
                For y As Integer = 0 To intBlur
                    .DrawImageUnscaled(bmpTmp, x, y)
                Next
            Next
        End With
        grpResult.Dispose()
        bmpTmp.Dispose()
        Return bmpResult
    End Function
End Class
