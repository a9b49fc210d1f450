Imports System.Drawing.Imaging
Imports System.IO

Module ImageSyori_Module1

    ''' <summary>
    ''' 文字・HTMLに変換したときの出力内容 (Gazou_Main_Syori_Sub が .txt / .html に書き出す)
    ''' </summary>
    Public Convert_Output_txt As String = ""

    ''' <summary>
    ''' 縦横比を保ったまま width × height に収まる大きさに拡大・縮小した新しい画像を返す。
    ''' </summary>
    Public Function make_thumbnail_image_get(ByVal img As Image, ByVal width As Integer, ByVal height As Integer) As Image
        Dim Bairitu As Double = Math.Min(width / img.Width, height / img.Height)
        Dim Thumb_bm As New Bitmap(Math.Max(1, CInt(img.Width * Bairitu)), Math.Max(1, CInt(img.Height * Bairitu)))

        Using g As Graphics = Graphics.FromImage(Thumb_bm)
            g.DrawImage(img, 0, 0, Thumb_bm.Width, Thumb_bm.Height)
        End Using

        Return Thumb_bm
    End Function

    ''' <summary>
    ''' bmp を 24 ビットの BMP ファイルとして path に書き出す (行は下から、4 バイト境界に詰める)。
    ''' </summary>
    Public Sub Direct_Bitmap_File_Create(ByVal bmp As Bitmap, ByVal path As String)
        Dim Row_Size As Integer = (bmp.Width * 3 + 3) And Not 3
        Dim bmp_data As BitmapData = bmp.LockBits(New Rectangle(0, 0, bmp.Width, bmp.Height),
                                                  ImageLockMode.ReadOnly, PixelFormat.Format24bppRgb)
        Dim pnArray(bmp_data.Stride * bmp.Height - 1) As Byte
        Runtime.InteropServices.Marshal.Copy(bmp_data.Scan0, pnArray, 0, pnArray.Length)
        bmp.UnlockBits(bmp_data)

        Using bw As New BinaryWriter(File.Create(path))
            ' BITMAPFILEHEADER
            bw.Write(CShort(&H4D42)) : bw.Write(54 + Row_Size * bmp.Height) : bw.Write(0) : bw.Write(54)
            ' BITMAPINFOHEADER
            bw.Write(40) : bw.Write(bmp.Width) : bw.Write(bmp.Height) : bw.Write(CShort(1)) : bw.Write(CShort(24))
            bw.Write(0) : bw.Write(Row_Size * bmp.Height) : bw.Write(0) : bw.Write(0) : bw.Write(0) : bw.Write(0)
            For y As Integer = bmp.Height - 1 To 0 Step -1
                bw.Write(pnArray, y * bmp_data.Stride, bmp.Width * 3)
                bw.Write(New Byte(Row_Size - bmp.Width * 3 - 1) {})
            Next
        End Using
    End Sub

    ''' <summary>
    ''' 画像進行のバーを、進み具合 (0～1) に合わせて Minimum～Maximum の中に収めて進める。
    ''' </summary>
    Private Sub ProgressBar1_Set(ByVal Susumi As Double)
        With Form処理進行表示.ProgressBar1
            .Value = Math.Max(.Minimum, Math.Min(.Maximum, .Minimum + CInt((.Maximum - .Minimum) * Susumi)))
        End With
    End Sub

    ''' <summary>
    ''' 500:文字に変換、501:HTMLに変換。長辺が span_color 文字になるように縮小し、1 マスを明るさで
    ''' 1 文字にする (暗いほど詰まった文字)。結果は Convert_Output_txt に入れ、縮小した画像を返す。
    ''' </summary>
    Public Function Gazou_String_Convert(ByVal img As Image, ByVal ProgressBar_Flg As Boolean) As Image
        Const Mozi_Retu As String = "@#%*+=-:. "
        Dim Masu_bm As Bitmap = make_thumbnail_image_get(img, span_color, span_color)
        Dim sb As New System.Text.StringBuilder

        If Color_Henkan_Flg = 501 Then
            Dim Font_Style As String = "font-family:'" & Convert_txt_Font.FontFamily.Name & "';font-size:" &
                Convert_txt_Font.Size.ToString(Globalization.CultureInfo.InvariantCulture) & "pt;font-weight:" &
                If(Convert_txt_Font.Bold, "bold", "normal") & ";font-style:" & If(Convert_txt_Font.Italic, "italic", "normal")
            sb.Append("<html><head><title>" & Color_Henkan_Flg_Str_Sub(501) & "</title></head>" & vbCrLf &
                      "<body><pre style=""" & Font_Style & ";line-height:100%"">" & vbCrLf)
        End If

        For y As Integer = 0 To Masu_bm.Height - 1
            For x As Integer = 0 To Masu_bm.Width - 1
                Dim Masu_Color As Color = Masu_bm.GetPixel(x, y)
                Dim Mozi As Char = Mozi_Retu(CInt(Masu_Color.GetBrightness() * (Mozi_Retu.Length - 1)))
                If Color_Henkan_Flg = 501 Then
                    sb.Append("<span style=""color:#" & (Masu_Color.ToArgb() And &HFFFFFF).ToString("X6") & """>" & Mozi & "</span>")
                Else
                    sb.Append(Mozi)
                End If
            Next
            sb.Append(vbCrLf)

            If ProgressBar_Flg Then ProgressBar1_Set((y + 1) / Masu_bm.Height)
            If Gazou_Syori_Cancel_Flg Then Exit For
            Application.DoEvents()
        Next

        If Color_Henkan_Flg = 501 Then sb.Append("</pre></body></html>")
        Convert_Output_txt = sb.ToString

        Return Masu_bm
    End Function

    ''' <summary>
    ''' 502:電子空間風１、503:電子空間風２。黒地に、元画像をフォント (Convert_txt_Font) の大きさの
    ''' マスに分けて文字を描く。502 はマスの明るさの緑色、503 はマスの色そのままで描く。
    ''' </summary>
    Public Function The_Matrix_Fu_Syori(ByVal img As Image, ByVal ProgressBar_Flg As Boolean) As Image
        Const Mozi_Retu As String = "0123456789ｱｲｳｴｵｶｷｸｹｺｻｼｽｾｿﾀﾁﾂﾃﾄﾅﾆﾇﾈﾉﾊﾋﾌﾍﾎﾏﾐﾑﾒﾓﾔﾕﾖﾗﾘﾙﾚﾛﾜｦﾝ"
        Dim Moto_bm As New Bitmap(img)
        Dim Out_bm As New Bitmap(Moto_bm.Width, Moto_bm.Height)
        Dim Masu As Integer = Math.Max(2, CInt(Math.Ceiling(Convert_txt_Font.GetHeight())))

        Using g As Graphics = Graphics.FromImage(Out_bm)
            g.Clear(Color.Black)
            For x As Integer = 0 To Moto_bm.Width - 1 Step Masu
                For y As Integer = 0 To Moto_bm.Height - 1 Step Masu
                    Dim Masu_Color As Color = Moto_bm.GetPixel(Math.Min(x + Masu \ 2, Moto_bm.Width - 1),
                                                                Math.Min(y + Masu \ 2, Moto_bm.Height - 1))
                    If Color_Henkan_Flg = 502 Then
                        Masu_Color = Color.FromArgb(0, CInt(Masu_Color.GetBrightness() * 255), 0)
                    Else
                        Masu_Color = Color.FromArgb(Masu_Color.R, Masu_Color.G, Masu_Color.B)
                    End If
                    Dim Mozi As Char = Mozi_Retu(((x \ Masu) * 7 + (y \ Masu) * 13) Mod Mozi_Retu.Length)
                    Using Fude As New SolidBrush(Masu_Color)
                        g.SetClip(New Rectangle(x, y, Masu, Masu))
                        g.DrawString(Mozi, Convert_txt_Font, Fude, x, y)
                    End Using
                Next

                If ProgressBar_Flg Then ProgressBar1_Set((x + 1) / Moto_bm.Width)
                If Gazou_Syori_Cancel_Flg Then Exit For
                Application.DoEvents()
            Next
        End Using

        Moto_bm.Dispose()
        Return Out_bm
    End Function

    ''' <summary>
    ''' アイコン作成用の IconEX.dll が、このソフトのフォルダにあるかどうか。
    ''' </summary>
    Public Function IconEX_dll_Exists() As Boolean
        Return File.Exists(Path.Combine(Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location), "IconEX.dll"))
    End Function

    ''' <summary>
    ''' img を IconEX.dll で .ico ファイルとして path に保存する。
    ''' </summary>
    Public Sub Icon_Create_Sub(ByVal img As Image, ByVal path As String)
        Global.IconEX.IconEX.Icon_Save(img, path)
    End Sub

End Module
