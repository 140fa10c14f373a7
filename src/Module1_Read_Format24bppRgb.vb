Imports System.Drawing.Imaging

Partial Module Module1
    ''' <summary>
    ''' Turns the image into the grid that sGetRecoChr reads: a(x, y) is 1 for ink (gray below
    ''' ithvalue; a negative ithvalue inverts the test, for an item whose 小于 box is set) and 0
    ''' for background, the last row holds each column's ink count and the last column stays 0.
    ''' Sets iallpnt and widens the ink box iMdlft, iMdtop, iMdrgh, iMdbot.
    ''' </summary>
    Public Function Read_Format24bppRgb(ByVal timg As Image, ByVal ithvalue As Integer, ByVal ilx As Integer) As Integer(,)
        Try
            Dim bmp As New Bitmap(timg)
            Dim w As Integer = bmp.Width, h As Integer = bmp.Height
            Dim a(w, h) As Integer
            Dim bd As BitmapData = bmp.LockBits(New Rectangle(0, 0, w, h), ImageLockMode.ReadOnly, PixelFormat.Format24bppRgb)
            Dim buf(bd.Stride * h - 1) As Byte
            Runtime.InteropServices.Marshal.Copy(bd.Scan0, buf, 0, buf.Length)
            bmp.UnlockBits(bd)
            bmp.Dispose()
            Dim bnot As Boolean = ithvalue < 0, ith As Integer = Math.Abs(ithvalue)
            iallpnt = 0
            For y As Integer = 0 To h - 1
                For x As Integer = 0 To w - 1
                    Dim k As Integer = y * bd.Stride + x * 3
                    Dim gray As Integer = (buf(k + 2) * 299 + buf(k + 1) * 587 + buf(k) * 114) \ 1000
                    If (gray < ith) Xor bnot Then
                        a(x, y) = 1
                        a(x, h) += 1
                        iallpnt += 1
                        If x < iMdlft Then iMdlft = x
                        If y < iMdtop Then iMdtop = y
                        If x > iMdrgh Then iMdrgh = x
                        If y > iMdbot Then iMdbot = y
                    End If
                Next
            Next
            Return a
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
End Module
