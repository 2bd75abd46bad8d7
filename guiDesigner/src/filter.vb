''' <summary>
''' Blurs a bitmap with a separable binomial kernel, running a horizontal pass and then a vertical
''' pass over 32bpp ARGB pixel buffers. The work is done on a clone of the input, and that clone is
''' returned. Pixels are copied out of locked bitmap memory into integer arrays, filtered there, and
''' copied back into the clone before it is unlocked. Pixels within the kernel radius of any edge
''' keep their original values.
''' </summary>
Public Class filter
    Public Shared Function GaussianBlur(b1 As Bitmap, s As Integer) As Bitmap
        Dim bmp As Bitmap = DirectCast(b1.Clone(), Bitmap)
        Dim srcData As Drawing.Imaging.BitmapData, destData As Drawing.Imaging.BitmapData
        Dim tmp As Bitmap

        ' kernel and kernel sum for different values of "s"
        Dim k As Integer() = Nothing, ks As Integer
        ' Each kernel is a row of Pascal's triangle of length 2s+1, and ks is its sum, 4^s. For
        ' example, s=2 gives 1+4+6+4+1=16. Any s outside 1 to 5 falls back to the s=1 kernel.
        Select Case s
            Case 1
                k = New Integer() {1, 2, 1}
                ks = 4
            Case 2
                k = New Integer() {1, 4, 6, 4, 1}
                ks = 16
            Case 3
                k = New Integer() {1, 6, 15, 20, 15, 6, 1}
                ks = 64
            Case 4
                k = New Integer() {1, 8, 28, 56, 70, 56, 28, 8, 1}
                ks = 256
            Case 5
                k = New Integer() {1, 10, 45, 120, 210, 252, 210, 120, 45, 10, 1}
                ks = 1024
            Case Else
                k = New Integer() {1, 2, 1}
                ks = 4
        End Select

        ' This second clone exists only to fill destBuffer with the original pixels, which is what
        ' keeps the border unchanged after the vertical pass.
        tmp = DirectCast(bmp.Clone(), Bitmap)

        ' lock bitmap
        ' get image data
        destData = tmp.LockBits(New Rectangle(0, 0, tmp.Width, tmp.Height), Drawing.Imaging.ImageLockMode.ReadWrite, Drawing.Imaging.PixelFormat.Format32bppArgb)

        ' Both locks request Format32bppArgb, so each pixel is exactly one Integer and each row is
        ' Width integers. Pixel (x,y) is therefore at index y*Width+x.
        srcData = bmp.LockBits(New Rectangle(0, 0, bmp.Width, bmp.Height), Drawing.Imaging.ImageLockMode.ReadWrite, Drawing.Imaging.PixelFormat.Format32bppArgb)

        ' get scan line
        Dim src As IntPtr = srcData.Scan0
        Dim dst As IntPtr = destData.Scan0

        Dim pixelCount As Integer = bmp.Width * bmp.Height
        ' allocate buffers
        Dim srcBuffer As Integer() = New Integer(pixelCount) {}
        Dim destBuffer As Integer() = New Integer(pixelCount) {}

        ' copy image data to buffers
        System.Runtime.InteropServices.Marshal.Copy(src, srcBuffer, 0, pixelCount)

        System.Runtime.InteropServices.Marshal.Copy(dst, destBuffer, 0, pixelCount)

        ' Once destBuffer holds the pixels, tmp is no longer needed. destBuffer is the source of
        ' the horizontal pass and the target of the vertical pass.
        tmp.UnlockBits(destData)
        tmp.Dispose()

        ' The radius is half the kernel length, so k(i + kernelRadius) indexes the whole kernel.
        Dim kernelRadius As Integer = k.Length \ 2
        ' These hold the weighted sums for alpha, red, green and blue, and are cleared after every
        ' pixel.
        Dim res As Integer() = New Integer() {0, 0, 0, 0}

        ' The loop bounds leave a border kernelRadius pixels wide as copied, so pos + i never
        ' leaves the current row.
        For y As Integer = kernelRadius To bmp.Height - (kernelRadius + 1)
            For x As Integer = kernelRadius To bmp.Width - (kernelRadius + 1)
                Dim pos As Integer = y * bmp.Width + x
                For i As Integer = -kernelRadius To kernelRadius
                    Dim curPos As Integer = pos + i
                    Dim factor As Integer = k(i + kernelRadius)

                    ' The shift is arithmetic, so a set alpha high bit sign-extends. The And &HFF
                    ' mask brings each channel back into 0 to 255.
                    res(0) += factor * (destBuffer(curPos) >> 24 And &HFF)
                    res(1) += factor * (destBuffer(curPos) >> 16 And &HFF)
                    res(2) += factor * (destBuffer(curPos) >> 8 And &HFF)
                    res(3) += factor * (destBuffer(curPos) And &HFF)

                Next
                ' For example, with s=1 and red values 0, 255, 0, the sum is 510, and 510/4 =
                ' 127.5, which CInt rounds to the even value 128.
                For i As Integer = 0 To 3
                    ' divide by the kernel sum to normalize the pixel colors
                    res(i) = CInt((CDbl(res(i)) / ks))
                    ' prevent over flow
                    If res(i) > &HFF Then
                        res(i) = &HFF
                    End If
                    If res(i) < 0 Then
                        res(i) = 0
                    End If
                Next
                ' The horizontal result overwrites srcBuffer's interior, so the vertical pass
                ' reads horizontally blurred pixels.
                srcBuffer(pos) = (res(0) << 24) Or (res(1) << 16) Or (res(2) << 8) Or res(3)
                Array.Clear(res, 0, res.Length)

            Next
        Next

        ' vertical pass
        For y As Integer = kernelRadius To bmp.Height - (kernelRadius + 1)
            For x As Integer = kernelRadius To bmp.Width - (kernelRadius + 1)
                Dim pos As Integer = y * bmp.Width + x
                For i As Integer = -kernelRadius To kernelRadius
                    ' Adding i*Width moves up or down i rows. The y bounds keep y+i inside the
                    ' image.
                    Dim curPos As Integer = (y + i) * bmp.Width + x
                    Dim factor As Integer = k(i + kernelRadius)

                    res(0) += factor * (srcBuffer(curPos) >> 24 And &HFF)
                    res(1) += factor * (srcBuffer(curPos) >> 16 And &HFF)
                    res(2) += factor * (srcBuffer(curPos) >> 8 And &HFF)
                    res(3) += factor * (srcBuffer(curPos) And &HFF)

                Next
                For i As Integer = 0 To 3
                    ' divide by the kernel sum to normalize the pixel colors
                    res(i) = CInt((CDbl(res(i)) / ks))
                    ' prevent over flow
                    If res(i) > &HFF Then
                        res(i) = &HFF
                    End If

                    If res(i) < 0 Then
                        res(i) = 0
                    End If
                Next

                destBuffer(pos) = (res(0) << 24) Or (res(1) << 16) Or (res(2) << 8) Or res(3)
                Array.Clear(res, 0, res.Length)

            Next
        Next

        ' The final pixels go into bmp's locked memory, so after UnlockBits the returned clone
        ' holds the blurred image.
        System.Runtime.InteropServices.Marshal.Copy(destBuffer, 0, src, pixelCount)
        ' unlock image
        bmp.UnlockBits(srcData)


        Return bmp
    End Function
End Class
