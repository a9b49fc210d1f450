' Applies colour effects to images and drives the preview pictures on Form1. Gazou_Main_Syori is
' the entry point, and the shared code Color_Henkan_Flg picks the effect. The code selects either
' a whole-image routine (monotone, negative, mosaic, blur, icon, edge, string and matrix
' renderers) or a per-pixel recolouring pass over a byte copy of the locked bitmap. The per-pixel
' pass and the helpers share the module fields pixel_color_info and pixel_color_r/g/b, so
' Color_Atai_Watasi must run before any case that reads those fields. Long loops call
' Application.DoEvents, poll Gazou_Syori_Cancel_Flg and update Form処理進行表示.ProgressBar1, whose
' range Gazou_Main_Syori sets first. Thumbnail_Image_Get and Thumbnail_Image_Defalt load the
' selected file, show a thumbnail and its processed preview, and reset both boxes on failure.
Imports System.Drawing.Text
Imports System.Drawing.Imaging
Imports System.IO


Module MainModule

    ''' <summary>
    ''' Colour of the pixel being processed. The per-pixel pass and the mosaic and blur routines
    ''' overwrite it on every pixel, so it only has meaning within one step.
    ''' </summary>
    Public pixel_color_info As Color
    ''' <summary>
    ''' Output channels of the current pixel, written by each Select case and then stored into the
    ''' byte array. Cases 301 and up read them as input, so until Color_Atai_Watasi reloads them
    ''' they still hold the previous pixel's results.
    ''' </summary>
    Public pixel_color_r As Integer
    Public pixel_color_g As Integer
    Public pixel_color_b As Integer
    ''' <summary>
    ''' Polled after every pixel or block step. Because the loops call Application.DoEvents, UI
    ''' handlers can set it True mid-run, which stops processing and leaves the work done so far in
    ''' place.
    ''' </summary>
    Public Gazou_Syori_Cancel_Flg As Boolean

    ''' <summary>
    ''' Returns the processed image for the current Color_Henkan_Flg, working on a Bitmap copy so
    ''' Syori_Gazou itself is not edited. ProgressBar_Flg only controls progress updates inside the
    ''' loops; the bar's range is reset here regardless.
    ''' </summary>
    Public Function Gazou_Main_Syori(ByVal Syori_Gazou As Image, ByVal ProgressBar_Flg As Boolean) As Image


        ' Any runtime error jumps to the label at the end, which returns Gazou_bm as it stands.
        ' That includes a Byte overflow when a channel outside 0–255 is stored.
        On Error GoTo Gazou_Main_Syori_Err

        Dim Gazou_bm As New Bitmap(Syori_Gazou)

        Dim x As Integer = 0
        Dim y As Integer = 0

        '初期化

        Form処理進行表示.ProgressBar1.Maximum = Gazou_bm.Width
        ' Maximum starts as the width because the mosaic, blur and icon routines report progress
        ' by column; the per-pixel pass switches it to the height further down.
        Form処理進行表示.ProgressBar1.Minimum = 1

        Form処理進行表示.ProgressBar1.Value = Form処理進行表示.ProgressBar1.Minimum

        'Mono化
        If Color_Henkan_Flg = 300 Then

            ' Monotone_Image draws into a new bitmap, so the working copy is no longer needed and
            ' is disposed.
            Gazou_Main_Syori = Monotone_Image(Gazou_bm)
            Gazou_bm.Dispose()
            Return Gazou_Main_Syori

        ElseIf Color_Henkan_Flg = 400 Then


            ' Gazou_bm is passed ByRef. The routine disposes it and points the variable at the
            ' inverted bitmap, so the return below hands back the new image.
            CreateNegativeImage(Gazou_bm)
            Application.DoEvents()

            Return Gazou_bm

        ElseIf Color_Henkan_Flg = 406 Then

            ' Mosaic and blur edit Gazou_bm in place, so the working copy itself is returned.
            Gazou_Mosaic_Syori(Gazou_bm, ProgressBar_Flg)

            Return Gazou_bm

        ElseIf Color_Henkan_Flg = 407 Then

            Gazou_Bokashi_Syori(Gazou_bm, ProgressBar_Flg)

            Return Gazou_bm

        ElseIf Color_Henkan_Flg = 408 Then

            ' The icon routine builds its result from the original image, so the copy is disposed
            ' before returning.
            Gazou_bm.Dispose()
            Return Gazou_Icon_Change(Syori_Gazou, ProgressBar_Flg)

        ElseIf Color_Henkan_Flg = 409 Then

            ' The edge routine receives the working copy, and whatever it returns is handed
            ' straight back.
            Return Gazou_Edge_Syori(Gazou_bm, ProgressBar_Flg)

        ElseIf Color_Henkan_Flg = 500 OrElse _
                Color_Henkan_Flg = 501 Then

            ' Codes 500/501 share one renderer and 502/503 another; both read the original image,
            ' so the working copy is disposed unused.
            Gazou_Main_Syori = Gazou_String_Convert(Syori_Gazou, ProgressBar_Flg)
            Gazou_bm.Dispose()
            Return Gazou_Main_Syori

        ElseIf Color_Henkan_Flg = 502 OrElse _
                Color_Henkan_Flg = 503 Then

            Gazou_Main_Syori = The_Matrix_Fu_Syori(Syori_Gazou, ProgressBar_Flg)
            Gazou_bm.Dispose()
            Return Gazou_Main_Syori

        End If

        ' From here on the per-pixel pass runs and reports progress by row.
        Form処理進行表示.ProgressBar1.Maximum = Gazou_bm.Height

        ' PixelSize is the byte step per pixel in the locked data: 3 for 24-bit and 4 for both
        ' 32-bit formats. In the 32-bit case the fourth byte is never written.
        Dim PixelSize As Integer = 3

        If Gazou_bm.PixelFormat.Equals(PixelFormat.Format24bppRgb) Then

            PixelSize = 3

        ElseIf Gazou_bm.PixelFormat.Equals(PixelFormat.Format32bppArgb) OrElse _
                Gazou_bm.PixelFormat.Equals(PixelFormat.Format32bppRgb) Then

            PixelSize = 4

        Else
            ' Any other format (indexed, 16-bit, 48-bit and so on) would not match the BGR byte
            ' layout read below. The copy is therefore replaced with a 24bpp clone of the
            ' original, and PixelSize stays 3.
            If Gazou_bm IsNot Nothing Then

                Gazou_bm.Dispose()
                Gazou_bm = Nothing

            End If

            Using wk As New Bitmap(Syori_Gazou)
                Gazou_bm = wk.Clone(New Rectangle(0, 0,
                                          wk.Width, wk.Height),
                                          PixelFormat.Format24bppRgb)
            End Using

        End If

        'LockBits
        Dim img As BitmapData =
            Gazou_bm.LockBits(New Rectangle(0, 0,
            Gazou_bm.Width, Gazou_bm.Height),
            ImageLockMode.ReadWrite,
            Gazou_bm.PixelFormat)
        ' Scan0 is the address of the first row. The whole buffer is copied into pnArray, edited
        ' there, and copied back before UnlockBits.
        Dim col As IntPtr = img.Scan0

        'BitmapDataの内容をコピーするための配列
        Dim pnArray(img.Stride * Gazou_bm.Height - 1) As Byte
        ' pnArray spans Stride × Height bytes, so the padding at the end of each row is copied
        ' along and left unchanged.
        Runtime.InteropServices.Marshal.Copy(col, pnArray, 0, pnArray.Length)

        For y = 0 To img.Height - 1
            For x = 0 To img.Width - 1

                '読み込むピクセルの位置
                Dim actarget As Long
                ' Stride is the byte length of a row including padding. For a 24bpp bitmap with
                ' Stride 300, pixel x=5, y=2 starts at 2×300 + 5×3 = 615. Bytes 615, 616 and 617
                ' hold blue, green and red, which is why the read below takes +2 as red and +0 as
                ' blue.
                actarget = (y * img.Stride) + x * PixelSize

                'Bitmapデータの色情報を変数データに格納
                pixel_color_info = Color.FromArgb(pnArray(actarget + 2), pnArray(actarget + 1),
                                                  pnArray(actarget + 0))

                ' Each case sets all three pixel_color fields. Cases 0–4 permute channels, 100–107
                ' shift all three by span_color, and 200–211 shift one or two. Cases 301–313 and
                ' 401–405 start from the source channels or their grey average, so they call
                ' Color_Atai_Watasi first.
                Select Case Color_Henkan_Flg
                    Case 0
                        ' Channel rotation: new red is the old blue, green the old red and blue
                        ' the old green, so (10,20,30) becomes (30,10,20).
                        pixel_color_r = pixel_color_info.B
                        pixel_color_g = pixel_color_info.R
                        pixel_color_b = pixel_color_info.G

                    Case 1
                        pixel_color_r = pixel_color_info.G
                        pixel_color_g = pixel_color_info.B
                        pixel_color_b = pixel_color_info.R

                    Case 2
                        pixel_color_r = pixel_color_info.B
                        pixel_color_g = pixel_color_info.G
                        pixel_color_b = pixel_color_info.R

                    Case 3
                        pixel_color_r = pixel_color_info.G
                        pixel_color_g = pixel_color_info.R
                        pixel_color_b = pixel_color_info.B

                    Case 4
                        pixel_color_r = pixel_color_info.R
                        pixel_color_g = pixel_color_info.B
                        pixel_color_b = pixel_color_info.G

                    Case 100

                        ' Each shift is clamped to the Byte range. With span_color 20, red 250
                        ' gives 270, stored as 255, and green 15 gives −5, stored as 0. Without
                        ' the clamp the Byte store below would overflow.
                        pixel_color_r = If(pixel_color_info.R + span_color >= 255,
                                           255, pixel_color_info.R + span_color)
                        pixel_color_g = If(pixel_color_info.G - span_color <= 0,
                                           0, pixel_color_info.G - span_color)
                        pixel_color_b = If(pixel_color_info.B - span_color <= 0,
                                           0, pixel_color_info.B - span_color)

                    Case 101

                        pixel_color_r = If(pixel_color_info.R - span_color <= 0,
                                           0, pixel_color_info.R - span_color)
                        pixel_color_g = If(pixel_color_info.G + span_color >= 255,
                                           255, pixel_color_info.G + span_color)
                        pixel_color_b = If(pixel_color_info.B - span_color <= 0,
                                           0, pixel_color_info.B - span_color)

                    Case 102

                        pixel_color_r = If(pixel_color_info.R - span_color <= 0,
                                           0, pixel_color_info.R - span_color)
                        pixel_color_g = If(pixel_color_info.G - span_color <= 0,
                                           0, pixel_color_info.G - span_color)
                        pixel_color_b = If(pixel_color_info.B + span_color >= 255,
                                           255, pixel_color_info.B + span_color)

                    Case 103

                        pixel_color_r = If(pixel_color_info.R + span_color >= 255,
                                           255, pixel_color_info.R + span_color)
                        pixel_color_g = If(pixel_color_info.G + span_color >= 255,
                                           255, pixel_color_info.G + span_color)
                        pixel_color_b = If(pixel_color_info.B - span_color <= 0,
                                           0, pixel_color_info.B - span_color)

                    Case 104

                        pixel_color_r = If(pixel_color_info.R + span_color >= 255,
                                           255, pixel_color_info.R + span_color)
                        pixel_color_g = If(pixel_color_info.G - span_color <= 0,
                                           0, pixel_color_info.G - span_color)
                        pixel_color_b = If(pixel_color_info.B + span_color >= 255,
                                           255, pixel_color_info.B + span_color)

                    Case 105

                        pixel_color_r = If(pixel_color_info.R - span_color <= 0,
                                           0, pixel_color_info.R - span_color)
                        pixel_color_g = If(pixel_color_info.G + span_color >= 255,
                                           255, pixel_color_info.G + span_color)
                        pixel_color_b = If(pixel_color_info.B + span_color >= 255,
                                           255, pixel_color_info.B + span_color)

                    Case 106

                        pixel_color_r = If(pixel_color_info.R + span_color >= 255,
                                           255, pixel_color_info.R + span_color)
                        pixel_color_g = If(pixel_color_info.G + span_color >= 255,
                                           255, pixel_color_info.G + span_color)
                        pixel_color_b = If(pixel_color_info.B + span_color >= 255,
                                           255, pixel_color_info.B + span_color)

                    Case 107

                        pixel_color_r = If(pixel_color_info.R - span_color <= 0,
                                           0, pixel_color_info.R - span_color)
                        pixel_color_g = If(pixel_color_info.G - span_color <= 0,
                                           0, pixel_color_info.G - span_color)
                        pixel_color_b = If(pixel_color_info.B - span_color <= 0,
                                           0, pixel_color_info.B - span_color)


                    Case 200

                        ' Only the named channels move; the untouched ones copy the source value
                        ' unchanged.
                        pixel_color_r = If(pixel_color_info.R + span_color >= 255,
                                           255, pixel_color_info.R + span_color)
                        pixel_color_g = pixel_color_info.G
                        pixel_color_b = pixel_color_info.B

                    Case 201

                        pixel_color_r = If(pixel_color_info.R - span_color <= 0,
                                           0, pixel_color_info.R - span_color)
                        pixel_color_g = pixel_color_info.G
                        pixel_color_b = pixel_color_info.B

                    Case 202

                        pixel_color_r = pixel_color_info.R
                        pixel_color_g = If(pixel_color_info.G + span_color >= 255,
                                           255, pixel_color_info.G + span_color)
                        pixel_color_b = pixel_color_info.B

                    Case 203

                        pixel_color_r = pixel_color_info.R
                        pixel_color_g = If(pixel_color_info.G - span_color <= 0,
                                           0, pixel_color_info.G - span_color)
                        pixel_color_b = pixel_color_info.B

                    Case 204

                        pixel_color_r = pixel_color_info.R
                        pixel_color_g = pixel_color_info.G
                        pixel_color_b = If(pixel_color_info.B + span_color >= 255,
                                           255, pixel_color_info.B + span_color)

                    Case 205

                        pixel_color_r = pixel_color_info.R
                        pixel_color_g = pixel_color_info.G
                        pixel_color_b = If(pixel_color_info.B - span_color <= 0,
                                           0, pixel_color_info.B - span_color)

                    Case 206

                        pixel_color_r = If(pixel_color_info.R + span_color >= 255,
                                           255, pixel_color_info.R + span_color)
                        pixel_color_g = If(pixel_color_info.G + span_color >= 255,
                                           255, pixel_color_info.G + span_color)
                        pixel_color_b = pixel_color_info.B

                    Case 207

                        pixel_color_r = If(pixel_color_info.R - span_color <= 0,
                                           0, pixel_color_info.R - span_color)
                        pixel_color_g = If(pixel_color_info.G - span_color <= 0,
                                           0, pixel_color_info.G - span_color)
                        pixel_color_b = pixel_color_info.B


                    Case 208

                        pixel_color_r = If(pixel_color_info.R + span_color >= 255,
                                           255, pixel_color_info.R + span_color)
                        pixel_color_g = pixel_color_info.G
                        pixel_color_b = If(pixel_color_info.B + span_color >= 255,
                                           255, pixel_color_info.B + span_color)

                    Case 209

                        pixel_color_r = If(pixel_color_info.R - span_color <= 0,
                                           0, pixel_color_info.R - span_color)
                        pixel_color_g = pixel_color_info.G
                        pixel_color_b = If(pixel_color_info.B - span_color <= 0,
                                           0, pixel_color_info.B - span_color)


                    Case 210

                        pixel_color_r = pixel_color_info.R
                        pixel_color_g = If(pixel_color_info.G + span_color >= 255,
                                           255, pixel_color_info.G + span_color)
                        pixel_color_b = If(pixel_color_info.B + span_color >= 255,
                                           255, pixel_color_info.B + span_color)

                    Case 211

                        pixel_color_r = pixel_color_info.R
                        pixel_color_g = If(pixel_color_info.G - span_color <= 0,
                                           0, pixel_color_info.G - span_color)
                        pixel_color_b = If(pixel_color_info.B - span_color <= 0,
                                           0, pixel_color_info.B - span_color)

                    Case 301

                        ' Loads this pixel's channels so the average below is not computed from
                        ' the previous pixel's output.
                        Color_Atai_Watasi()
                        ' The integer average becomes a single-channel tint: (30,60,90) averages
                        ' to 60 and gives (60,0,0), a red monochrome.
                        pixel_color_r = (pixel_color_r + pixel_color_g +
                                          pixel_color_b) \ 3
                        pixel_color_g = 0
                        pixel_color_b = 0

                    Case 302

                        Color_Atai_Watasi()

                        pixel_color_g = (pixel_color_r + pixel_color_g +
                                          pixel_color_b) \ 3
                        ' Red fixed at 255 with green and blue at the average gives a
                        ' pink-to-white wash; an average of 0 gives pure red.
                        pixel_color_r = 255
                        pixel_color_b = pixel_color_g

                    Case 303

                        Color_Atai_Watasi()
                        pixel_color_g = (pixel_color_r + pixel_color_g +
                                          pixel_color_b) \ 3
                        pixel_color_r = 0
                        pixel_color_b = 0

                    Case 304

                        Color_Atai_Watasi()
                        pixel_color_r = (pixel_color_r + pixel_color_g +
                                          pixel_color_b) \ 3
                        pixel_color_g = 255
                        pixel_color_b = pixel_color_r

                    Case 305

                        Color_Atai_Watasi()
                        pixel_color_b = (pixel_color_r + pixel_color_g +
                                          pixel_color_b) \ 3
                        pixel_color_r = 0
                        pixel_color_g = 0

                    Case 306

                        Color_Atai_Watasi()
                        pixel_color_r = (pixel_color_r + pixel_color_g +
                                          pixel_color_b) \ 3
                        pixel_color_g = pixel_color_r
                        pixel_color_b = 255

                    Case 307

                        Color_Atai_Watasi()
                        pixel_color_r = (pixel_color_r + pixel_color_g +
                                          pixel_color_b) \ 3
                        pixel_color_g = pixel_color_r
                        pixel_color_b = 0

                    Case 308

                        Color_Atai_Watasi()
                        pixel_color_b = (pixel_color_r + pixel_color_g +
                                          pixel_color_b) \ 3
                        pixel_color_r = 255
                        pixel_color_g = 255

                    Case 309

                        Color_Atai_Watasi()
                        pixel_color_r = (pixel_color_r + pixel_color_g +
                                          pixel_color_b) \ 3
                        pixel_color_g = 0
                        pixel_color_b = pixel_color_r

                    Case 310

                        Color_Atai_Watasi()
                        pixel_color_g = (pixel_color_r + pixel_color_g +
                                          pixel_color_b) \ 3
                        pixel_color_r = 255
                        pixel_color_b = 255

                    Case 311

                        Color_Atai_Watasi()
                        pixel_color_g = (pixel_color_r + pixel_color_g +
                                          pixel_color_b) \ 3
                        pixel_color_r = 0
                        pixel_color_b = pixel_color_g

                    Case 312

                        Color_Atai_Watasi()
                        pixel_color_r = (pixel_color_r + pixel_color_g +
                                pixel_color_b) \ 3
                        pixel_color_g = 255
                        pixel_color_b = 255


                    Case 313

                        Color_Atai_Watasi()
                        Dim avg As Integer = (pixel_color_r + pixel_color_g +
                                pixel_color_b) \ 3

                        ' Two-segment ramp that keeps green saturated in the upper half. An
                        ' average of 200 gives red and blue (200−128)×2 = 144 with green 255, and
                        ' an average of 100 gives green 200 with red and blue 0. The top value,
                        ' 255, gives 254, so results stay within 0–255.
                        If avg >= 128 Then
                            pixel_color_g = 255
                            pixel_color_r = (avg - 128) * 2
                        Else
                            pixel_color_g = avg * 2
                            pixel_color_r = 0
                        End If

                        pixel_color_b = pixel_color_r

                    Case 401
                        Color_Atai_Watasi()
                        ' \ binds looser than *, so this is (r × (255 − span_color)) \ 255. Red
                        ' 200 with span_color 55 gives 40000 \ 255 = 156. A span_color of 0 leaves
                        ' the pixel unchanged, and 255 makes it black.
                        pixel_color_r = pixel_color_r *
                                        (255 - span_color) \ 255
                        pixel_color_g = pixel_color_g *
                                        (255 - span_color) \ 255
                        pixel_color_b = pixel_color_b *
                                        (255 - span_color) \ 255

                    Case 402
                        Color_Atai_Watasi()
                        pixel_color_b = (pixel_color_r +
                                   pixel_color_g + pixel_color_b) \ 3
                        ' The pixel becomes white when red ≥ 255 − span_color and black otherwise.
                        ' With span_color 55, red 200 gives white and red 199 gives black; with
                        ' 255 every pixel is white.
                        pixel_color_r = If(pixel_color_r >=
                                                (255 - span_color),
                                                 255, 0)
                        pixel_color_g = pixel_color_r
                        pixel_color_b = pixel_color_r

                    Case 403

                        Color_Atai_Watasi()
                        Dim Atai As Integer = (pixel_color_r +
                                             pixel_color_g + pixel_color_b) \ 3

                        ' Dark greys are lifted to a per-channel floor, so shadows turn brown: an
                        ' average of 50 gives (107, 74, 50). Averages of 107 and above stay
                        ' neutral grey.
                        pixel_color_r = If(Atai <= 107, 107, Atai)
                        pixel_color_g = If(Atai <= 74, 74, Atai)
                        pixel_color_b = If(Atai <= 43, 43, Atai)

                    Case 404
                        Color_Atai_Watasi()
                        ' The border colour acts as a per-channel ceiling on the grey value: with
                        ' border (200,100,50), an average of 150 gives (150,100,50).
                        Dim Atai As Integer = (pixel_color_r +
                                             pixel_color_g + pixel_color_b) \ 3

                        '囲いと文字の濃さの比較で画像を作る

                        pixel_color_r = If(Atai >= border_Color_R,
                                            border_Color_R, Atai)
                        pixel_color_g = If(Atai >= border_Color_G,
                                            border_Color_G, Atai)
                        pixel_color_b = If(Atai >= border_Color_B,
                                            border_Color_B, Atai)

                    Case 405
                        Color_Atai_Watasi()
                        ' Mirror of case 404, with the border colour as a floor: with border
                        ' (200,100,50), an average of 150 gives (200,150,150).
                        Dim Atai As Integer = (pixel_color_r +
                                             pixel_color_g + pixel_color_b) \ 3

                        '上と逆な画像を作る

                        pixel_color_r = If(Atai <= border_Color_R,
                                            border_Color_R, Atai)
                        pixel_color_g = If(Atai <= border_Color_G,
                                            border_Color_G, Atai)
                        pixel_color_b = If(Atai <= border_Color_B,
                                            border_Color_B, Atai)

                    Case Else
                        ' Unknown codes are rewritten to 100 in the shared field. Later pixels and
                        ' later calls therefore take Case 100 directly, giving red up and green
                        ' and blue down.
                        Color_Henkan_Flg = 100

                        pixel_color_r = If(pixel_color_info.R + span_color >= 255,
                                           255, pixel_color_info.R + span_color)
                        pixel_color_g = If(pixel_color_info.G - span_color <= 0,
                                           0, pixel_color_info.G - span_color)
                        pixel_color_b = If(pixel_color_info.B - span_color <= 0,
                                           0, pixel_color_info.B - span_color)

                End Select

                '画素に色情報を代入
                pnArray(actarget + 2) = pixel_color_r
                pnArray(actarget + 1) = pixel_color_g
                pnArray(actarget + 0) = pixel_color_b

                ' A cancel skips the remaining pixels but still goes through the copy-back and
                ' unlock, so on this path the bitmap is returned unlocked with partial edits.
                If Gazou_Syori_Cancel_Flg = True Then GoTo Gazou_Main_Syori_Unlock

                ' Called after every pixel, which keeps the UI and the cancel flag responsive at
                ' the cost of speed.
                Application.DoEvents()

            Next

            If ProgressBar_Flg = True Then

                ' y \ 10 = y / 10 holds only when y is a multiple of 10, so the bar moves every
                ' tenth row. Using y + 1 keeps the value within Minimum 1 and Maximum Height.
                If y \ 10 = y / 10 Then _
                    Form処理進行表示.ProgressBar1.Value = y + 1
            End If

        Next

Gazou_Main_Syori_Unlock:
        ' Must come before UnlockBits, otherwise the edits made in pnArray never reach the bitmap.
        ' A cancel jumps here too, so the pixels done so far are kept.
        Runtime.InteropServices.Marshal.Copy(pnArray, 0, col, pnArray.Length)
        '後始末
        Gazou_bm.UnlockBits(img)


        img = Nothing
        pnArray = Nothing
        col = Nothing

Gazou_Main_Syori_Exit:
        ' Normal completion returns the edited working bitmap to the caller.
        Gazou_Main_Syori = Gazou_bm
        Exit Function

Gazou_Main_Syori_Err:

        ' After an error the working copy is returned as it stands, possibly only partly
        ' processed.
        Gazou_Main_Syori = Gazou_bm

    End Function

    ''' <summary>
    ''' Copies the current pixel's channels into the shared output fields. Every case that computes
    ''' from pixel_color_r/g/b relies on this running first for each pixel.
    ''' </summary>
    Public Sub Color_Atai_Watasi()

        pixel_color_r = pixel_color_info.R
        pixel_color_g = pixel_color_info.G
        pixel_color_b = pixel_color_info.B

    End Sub

    ''' <summary>
    ''' Loads a file and shows a thumbnail fitted to PictureBox1 plus its processed version in
    ''' PictureBox2. Form1 is disabled meanwhile so no other input can start work. A missing file or
    ''' any error falls through to the reset at the label.
    ''' </summary>
    Public Sub Thumbnail_Image_Get(ByVal Image_FilePath As String)

        On Error GoTo Thumbnail_Image_Get_Err

        Form1.Enabled = False
        Application.DoEvents()

        If File.Exists(Image_FilePath) = True Then

            Dim wk_img As Image
            wk_img = Image.FromFile(Image_FilePath)

            Dim Wk_Thumb As Image
            ' The thumbnail, not the full image, is processed, which keeps the preview quick.
            Wk_Thumb = make_thumbnail_image_get(wk_img, Form1.PictureBox1.Width, Form1.PictureBox1.Height)

            Form1.PictureBox1.Image = Wk_Thumb

            ' ProgressBar_Flg False suppresses in-loop progress updates, though Gazou_Main_Syori
            ' still resets the bar's range.
            Form1.PictureBox2.Image = Gazou_Main_Syori(Wk_Thumb, False)

            ' Image.FromFile keeps the file locked until the image is disposed; disposing here
            ' releases it.
            wk_img.Dispose()

            Form1.Enabled = True
            Application.DoEvents()

            Exit Sub

        End If

