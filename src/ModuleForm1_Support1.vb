''' <summary>
''' Fills the conversion list, runs the batch conversion over it, and copies the shared settings
''' onto Form1's controls. lstHenkanFile_FileList_Add puts dropped or chosen image paths into
''' Form1.lstHenkanFile without exact duplicates. Gazou_Main_Syori_Sub then walks that list in
''' order: it loads each file in the way SyoriHousiki_Flg selects, passes it to Gazou_Main_Syori,
''' and saves the result under a name built from the output settings. Data_Hyozi_Set_Sub pulls the
''' settings into range and mirrors them on the form, and both it and nudSpanColor_Visible_Control
''' read Color_Henkan_Flg.
''' </summary>
Module ModuleForm1_Support1
    ''' <summary>
    ''' Caption prefix for the progress form; the done and total counts are appended in parentheses,
    ''' giving for example the prefix followed by "(3/10)".
    ''' </summary>
    Public Shinko_Hyogi_Form_text As String = "変換処理　進行中... "
    ''' <summary>
    ''' Any runtime error jumps to L1 at the end, so adding stops at the first failure and no
    ''' message is shown.
    ''' </summary>
    Public Sub lstHenkanFile_FileList_Add(ByVal AddFileName() As String)
        On Error GoTo L1
        Dim AddCnt As Long
        ' Upper loop index, so an array of three paths runs the loop over 0 to 2.
        AddCnt = AddFileName.Length - 1

        ' A single dropped path that is a folder is swapped for the files directly inside it,
        ' because GetFiles does not recurse. With two or more paths, folders fall out later
        ' because only existing files pass the loop.
        If AddFileName.Length = 1 Then
            'ディレクトリのフルパス名の取得
            If System.IO.Directory.Exists( _
            AddFileName(0)) = True Then

                'ディレクトリのドロップ
                Dim Dir_Name As String = AddFileName(0)

                'ディレクトリ内のファイル名属を取得する
                AddFileName = Nothing
                AddFileName = System.IO.Directory.GetFiles(Dir_Name)
                ' The bound is recomputed for the folder's file array; an empty folder gives -1
                ' and the loop runs zero times.
                AddCnt = AddFileName.Length - 1
            End If
        End If

        'ウィンドウの再描画を止める
        Form1.lstHenkanFile.BeginUpdate()

        For i As Integer = 0 To AddCnt
            Dim AddFileName_Str As String = AddFileName(i)
            ' Only existing files pass, and then only those whose lowercased extension is one of
            ' the five image types, so "A.JPG" is added and a ".txt" file is not.
            If System.IO.File.Exists(AddFileName_Str) Then
                '拡張子を取得
                Dim extension As String = System.IO.Path.GetExtension(AddFileName_Str)
                'すべて小文字に変換
                extension = extension.ToLower()
                Select Case extension
                    Case ".jpg", ".jpeg", ".bmp", ".gif", ".png"
                        If Form1.lstHenkanFile.Items.Count > 0 Then
                            ' Linear duplicate scan against every current item using an exact
                            ' string match.
                            For j As Integer = 0 To Form1.lstHenkanFile.Items.Count - 1
                                If AddFileName_Str = Form1.lstHenkanFile.Items(j) Then
                                    ' Jumps to L0 at the end of the loop body to skip the Add,
                                    ' which works like Continue For.
                                    GoTo L0
                                End If
                            Next
                        End If
                        Form1.lstHenkanFile.Items.Add(AddFileName_Str)
                End Select
            End If
L0:
        Next
        'ウィンドウの再描画を再開する
        Form1.lstHenkanFile.EndUpdate()

        Form1.Label10.Text = "現在のリスト・" & Form1.lstHenkanFile.Items.Count.ToString & "個"
        ' Only when nothing is selected is the first item selected and
        ' Thumbnail_Image_Defalt(False) called; an existing selection is left as it is.
        If Form1.lstHenkanFile.Items.Count > 0 And Form1.lstHenkanFile.SelectedIndex = -1 Then
            Form1.lstHenkanFile.SelectedIndex = 0
            Thumbnail_Image_Defalt(False)
        End If
' Error target, also reached by normal flow after the steps above.
L1:
    End Sub
    ''' <summary>
    ''' Every list entry is processed in order. A path that no longer exists is skipped but still
    ''' advances the progress bar. An exception while loading an image is rethrown to the caller,
    ''' and no return code is produced for it.
    ''' </summary>
    Public Function Gazou_Main_Syori_Sub() As Integer '戻り値 0:成功。　1:変換中断。　2:出力先フォルダの喪失
        Dim flCnt As Integer = Form1.lstHenkanFile.Items.Count

        Dim fs As System.IO.FileStream
        Dim img As System.Drawing.Image
        Dim Henkan_Syori_Flg As Boolean

        ' The progress form is shown before the loop, with ProgressBar2 counting files from 0 to
        ' flCnt and the caption starting at "(0/n)".
        Form処理進行表示.Show()
        Form処理進行表示.ProgressBar2.Maximum = flCnt
        Form処理進行表示.ProgressBar2.Minimum = 0
        Form処理進行表示.Text = Shinko_Hyogi_Form_text & "(" & 0.ToString & "/" & CStr(flCnt) & ")"
        For k = 0 To flCnt - 1
            Dim strFile As String = Form1.lstHenkanFile.Items.Item(k)
            If System.IO.File.Exists(strFile) Then
                ' Reset on each pass so the Catch and the later close act only on this file's
                ' stream.
                img = Nothing
                fs = Nothing
                ' Load mode 1 opens a read-sharing stream into a Bitmap. Mode 2 reads the stream
                ' with embedded color management and image-data validation both off. Any other
                ' value loads straight from the file.
                ' A file that cannot be read as an image closes its stream before the error goes on.
                Try
                    If DataModule.SyoriHousiki_Flg = 1 Then
                        fs = New System.IO.FileStream(strFile, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.Read)
                        img = New System.Drawing.Bitmap(fs)
                    ElseIf DataModule.SyoriHousiki_Flg = 2 Then
                        fs = System.IO.File.OpenRead(strFile)
                        img = Image.FromStream(fs, False, False)
                    Else
                        img = Image.FromFile(strFile)
                    End If
                Catch
                    If fs IsNot Nothing Then fs.Close()
                    Throw
                End Try

                'ロジック処理
                Dim imgOut As System.Drawing.Image '作成するイメージ用
                ' A Nothing result means nothing is written for this file, and only the source
                ' image is disposed in the final Else.
                imgOut = Gazou_Main_Syori(img, True)

                ' In stream modes 1 and 2 the stream stays open through Gazou_Main_Syori, because
                ' a GDI+ image built from a stream needs that stream while it is in use; it is
                ' closed only once imgOut exists.
                If DataModule.SyoriHousiki_Flg = 1 Or DataModule.SyoriHousiki_Flg = 2 Then
                    fs.Close()
                    fs.Dispose()
                    fs = Nothing
                End If

                ' The cancel flag is checked after each file's processing. On cancel both images
                ' are freed and 1 is returned before this file is saved, leaving the progress bars
                ' short of full.
                If Gazou_Syori_Cancel_Flg = True Then
                    img.Dispose()
                    If imgOut IsNot Nothing Then imgOut.Dispose()
                    Return 1
                End If

                If Not imgOut Is Nothing Then

                    Dim out_Path As String = ""
                    ' True saves next to the source file; False uses the shared OutputPath folder.
                    If OutputPath_Flg = True Then
                        '変換・作成ファイルの保存先フォルダの処理
                        out_Path = System.IO.Path.GetDirectoryName(strFile)
                    Else
                        out_Path = OutputPath
                    End If
                    ' A missing output folder ends the whole batch with 2 after the message, and
                    ' files already saved stay where they are.
                    If Not System.IO.Directory.Exists(out_Path) Then
                        '出力先フォルダなし。
                        MessageBox.Show("出力先フォルダ" & Environment.NewLine & out_Path & Environment.NewLine & "が、見つかりません。", "出力先フォルダの喪失", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        imgOut.Dispose()
                        img.Dispose()
                        Return 2
                    Else
                        '末尾が\でないなら付加する
                        If Not out_Path.EndsWith(System.IO.Path.DirectorySeparatorChar) Then
                            ' A trailing separator lets the file name be appended directly, so
                            ' "C:\out" becomes "C:\out\".
                            out_Path = out_Path & System.IO.Path.DirectorySeparatorChar
                        End If
                    End If
                    'ファイル名を取得する
                    Dim save_file_name As String = System.IO.Path.GetFileNameWithoutExtension(strFile)

                    '末尾文字列を付加する処理
                    If DataModule.MatubiStr_Flg = True Then
                        ' The suffix goes before the extension, so "photo" with suffix "_s" and
                        ' JPEG output gives "photo_s.jpg".
                        save_file_name = save_file_name & DataModule.MatubiStr
                    End If

                    ' The conversion mode picks the extension first: 408 gives ".ico" when
                    ' IconEX_dll_Exists is true and ".png" otherwise, 500 gives ".txt", and 501
                    ' gives ".html". Every other mode uses OutExtension_Flg.
                    If DataModule.Color_Henkan_Flg = 408 Then
                        'アイコン出力
                        If IconEX_dll_Exists() Then
                            save_file_name = save_file_name & ".ico"
                        Else
                            save_file_name = save_file_name & ".png"
                        End If
                    ElseIf DataModule.Color_Henkan_Flg = 500 Then
                        'テキスト保存
                        save_file_name = save_file_name & ".txt"
                    ElseIf DataModule.Color_Henkan_Flg = 501 Then
                        'HTML出力
                        save_file_name = save_file_name & ".html"
                    Else
                        ' A hundreds digit of 1, as in 101 or 103, keeps the source extension.
                        ' Otherwise 1 gives jpg, 2 gives gif, 3 gives png, and any other value,
                        ' including 0, gives bmp.
                        If DataModule.OutExtension_Flg \ 100 = 1 Then
                            save_file_name = save_file_name & System.IO.Path.GetExtension(strFile)
                        ElseIf DataModule.OutExtension_Flg = 1 Then
                            save_file_name = save_file_name & ".jpg"
                        ElseIf DataModule.OutExtension_Flg = 2 Then
                            save_file_name = save_file_name & ".gif"
                        ElseIf DataModule.OutExtension_Flg = 3 Then
                            save_file_name = save_file_name & ".png"
                        Else
                            save_file_name = save_file_name & ".bmp"
                        End If
                    End If

                    Dim add_num As Long = 0
                    Dim save_path As String = out_Path & save_file_name
                    Henkan_Syori_Flg = False
                    ' A numbered name is used when the target is the source itself in mode 0,
                    ' where Image.FromFile keeps the file locked, or when the target already
                    ' exists and overwrite is off.
                    If strFile.Equals(save_path) = True AndAlso DataModule.SyoriHousiki_Flg = 0 Then
                        '書込ファイル名とオリジナルファイル名が同一で直接処理の場合数値付加
                        Henkan_Syori_Flg = True
                    ElseIf System.IO.File.Exists(save_path) = True AndAlso DataModule.Overwrite_Flg = False Then
                        '書込ファイル名が既に存在し、上書きモードOFFの場合 数値付加
                        Henkan_Syori_Flg = True
                    End If
                    If Henkan_Syori_Flg = True Then
                        '同一ファイル名が存在するなら、末尾に数字を付加する。
                        Do
                            add_num = add_num + 1
                            save_path = out_Path & "変換(" & add_num.ToString & ")" & save_file_name
                        Loop Until System.IO.File.Exists(save_path) = False
                    End If

                    ' The save format follows the final path's extension, so a kept source ".jpeg"
                    ' still picks the JPEG branch and ".bmp" falls to Case Else.
                    Dim extension As String = System.IO.Path.GetExtension(save_path)
                    '拡張子をすべて小文字に変換
                    extension = extension.ToLower()
                    Select Case extension
                        Case ".jpg", ".jpeg" 'Jpgで保存
                            Dim enc_prm As New System.Drawing.Imaging.EncoderParameters(1)

                            ' Quality comes from Jpg_Quality_Flg, which Data_Hyozi_Set_Sub holds
                            ' within 1 to 100, and it is passed as the Long that the Quality
                            ' parameter takes.
                            Dim Jpg_Quality As New System.Drawing.Imaging.EncoderParameter( _
                                    System.Drawing.Imaging.Encoder.Quality, _
                                    CLng(Jpg_Quality_Flg))
                            enc_prm.Param(0) = Jpg_Quality

                            Dim jpgEncdr As System.Drawing.Imaging.ImageCodecInfo
                            jpgEncdr = Get_Jpg_EncoderInfo()
                            ' With no JPEG codec found, the image is saved with the default JPEG
                            ' settings and the quality setting is not used.
                            If jpgEncdr IsNot Nothing Then
                                imgOut.Save(save_path, jpgEncdr, enc_prm)
                            Else
                                imgOut.Save(save_path, System.Drawing.Imaging.ImageFormat.Jpeg)
                            End If
                        Case ".gif" 'GIFで保存
                            imgOut.Save(save_path, System.Drawing.Imaging.ImageFormat.Gif)
                        Case ".png" 'pngで保存
                            imgOut.Save(save_path, System.Drawing.Imaging.ImageFormat.Png)
                            'アイコン出力
                        Case ".ico"
                            Icon_Create_Sub(imgOut, save_path)
                        Case ".txt", ".html"
                            ' Text and HTML modes write the shared Convert_Output_txt rather than
                            ' the image. When that string is empty, nothing is written and control
                            ' jumps to L1 to free the images.
                            If Convert_Output_txt = "" Then
                                GoTo L1
                            End If
                            ' On .NET Framework, Encoding.Default is the system ANSI code page;
                            ' False replaces any existing file rather than appending to it.
                            Dim text_sw As New System.IO.StreamWriter(save_path, False, System.Text.Encoding.Default)
                            text_sw.WriteLine(Convert_Output_txt)
                            text_sw.Close()
                        Case Else
                            ' Under Mono the BMP is written by Direct_Bitmap_File_Create from a
                            ' Bitmap copy rather than by Image.Save.
                            If Mono_Runtime_Flg = True Then
                                Dim tmp_Bitmap As New Bitmap(imgOut)
                                Direct_Bitmap_File_Create(tmp_Bitmap, save_path)
                                tmp_Bitmap.Dispose()

                            Else
                                imgOut.Save(save_path, System.Drawing.Imaging.ImageFormat.Bmp)
                            End If
                    End Select
L1:
                    ' Both images are freed after every save branch, including the empty-text
                    ' jump.
                    imgOut.Dispose()
                    imgOut = Nothing

                    img.Dispose()
                    img = Nothing

                Else
                    img.Dispose()
                End If
            End If
            ' In mode 500 the bar and caption change only when k is a multiple of 20, that is,
            ' when k \ 20 equals k / 20 (for example k = 0, 20, 40). Every other mode updates
            ' after each file.
            If Not (Color_Henkan_Flg = 500 AndAlso (k \ 20) <> (k / 20)) Then
                Form処理進行表示.ProgressBar2.Value = k + 1
                Form処理進行表示.Text = Shinko_Hyogi_Form_text & "(" & (k + 1).ToString & "/" & CStr(flCnt) & ")"
            End If
        Next
        ' Both bars are set to full once the loop finishes; ProgressBar1 is not touched anywhere
        ' else in this function.
        Form処理進行表示.ProgressBar1.Value = Form処理進行表示.ProgressBar1.Maximum
        Form処理進行表示.ProgressBar2.Value = Form処理進行表示.ProgressBar2.Maximum
        Return 0
    End Function
    ''' <summary>
    ''' Returns the first installed encoder whose FormatID is the JPEG GUID, or Nothing when there
    ''' is none, which makes the caller fall back to ImageFormat.Jpeg.
    ''' </summary>
    Public Function Get_Jpg_EncoderInfo() As System.Drawing.Imaging.ImageCodecInfo
        ' ImageCodecInfo の配列を取得 

        Dim encs() As System.Drawing.Imaging.ImageCodecInfo = System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders()
        For Each enc As System.Drawing.Imaging.ImageCodecInfo In encs
            ' Jpeg を探す 
            If enc.FormatID = System.Drawing.Imaging.ImageFormat.Jpeg.Guid Then Return enc
        Next

        Return Nothing

    End Function
    ''' <summary>
    ''' Writes the current mode name into Label9, in a shorter one-line form under Mono, and then
    ''' decides from Color_Henkan_Flg whether the amount spinner and its label are shown.
    ''' </summary>
    Public Sub nudSpanColor_Visible_Control()
        '画像の色を変える処理で使用する設定の表示
        If Mono_Runtime_Flg = True Then
            Form1.Label9.Text = "変換設定:" & Color_Henkan_Flg_Str_Sub(Color_Henkan_Flg)
        Else
            Form1.Label9.Text = "現在の画像変換方法設定" & Environment.NewLine & "・" & Color_Henkan_Flg_Str_Sub(Color_Henkan_Flg)
        End If
        'nudSpanColor表示コントロール
        Form1.Label3.Text = Label3_Text_Str_Sub()
        ' Modes are grouped by hundreds: 0xx swaps and 3xx two-tone modes hide the amount, 1xx and
        ' 2xx show it, and 4xx and 5xx are decided code by code, so 403 hides it and 407 shows it.
        If Color_Henkan_Flg \ 100 = 0 Or Color_Henkan_Flg \ 100 = 3 Then
            Form1.nudSpanColor.Visible = False
            Form1.Label3.Visible = False
        ElseIf Color_Henkan_Flg \ 100 = 1 Or Color_Henkan_Flg \ 100 = 2 Then
            Form1.nudSpanColor.Visible = True
            Form1.Label3.Visible = True
        Else
            If Color_Henkan_Flg = 400 Or Color_Henkan_Flg = 403 Or Color_Henkan_Flg = 404 Or Color_Henkan_Flg = 405 Or Color_Henkan_Flg = 408 Or Color_Henkan_Flg = 502 Or Color_Henkan_Flg = 503 Then
                Form1.nudSpanColor.Visible = False
                Form1.Label3.Visible = False
            ElseIf Color_Henkan_Flg = 401 Or Color_Henkan_Flg = 402 Or Color_Henkan_Flg = 406 Or Color_Henkan_Flg = 407 Or Color_Henkan_Flg = 409 Then
                Form1.nudSpanColor.Visible = True
                Form1.Label3.Visible = True
            ElseIf Color_Henkan_Flg = 500 Or Color_Henkan_Flg = 501 Then
                Form1.nudSpanColor.Visible = True
                Form1.Label3.Visible = True
            Else
                ' Any code not listed above also shows the amount controls.
                Form1.nudSpanColor.Visible = True
                Form1.Label3.Visible = True
            End If
        End If

    End Sub
    Public Sub Data_Hyozi_Set_Sub()
        With Form1
            ' A span_color outside 1 to 255 falls back to 30 before it reaches nudSpanColor, so 0
            ' or 300 becomes 30.
            If span_color < 1 Or span_color > 255 Then
                span_color = 30
            End If
            .nudSpanColor.Value = span_color
            .Label3.Text = Label3_Text_Str_Sub()
            ' This call sets Label3's text again along with its visibility and the visibility of
            ' the spinner.
            nudSpanColor_Visible_Control()
            .chkOutputPath.Checked = OutputPath_Flg
            ' The output folder box and its button can be used only when output does not go next
            ' to the source.
            .txtOutputPath.Enabled = Not OutputPath_Flg
            .btnOutputPath.Enabled = Not OutputPath_Flg
            .txtOutputPath.Text = OutputPath
            .chkMatubiStr.Checked = MatubiStr_Flg
            .txtMatubiStr.Enabled = MatubiStr_Flg
            .txtMatubiStr.Text = MatubiStr
            .chkOverwrite.Checked = Overwrite_Flg

            If Mono_Runtime_Flg Then
                ' Under Mono only bmp (0) and png (3) are offered, so any other value, including
                ' 101, becomes 3, and the keep-extension box is unchecked and disabled.
                If OutExtension_Flg <> 0 And OutExtension_Flg <> 3 Then
                    OutExtension_Flg = 3
                End If
                .chkOutExtension.Checked = False
                .chkOutExtension.Enabled = False
                For extension_cnt As Integer = 0 To 3
                    ' Finds rdoOutExtension0 to 3 by name among all nested controls and takes the
                    ' first match without a check, so each of them must exist.
                    Dim SelectedButton As RadioButton = .Controls.Find("rdoOutExtension" & extension_cnt.ToString, True)(0)
                    SelectedButton.Checked = (OutExtension_Flg Mod 100 = extension_cnt)
                    SelectedButton.Enabled = extension_cnt = 0 Or extension_cnt = 3
                Next

                .nudJpgQuality.Enabled = False
                .Label8.Enabled = False
            Else
                ' Outside Mono, a hundreds digit other than 0 or 1, or a format digit above 3,
                ' resets the value to 101, so 205 or 4 becomes 101.
                If OutExtension_Flg \ 100 > 1 OrElse OutExtension_Flg \ 100 < 0 OrElse OutExtension_Flg Mod 100 > 3 Then
                    OutExtension_Flg = 101
                End If
                ' When keep-extension is checked the radio buttons are disabled, but the one
                ' matching the format digit stays checked.
                .chkOutExtension.Checked = OutExtension_Flg \ 100 = 1
                .rdoOutExtension0.Enabled = Not .chkOutExtension.Checked
                .rdoOutExtension0.Checked = (OutExtension_Flg Mod 100 = 0)
                .rdoOutExtension1.Enabled = Not .chkOutExtension.Checked
                .rdoOutExtension1.Checked = (OutExtension_Flg Mod 100 = 1)
                .rdoOutExtension2.Enabled = Not .chkOutExtension.Checked
                .rdoOutExtension2.Checked = (OutExtension_Flg Mod 100 = 2)
                .rdoOutExtension3.Enabled = Not .chkOutExtension.Checked
                .rdoOutExtension3.Checked = (OutExtension_Flg Mod 100 = 3)
            End If


            ' Each border colour channel is held to 0 to 255, so 300 becomes 255 and -5 becomes 0.
            border_Color_R = If(border_Color_R > 255, 255, border_Color_R)
            border_Color_R = If(border_Color_R < 0, 0, border_Color_R)
            border_Color_G = If(border_Color_G > 255, 255, border_Color_G)
            border_Color_G = If(border_Color_G < 0, 0, border_Color_G)
            border_Color_B = If(border_Color_B > 255, 255, border_Color_B)
            border_Color_B = If(border_Color_B < 0, 0, border_Color_B)

            ' JPEG quality outside 1 to 100 falls back to 85.
            If Jpg_Quality_Flg < 1 Or Jpg_Quality_Flg > 100 Then
                Jpg_Quality_Flg = 85
            End If
            .nudJpgQuality.Value = Jpg_Quality_Flg
            .Label8.Text = "Jpg画像の保存品質" & Environment.NewLine & "現在：" & Jpg_Quality_Flg.ToString

            .chkCloseSoft.Checked = CloseSoft_Flg
            .chkClearListAfterDo.Checked = ClearListAfterDo_Flg

            ' Exactly one load-mode option is checked for SyoriHousiki_Flg 0, 1 or 2, and any
            ' other value leaves all three unchecked.
            .optChokusetsu.Checked = SyoriHousiki_Flg = 0
            .optStream.Checked = SyoriHousiki_Flg = 1
            .optNonImgCheck.Checked = SyoriHousiki_Flg = 2

            ' Under Mono the JPEG label, the overwrite text and the hint label change, and
            ' drag-and-drop is turned off, so files can only come from the menu.
            If Mono_Runtime_Flg Then
                .Label8.Text = "jpg出力不可"
                .chkOverwrite.Text = "同名ファイルは常に上書き保存"
                .Label7.Text = "メニュー「ファイル」の「リストに画像ファイルの追加」よりファイルを選択してください。"
                .Label7.BackColor = Color.Bisque
                .Label7.Left = 103
                .AllowDrop = False
            End If
        End With
    End Sub
    ''' <summary>
    ''' Besides returning the caption, this toggles PictureBox2 and Label1 and sets the nudSpanColor
    ''' color, so calling it changes the form. In modes 500 and 501 the value is the long-side size
    ''' of the output instead of an amount.
    ''' </summary>
    Public Function Label3_Text_Str_Sub() As String
        If Color_Henkan_Flg = 500 OrElse Color_Henkan_Flg = 501 Then
            'フラグによってlabel3を変更する
            Form1.PictureBox2.Visible = False
            Form1.Label1.Visible = False
            Form1.nudSpanColor.BackColor = Color.PaleTurquoise
            Return "作成する長辺のサイズ"
        Else
            Form1.PictureBox2.Visible = True
            Form1.Label1.Visible = True
            Form1.nudSpanColor.BackColor = Color.White
            Return "変化させる量"
        End If
    End Function

    ''' <summary>
    ''' Maps a conversion mode code to its display name, and any unlisted code gets the fallback
    ''' "不明な設定".
    ''' </summary>
    Public Function Color_Henkan_Flg_Str_Sub(ByVal Color_H_F2 As Integer) As String
        '画像の色を変える方法を表示する
        Select Case Color_H_F2
            Case 0
                Return "R→B→G→R交換"
            Case 1
                Return "R→G→B→R交換"
            Case 2
                Return "R⇔B交換"
            Case 3
                Return "R⇔G交換"
            Case 4
                Return "G⇔B交換"
            Case 100
                Return "赤色をかぶせる"
            Case 101
                Return "緑色をかぶせる"
            Case 102
                Return "青色をかぶせる"
            Case 103
                Return "黄色をかぶせる"
            Case 104
                Return "桃色をかぶせる"
            Case 105
                Return "水色をかぶせる"
            Case 106
                Return "白色をかぶせる"
            Case 107
                Return "黒色をかぶせる"

            Case 200
                Return "赤みを増やす"
            Case 201
                Return "赤みを減らす"
            Case 202
                Return "緑みを増やす"
            Case 203
                Return "緑みを減らす"
            Case 204
                Return "青みを増やす"
            Case 205
                Return "青みを減らす"

            Case 206
                Return "黄色みを増やす"
            Case 207
                Return "黄色みを減らす"
            Case 208
                Return "桃色みを増やす"
            Case 209
                Return "桃色みを減らす"
            Case 210
                Return "水色みを増やす"
            Case 211
                Return "水色みを減らす"
            Case 300
                Return "白黒にする"
            Case 301
                Return "赤黒にする"
            Case 302
                Return "赤白にする"
            Case 303
                Return "緑黒にする"
            Case 304
                Return "緑白にする"
            Case 305
                Return "青黒にする"
            Case 306
                Return "青白にする"
            Case 307
                Return "黄黒にする"
            Case 308
                Return "黄白にする"
            Case 309
                Return "桃黒にする"
            Case 310
                Return "桃白にする"
            Case 311
                Return "水黒にする"
            Case 312
                Return "水白にする"
            Case 313
                Return "ナイトスコープ"
            Case 400
                Return "色の反転"
            Case 401
                Return "色を割る"
            Case 402
                Return "1ビット白黒"
            Case 403
                Return "セピア"
            Case 404
                Return "カスタム１"
            Case 405
                Return "カスタム２"
            Case 406
                Return "モザイク(ドット絵化)"
            Case 407
                Return "ぼかし"
            Case 408
                Return "アイコンサイズ化"
            Case 409
                Return "エッジ検出"
            Case 500
                Return "文字に変換"
            Case 501
                Return "HTMLに変換"
            Case 502
                Return "電子空間風１"
            Case 503
                Return "電子空間風２"
            Case Else
                Return "不明な設定"

        End Select
    End Function
    ''' <summary>
    ''' Returns True only for a fixed or removable drive type, and only if the folder can first be
    ''' listed. GetDirectories serves only to raise an exception for a missing or unreadable path,
    ''' and the Catch turns that into False.
    ''' </summary>
    Public Function DriveInfo_Check(ByVal Check_Path As String) As Boolean
        Try
            Dim dri As New System.IO.DirectoryInfo(Check_Path)

            Dim listDr As System.IO.DirectoryInfo() = dri.GetDirectories()

            Dim DI As New System.IO.DriveInfo(Check_Path)
            ' A drive type not listed here leaves the Select without a Return, so the function
            ' gives the Boolean default, False.
            Select Case DI.DriveType
                Case System.IO.DriveType.CDRom
                    Return False
                Case System.IO.DriveType.Fixed
                    Return True
                Case System.IO.DriveType.Network
                    Return False
                Case System.IO.DriveType.NoRootDirectory
                    Return False
                Case System.IO.DriveType.Ram
                    Return False
                Case System.IO.DriveType.Removable
                    Return True
                Case System.IO.DriveType.Unknown
                    Return False
            End Select
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Windows のファイル名に使えない文字 (\ / : * ? " &lt; &gt; |) を取り除いた文字列を返す。
    ''' </summary>
    Public Function Kinshi_Mozi_Check(ByVal Check_Str As String) As String
        For Each Kinshi_Mozi As Char In "\/:*?""<>|"
            ' Each forbidden character is removed wherever it appears, so "a:b?.png" becomes
            ' "ab.png".
            Check_Str = Check_Str.Replace(Kinshi_Mozi, "")
        Next
        Return Check_Str
    End Function
End Module
