' Turns a bitmap into a black-on-white outline image. Gazou_Edge_Syori builds one layer by
' comparing each pixel with its left neighbour and a second layer by comparing it with the pixel
' above. A pixel is marked black when any RGB channel differs by more than half of span_color. The
' second layer is drawn over the first with white keyed out as transparent, so a pixel ends up
' black if either comparison found an edge. After every pixel the function yields to the UI with
' DoEvents and checks Gazou_Syori_Cancel_Flg, returning early if it is set.
Option Explicit On
Option Strict On

Module ImageSyori_Module2

#Region "選択コードへ"

    ''' <summary>
    ''' 輪郭抽出
    ''' </summary>
    ''' <param name="bm"></param>
    ''' <param name="ProgressBar_Flg"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Gazou_Edge_Syori(ByRef bm As Bitmap, ByVal ProgressBar_Flg As Boolean) As Image
        ' bm1 receives the horizontal pass and becomes the result. bm2 holds the vertical pass and
        ' is disposed before the function returns.
        Dim bm1 As New Bitmap(bm) '処理後の画像
        Dim bm2 As New Bitmap(bm) '右端と下端を氷結した結果を保存する画像（作業層)
        '色情報を格納する変数
        Dim pxColor0 As Color
        Dim x As Integer = 0
        Dim y As Integer = 0
        '輪郭と判断する境界値
        Dim shikiiti As Integer = span_color \ 2

        'まず右端と右下を保存(専用レイヤー bm1)
        For x = 0 To bm.Width - 1
            For y = 0 To bm.Height - 1
                ' The first column has no left neighbour, so it is always white.
                If x = 0 Then
                    pixel_color_info = Color.White
                Else
                    pixel_color_info = bm.GetPixel(x, y)
                    pxColor0 = bm.GetPixel(x - 1, y)
                    For i As Integer = 0 To 2
                        Dim z As Integer = 0
                        Dim t As Integer = 0
                        Select Case i
                            Case 0
                                z = pixel_color_info.R
                                t = pxColor0.R
                            Case 1
                                z = pixel_color_info.G
                                t = pxColor0.G
                            Case 2
                                z = pixel_color_info.B
                                t = pxColor0.B
                        End Select
                        '差の絶対値が　shikiiti を超えていたら黒色にする
                        If System.Math.Abs(z - t) > shikiiti Then
                            pixel_color_info = Color.Black
                            ' One channel over the threshold is enough, so the jump skips the
                            ' remaining channels and the white assignment.
                            GoTo mp2
                        End If
                    Next 'i
                    pixel_color_info = Color.White
mp2:
                End If

                bm1.SetPixel(x, y, pixel_color_info)
                If Gazou_Syori_Cancel_Flg = True Then
                    '処理をキャンセルされた
                    bm2.Dispose()
                    ' A cancel during the first pass returns a partly processed image, and the
                    ' unvisited pixels still show the source copied into bm1.
                    Return bm1
                End If
                System.Windows.Forms.Application.DoEvents()
            Next 'Y
            ' Both passes share the progress bar. For a width of 100, the first pass ends at
            ' 49\2+1 = 50 and the second ends at 49\2+50 = 99.
            If ProgressBar_Flg = True Then Form処理進行表示.ProgressBar1.Value = x \ 2 + 1
        Next 'X

        For x = 0 To bm.Width - 1
            For y = 0 To bm.Height - 1
                ' Same test as the first pass but against the pixel above, so the first row is
                ' always white.
                If y = 0 Then
                    pixel_color_info = Color.White
                Else
                    pixel_color_info = bm.GetPixel(x, y)
                    pxColor0 = bm.GetPixel(x, y - 1)
                    For i As Integer = 0 To 2
                        Dim z As Integer = 0
                        Dim t As Integer = 0
                        Select Case i
                            Case 0
                                z = pixel_color_info.R
                                t = pxColor0.R
                            Case 1
                                z = pixel_color_info.G
                                t = pxColor0.G
                            Case 2
                                z = pixel_color_info.B
                                t = pxColor0.B
                        End Select
                        '差の絶対値が　shikiiti を超えていたら黒色にする
                        If System.Math.Abs(z - t) > shikiiti Then
                            pixel_color_info = Color.Black
                            GoTo mp4
                        End If
                    Next 'i
                    pixel_color_info = Color.White
mp4:
                End If
                bm2.SetPixel(x, y, pixel_color_info)
                If Gazou_Syori_Cancel_Flg = True Then
                    '処理をキャンセルされた
                    bm2.Dispose()
                    ' A cancel during this pass returns the complete horizontal-edge image without
                    ' any vertical edges.
                    Return bm1
                End If
                System.Windows.Forms.Application.DoEvents()
            Next 'y
            If ProgressBar_Flg = True Then Form処理進行表示.ProgressBar1.Value = x \ 2 + bm.Width \ 2
        Next 'X
        '同時に発色したレイヤーを重ね合わせ
        Dim g1 As Graphics = Graphics.FromImage(bm1)
        'アルファ値を変更するためのImageAttributesオブジェクトを作成
        Dim ia As New System.Drawing.Imaging.ImageAttributes
        '白を透明色にする
        ia.SetColorKey(Color.White, Color.White)
        'bm2をg1にコピーして重ね合わせる
        g1.DrawImage(bm2, New Rectangle(New Point(0, 0), bm2.Size), _
                     0, 0, bm2.Width, bm2.Height, GraphicsUnit.Pixel, _
                     ia)
        ' Because white in bm2 was transparent, only its black pixels were drawn onto bm1.
        g1.Dispose()
        ia.Dispose()
        bm2.Dispose()
        System.Windows.Forms.Application.DoEvents()
        Return bm1
    End Function

#End Region '選択コードへ

End Module
