' Stand-in for IconEX.dll, an outside library that cannot be had here (see README.md).
' It holds only what Icon_Create_Sub calls: writing an image as an .ico file with one 32-bit
' entry in the classic BMP format (header, directory entry, bottom-up pixels and AND mask).
Imports System.Drawing
Imports System.IO

Public Class IconEX

    Public Shared Sub Icon_Save(ByVal img As Image, ByVal path As String)
        Using bmp As New Bitmap(img)
            Dim w As Integer = bmp.Width
            Dim h As Integer = bmp.Height
            Dim maskRow As Integer = ((w + 31) \ 32) * 4
            Dim imageSize As Integer = 40 + w * h * 4 + maskRow * h

            Using bw As New BinaryWriter(File.Create(path))
                ' ICONDIR
                bw.Write(CShort(0)) : bw.Write(CShort(1)) : bw.Write(CShort(1))
                ' ICONDIRENTRY (a size of 256 is written as 0)
                bw.Write(CByte(w And 255)) : bw.Write(CByte(h And 255)) : bw.Write(CByte(0)) : bw.Write(CByte(0))
                bw.Write(CShort(1)) : bw.Write(CShort(32)) : bw.Write(imageSize) : bw.Write(6 + 16)
                ' BITMAPINFOHEADER: the height counts the pixels and the mask
                bw.Write(40) : bw.Write(w) : bw.Write(h * 2) : bw.Write(CShort(1)) : bw.Write(CShort(32))
                bw.Write(0) : bw.Write(w * h * 4 + maskRow * h) : bw.Write(0) : bw.Write(0) : bw.Write(0) : bw.Write(0)
                ' BGRA pixels, bottom row first
                For y As Integer = h - 1 To 0 Step -1
                    For x As Integer = 0 To w - 1
                        Dim c As Color = bmp.GetPixel(x, y)
                        bw.Write(c.B) : bw.Write(c.G) : bw.Write(c.R) : bw.Write(c.A)
                    Next
                Next
                ' AND mask: a set bit marks a transparent pixel
                For y As Integer = h - 1 To 0 Step -1
                    Dim mask(maskRow - 1) As Byte
                    For x As Integer = 0 To w - 1
                        If bmp.GetPixel(x, y).A = 0 Then mask(x \ 8) = mask(x \ 8) Or CByte(&H80 >> (x Mod 8))
                    Next
                    bw.Write(mask)
                Next
            End Using
        End Using
    End Sub

End Class