' Reached on error and also when the file does not exist. Err_Flg True makes the reset skip
' reloading, so this routine and Thumbnail_Image_Defalt cannot keep calling each other.
Thumbnail_Image_Get_Err:

        Thumbnail_Image_Defalt(True)

        Form1.Enabled = True
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Clears both preview boxes, then reloads the preview for the list's selected file. If Err_Flg
    ''' is set or the list is empty, it clears the selection instead and shows Label7 only when the
    ''' list has no items.
    ''' </summary>
    Public Sub Thumbnail_Image_Defalt(Err_Flg As Boolean)

        On Error GoTo Thumbnail_Image_Defalt_Err

        ' Each image is disposed before its reference is dropped, releasing its GDI+ memory at
        ' once.
        If Form1.PictureBox1.Image IsNot Nothing Then

            Form1.PictureBox1.Image.Dispose()
            Form1.PictureBox1.Image = Nothing

        End If

        If Form1.PictureBox2.Image IsNot Nothing Then

            Form1.PictureBox2.Image.Dispose()
            Form1.PictureBox2.Image = Nothing

        End If

        If Err_Flg = True OrElse _
            Form1.lstHenkanFile.Items.Count <= 0 Then GoTo Thumbnail_Image_Defalt_Err

        Dim Image_FilePath As String

        ' SelectedItem is Nothing when no row is selected; File.Exists then returns False and only
        ' Label7 is hidden.
        Image_FilePath = Form1.lstHenkanFile.SelectedItem

        If File.Exists(Image_FilePath) = True Then

            Thumbnail_Image_Get(Image_FilePath)

        End If

        Form1.Label7.Visible = False

        Exit Sub

Thumbnail_Image_Defalt_Err:

        Form1.lstHenkanFile.ClearSelected()

        ' While items are still listed the hint label is left as is; it is shown only for an empty
        ' list.
        If Form1.lstHenkanFile.Items.Count > 0 Then Exit Sub

        Form1.Label7.Visible = True

    End Sub

    ''' <summary>
    ''' Pixelates bm in place by copying the top-left pixel of each square block over the whole
    ''' block. Blocks at the right and bottom edges are clipped to the image.
    ''' </summary>
    Public Sub Gazou_Mosaic_Syori(ByRef bm As Bitmap, ByVal ProgressBar_Flg As Boolean)

        Dim x As Integer = 0
        Dim y As Integer = 0

        ' Block size grows with image size and span_color. For 640×480 and span_color 200 it is
        ' 1120 \ 56 + 1 = 21 pixels; with span_color 0 it is 1120 \ 256 + 1 = 5.
        Dim Wk_span_color As Integer =
                (bm.Width + bm.Height) \
                    (256 - span_color) + 1

        ' A span_color above 256 makes the divisor, and so the size, negative: 300 gives 1120 \
        ' −44 + 1 = −24, which falls back to 10.
        If Wk_span_color <= 0 Then Wk_span_color = 10

        For x = 0 To bm.Width - 1 Step Wk_span_color

            For y = 0 To bm.Height - 1 Step Wk_span_color

                pixel_color_info = bm.GetPixel(x, y)

                For i As Integer = x To x + Wk_span_color - 1
                    For j As Integer = y To y + Wk_span_color - 1

                        If i <= bm.Width - 1 AndAlso
                            j <= bm.Height - 1 Then
                            bm.SetPixel(i, j, pixel_color_info)
                        End If

                        ' Checked inside the innermost loop, so a cancel stops mid-block and
                        ' blocks already painted stay.
                        If Gazou_Syori_Cancel_Flg = True Then GoTo Gazou_Mosaic_Syori_Exit

                    Next
                Next

                Application.DoEvents()
            Next

            ' Progress follows the column, matching the Maximum of Width set by Gazou_Main_Syori;
            ' since x is at most Width − 1, x + 1 stays in range.
            If ProgressBar_Flg = True Then _
                Form処理進行表示.ProgressBar1.Value = x + 1

        Next

Gazou_Mosaic_Syori_Exit:

    End Sub

    ''' <summary>
    ''' Horizontal box blur done in place. Each pixel becomes the average of itself and up to
    ''' Wk_span_color neighbours on each side in the same row.
    ''' </summary>
    Public Sub Gazou_Bokashi_Syori(ByRef bm As Bitmap, ByVal ProgressBar_Flg As Boolean)

        Dim x As Integer = 0
        Dim y As Integer = 0

        ' The radius comes from span_color: values 0–29 give 1 (a three-pixel window), and 60
        ' gives 3 (seven pixels).
        Dim Wk_span_color As Integer =
                     DataModule.span_color \ 30 + 1

        For x = 0 To bm.Width - 1
            For y = 0 To bm.Height - 1

                Dim wk_r As Integer = 0
                Dim wk_g As Integer = 0
                Dim wk_b As Integer = 0

                Dim Kosu As Integer = 0

                ' Neighbours past the left or right edge are skipped, so Kosu counts only real
                ' pixels and edge pixels average fewer samples. Offset 0 is always in range, so
                ' Kosu is at least 1.
                For i As Integer = -Wk_span_color To Wk_span_color
                    If x + i >= 0 AndAlso
                            x + i <= bm.Width - 1 Then

                        ' Reads from the same bitmap it writes, so pixels left of x already hold
                        ' blurred values when sampled.
                        pixel_color_info = bm.GetPixel(x + i, y)

                        wk_r += pixel_color_info.R
                        wk_g += pixel_color_info.G
                        wk_b += pixel_color_info.B

                        Kosu += 1

                    End If

                    If Gazou_Syori_Cancel_Flg = True Then GoTo Gazou_Bokashi_Syori_Exit

                Next

                ' Integer division truncates; for example, a sum of 10+11+12 = 33 over 3 samples
                ' gives 11.
                wk_r \= Kosu
                wk_g \= Kosu
                wk_b \= Kosu

                pixel_color_info = Color.FromArgb(wk_r, wk_g, wk_b)

                bm.SetPixel(x, y, pixel_color_info)

                Application.DoEvents()

            Next

            If ProgressBar_Flg = True Then _
                Form処理進行表示.ProgressBar1.Value = x + 1

        Next

Gazou_Bokashi_Syori_Exit:

    End Sub

    ''' <summary>
    ''' Builds a 64×64 icon by scaling the source so its longer side is 64, keeping the aspect
    ''' ratio, then drawing it centred on the resource background image. Any exception returns
    ''' Nothing.
    ''' </summary>
    Public Function Gazou_Icon_Change(ByVal bf_Icon_img As Image, ByVal ProgressBar_Flg As Boolean) As Image

        Try
            ' 画像のサイズ
            Dim ImageSize As Integer = 64

            ' ##############################
            ' ## 手順１：縮小後のサイズを求める
            ' ##############################
            Dim Wk_Width As Integer

            Dim Wk_Height As Integer

            If bf_Icon_img.Width >= bf_Icon_img.Height Then
                ' 横危機＞縦気
                Wk_Width = ImageSize
                ' For a 200×100 source the width becomes 64 and the height 64 × 100 \ 200 = 32.
                Wk_Height = (Wk_Width * bf_Icon_img.Height) \ bf_Icon_img.Width

            Else
                ' 縦気＞横気
                Wk_Height = ImageSize
                Wk_Width = (Wk_Height * bf_Icon_img.Width) \ bf_Icon_img.Height

            End If

            Dim wk_img As Image = make_thumbnail_image_get(bf_Icon_img,
                                                           Wk_Width, Wk_Height)

            Dim my_Icon_img As Bitmap

            ' アイコン下地用画像を取得
            my_Icon_img = My.Resources.アイコン下地用_64x64_

            ' ##############################
            Dim gfx As Graphics = Graphics.FromImage(my_Icon_img)

            Dim ptX As Integer
            Dim ptY As Integer

            ' Centres the scaled image: for 64×32, ptX = 0 and ptY = (64 − 32) \ 2 = 16.
            ptX = (ImageSize - Wk_Width) \ 2
            ptY = (ImageSize - Wk_Height) \ 2

            gfx.DrawImage(wk_img,
                          ptX, ptY, wk_img.Width, wk_img.Height)
            ' ##############################

            wk_img.Dispose()

            gfx.Dispose()

            ' Sets the bar to its Maximum, the width set in Gazou_Main_Syori, marking the single
            ' step as done.
            If ProgressBar_Flg = True Then _
                Form処理進行表示.ProgressBar1.Value = bf_Icon_img.Width

            Return my_Icon_img

        Catch ex As Exception

            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' Replaces img (ByRef) with a colour-inverted copy. The image is drawn through a ColorMatrix
    ''' into a new bitmap, the original is disposed, and the variable is pointed at a clone that
    ''' outlives the Using block.
    ''' </summary>
    Public Sub CreateNegativeImage(ByRef img As Bitmap)
        '画像メモリを作成する
        Using wk_bm As New Bitmap(img.Width, img.Height)
            Dim g As Graphics
            g = Graphics.FromImage(wk_bm)
            'ColorMatrixオブジェクトの作成
            Dim cm As New System.Drawing.Imaging.ColorMatrix()

            '各色の成分を反転する
            cm.Matrix00 = -1
            ' With −1 on the diagonal and 1 in the translation row, each channel c maps to 1 − c
            ' on GDI+'s 0–1 scale, i.e. 255 − c, so red 200 becomes 55. Matrix33 = 1 keeps alpha
            ' as is.
            cm.Matrix11 = -1
            cm.Matrix22 = -1
            cm.Matrix33 = 1
            cm.Matrix40 = 1
            cm.Matrix41 = 1
            cm.Matrix42 = 1
            cm.Matrix44 = 1

            'ImageAttributesオブジェクトの作成
            Dim ia As New System.Drawing.Imaging.ImageAttributes()
            'ColorMatrixを設定する
            ia.SetColorMatrix(cm)

            '描画先とImageAttributesを指定して描画する
            g.DrawImage(img,
                New Rectangle(0, 0, img.Width, img.Height),
                0, 0, img.Width, img.Height, GraphicsUnit.Pixel, ia)
            '後始末
            g.Dispose()

            If img IsNot Nothing Then

                img.Dispose()
                img = Nothing

            End If


            ' A clone is needed because wk_bm is disposed when the Using block ends; the clone is
            ' what the caller receives.
            img = CType(wk_bm.Clone, Bitmap)

        End Using

    End Sub

    ''' <summary>
    ''' Returns a new greyscale bitmap. SourceImage is left unmodified, and disposing it stays with
    ''' the caller.
    ''' </summary>
    Private Function Monotone_Image(ByVal SourceImage As Bitmap) As Bitmap

        Dim TargetImage As New Bitmap(SourceImage.Width, SourceImage.Height)
        Dim g As Graphics = Graphics.FromImage(TargetImage)
        Dim ia As New ImageAttributes()
        Dim cm As New ColorMatrix()

        'グレースケール変換行列
        cm.Matrix00 = 0.333 '赤
        ' Each output channel gets 0.333 of every input channel, so (90,150,210) becomes about
        ' 0.333 × 450 ≈ 150 in all three. White comes out just under 255.
        cm.Matrix01 = 0.333 '赤
        cm.Matrix02 = 0.333 '赤
        cm.Matrix10 = 0.333 '緑 
        cm.Matrix11 = 0.333 '緑 
        cm.Matrix12 = 0.333 '緑 
        cm.Matrix20 = 0.333 '青 
        cm.Matrix21 = 0.333 '青 
        cm.Matrix22 = 0.333 '青 
        cm.Matrix33 = 1
        cm.Matrix44 = 1

        ia.SetColorMatrix(cm)
        g.DrawImage(SourceImage, New Rectangle(New Point(), SourceImage.Size), _
                    0, 0, SourceImage.Width, SourceImage.Height, GraphicsUnit.Pixel, ia)
        g.Dispose()
        ia.Dispose()
        Application.DoEvents()

        Return TargetImage

    End Function

End Module
