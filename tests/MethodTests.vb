''' <summary>The conversion methods: channel rules, effects, text and HTML, 電子空間風, icon and BMP output.</summary>
Public Class MethodTests
    Inherits UiTest

    Private Shared Function Convert1(code As Integer, c As Color) As Color
        Color_Henkan_Flg = code
        Using bm As New Bitmap(1, 1)
            bm.SetPixel(0, 0, c)
            Return CType(Gazou_Main_Syori(bm, False), Bitmap).GetPixel(0, 0)
        End Using
    End Function

    <Fact>
    Public Sub PerPixelMethodsFollowTheirChannelRules()
        span_color = 30
        ' R 200, G 100, B 20: average 106, border colour SteelBlue (70, 130, 180)
        Dim expected As New Dictionary(Of Integer, Integer()) From {
            {0, {20, 200, 100}}, {1, {100, 20, 200}}, {2, {20, 100, 200}}, {3, {100, 200, 20}}, {4, {200, 20, 100}},
            {100, {230, 70, 0}}, {101, {170, 130, 0}}, {102, {170, 70, 50}}, {103, {230, 130, 0}},
            {104, {230, 70, 50}}, {105, {170, 130, 50}}, {106, {230, 130, 50}}, {107, {170, 70, 0}},
            {200, {230, 100, 20}}, {201, {170, 100, 20}}, {202, {200, 130, 20}}, {203, {200, 70, 20}},
            {204, {200, 100, 50}}, {205, {200, 100, 0}}, {206, {230, 130, 20}}, {207, {170, 70, 20}},
            {208, {230, 100, 50}}, {209, {170, 100, 0}}, {210, {200, 130, 50}}, {211, {200, 70, 0}},
            {301, {106, 0, 0}}, {302, {255, 106, 106}}, {303, {0, 106, 0}}, {304, {106, 255, 106}},
            {305, {0, 0, 106}}, {306, {106, 106, 255}}, {307, {106, 106, 0}}, {308, {255, 255, 106}},
            {309, {106, 0, 106}}, {310, {255, 106, 255}}, {311, {0, 106, 106}}, {312, {106, 255, 255}},
            {313, {0, 212, 0}}, {400, {55, 155, 235}}, {401, {176, 88, 17}}, {402, {0, 0, 0}},
            {403, {107, 106, 106}}, {404, {70, 106, 106}}, {405, {106, 130, 180}}}
        For Each pair In expected
            Dim c As Color = Convert1(pair.Key, Color.FromArgb(200, 100, 20))
            Assert.True({c.R, c.G, c.B}.Select(Function(v) CInt(v)).SequenceEqual(pair.Value), pair.Key & ": " & c.ToString)
        Next

        Assert.Equal(Color.FromArgb(255, 255, 255), Convert1(106, Color.FromArgb(250, 240, 230)))
        Assert.Equal(Color.FromArgb(0, 0, 0), Convert1(107, Color.FromArgb(5, 20, 29)))
        Assert.Equal(Color.FromArgb(255, 255, 255), Convert1(402, Color.FromArgb(225, 0, 0)))
        Assert.Equal(Color.FromArgb(144, 255, 144), Convert1(313, Color.FromArgb(200, 200, 200)))
        Dim grey As Color = Convert1(300, Color.FromArgb(200, 100, 20))
        Assert.InRange(CInt(grey.R), 105, 107)
        Assert.True(grey.R = grey.G AndAlso grey.G = grey.B)
        ' an unknown code falls back to 100 and is rewritten
        Assert.Equal(Color.FromArgb(230, 70, 0), Convert1(999, Color.FromArgb(200, 100, 20)))
        Assert.Equal(100, Color_Henkan_Flg)
        ' the threshold method at the top amount turns every pixel white
        span_color = 255
        Assert.Equal(Color.FromArgb(255, 255, 255), Convert1(402, Color.FromArgb(10, 0, 0)))
    End Sub

    <Fact>
    Public Sub MosaicBlurAndEdge()
        span_color = 255
        Color_Henkan_Flg = 406
        Using src As New Bitmap(Picture("g.png", 40, 30, Function(x, y) Color.FromArgb(x * 6, y * 8, 0)))
            Dim m As Bitmap = Gazou_Main_Syori(src, False)
            Assert.Equal(Color.FromArgb(0, 0, 0), m.GetPixel(39, 29))
        End Using

        span_color = 1
        Color_Henkan_Flg = 407
        Using src As New Bitmap(Picture("b.png", 3, 1, Function(x, y) If(x = 1, Color.White, Color.Black)))
            Dim b As Bitmap = Gazou_Main_Syori(src, False)
            Assert.Equal({127, 127, 63}, Enumerable.Range(0, 3).Select(Function(x) CInt(b.GetPixel(x, 0).R)))
        End Using

        span_color = 30
        Color_Henkan_Flg = 409
        Using src As New Bitmap(Picture("e.png", 10, 10, Function(x, y) If(x < 5 AndAlso y < 5, Color.Black, Color.FromArgb(20, 20, 20))))
            Dim e As Bitmap = Gazou_Main_Syori(src, False)
            Assert.Equal(Color.Black.ToArgb(), e.GetPixel(5, 2).ToArgb())
            Assert.Equal(Color.Black.ToArgb(), e.GetPixel(2, 5).ToArgb())
            Assert.Equal(Color.White.ToArgb(), e.GetPixel(7, 7).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub TextAndHtmlFollowTheCellsBrightnessAndColour()
        span_color = 20
        Color_Henkan_Flg = 500
        Dim out As String = RunBatch(HalfPicture("h.png", 80, 40))
        Dim lines() As String = File.ReadAllText(Path.Combine(out, "h_convert.txt")).Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Equal(10, lines.Length)
        Assert.All(lines, Sub(l)
                              Assert.Equal(New String("@"c, 10) & New String(" "c, 10), l)
                          End Sub)

        Color_Henkan_Flg = 501
        RunBatch(HalfPicture("h.png", 80, 40))
        Dim html As String = File.ReadAllText(Path.Combine(out, "h_convert.html"))
        Assert.Contains("color:#000000"">@<", html)
        Assert.Contains("color:#FFFFFF""> <", html)
        Assert.Contains("font-size:4pt", html)
    End Sub

    <Fact>
    Public Sub CyberspaceMethodsDrawCellsOnBlack()
        Convert_txt_Font = New Font(FontFamily.GenericMonospace, 8)
        Using src As New Bitmap(Picture("rb.png", 96, 48, Function(x, y) If(x < 48, Color.Red, Color.Blue)))
            Color_Henkan_Flg = 502
            Dim g As Bitmap = Gazou_Main_Syori(src, False)
            Assert.Equal(src.Size, g.Size)
            Dim px = From x In Enumerable.Range(0, 96) From y In Enumerable.Range(0, 48) Select g.GetPixel(x, y)
            Assert.All(px, Sub(c) Assert.True(c.R = 0 AndAlso c.B = 0))
            Assert.Contains(px, Function(c) c.G > 0)
            Assert.True(px.Count(Function(c) c.ToArgb() = Color.Black.ToArgb()) > px.Count() \ 2)

            Color_Henkan_Flg = 503
            Dim c2 As Bitmap = Gazou_Main_Syori(src, False)
            ' cells are at most 16 pixels: those wholly in one half
            Dim left = From x In Enumerable.Range(0, 32) From y In Enumerable.Range(0, 48) Select c2.GetPixel(x, y)
            Dim right = From x In Enumerable.Range(64, 32) From y In Enumerable.Range(0, 48) Select c2.GetPixel(x, y)
            Assert.All(left, Sub(c) Assert.True(c.G = 0 AndAlso c.B = 0))
            Assert.Contains(left, Function(c) c.R > 0)
            Assert.All(right, Sub(c) Assert.True(c.R = 0 AndAlso c.G = 0))
            Assert.Contains(right, Function(c) c.B > 0)
            Assert.True(CType(Gazou_Main_Syori(src, False), Bitmap).GetPixel(10, 10) = c2.GetPixel(10, 10))
        End Using
    End Sub

    <Fact>
    Public Sub IconMethodWritesA64IconWithIconEX_AndAPngWithout()
        Color_Henkan_Flg = 408
        Dim out As String = RunBatch(Picture("w.png", 200, 100, Function(x, y) Color.Red))
        Using ico As New Icon(Path.Combine(out, "w_convert.ico"))
            Assert.Equal(New Size(64, 64), ico.Size)
            Using bm As Bitmap = ico.ToBitmap()
                Assert.Equal(0, bm.GetPixel(32, 5).A)
                Assert.Equal(Color.Red.ToArgb(), bm.GetPixel(32, 32).ToArgb())
                Assert.Equal(0, bm.GetPixel(32, 58).A)
            End Using
        End Using

        Dim dll As String = Path.Combine(ExeDir, "IconEX.dll")
        File.Move(dll, dll & ".away")
        Try
            RunBatch(Picture("w.png", 200, 100, Function(x, y) Color.Red))
        Finally
            File.Move(dll & ".away", dll)
        End Try
        Assert.Contains("w_convert.png", Outputs(out))
    End Sub

    <Fact>
    Public Sub DirectBitmapFileReadsBackPixelForPixel()
        Dim file As String = Path.Combine(Dir, "d.bmp")
        Using src As New Bitmap(Picture("d.png", 5, 3, Function(x, y) Color.FromArgb(x * 50, y * 100, 7)))
            Direct_Bitmap_File_Create(src, file)
            Using back As New Bitmap(file)
                Assert.Equal(src.Size, back.Size)
                For x As Integer = 0 To 4
                    For y As Integer = 0 To 2
                        Assert.Equal(src.GetPixel(x, y).ToArgb(), back.GetPixel(x, y).ToArgb())
                    Next
                Next
            End Using
        End Using
        Assert.Equal(54 + 16 * 3, New FileInfo(file).Length)
    End Sub

End Class
