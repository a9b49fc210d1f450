' Main window of an image batch-conversion tool. It collects image paths in lstHenkanFile from
' drag and drop, file and folder dialogs or the command line, and its change handlers copy the
' conversion settings into shared variables such as span_color, OutputPath and OutExtension_Flg.
' Button1_Click checks the list and the output folder, hides the form, runs
' ModuleForm1_Support1.Gazou_Main_Syori_Sub and reports its result code. Settings are loaded into
' the controls on startup and from .ini files through INI_Save_Load, and are written back on close
' or on request. While settings are pushed into the controls, Openning_Flg is set so that most
' change handlers return early instead of writing half-loaded values back. Dropped folders are
' scanned on a one-shot timer tick after the drop event returns, with the list and menus disabled
' and a stop button shown.
Imports System.IO


Imports System.Security.Cryptography
Imports System.Runtime.InteropServices

Public Class Form1

    ''' <summary>
    ''' Set while settings are being loaded into the controls (Form1_Load and iniFile_Output_Load).
    ''' While it is True the guarded change handlers return at once, so a value being loaded into a
    ''' control is not copied back into the shared settings mid-load.
    ''' </summary>
    Private Openning_Flg As Boolean

#Region "メインの変換処理実行"
    ''' <summary>
    ''' Runs the whole conversion. A runtime error anywhere in this sub jumps to L_Syori_Error
    ''' inside the final Else, which shows the error box and then falls through to the clean-up
    ''' lines that close the progress form and show this form again; Keika_Time is still 0 there if
    ''' the error came before it was set.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        On Error GoTo L_Syori_Error

L_Gazou_Main_Syori_Sub:
        'On ErrorによるエラーメッセージBox(変換処理の中でエラーがあり)表示したとき、
        '再度、この地点から処理をやり直す｡
        If Me.lstHenkanFile.Items.Count <= 0 Then
            MessageBox.Show(Me.Label4.Text & "に、変換するファイルがありません。",
                            "処理ファイルがありません",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Exclamation)

            Exit Sub
        End If

        ' These folder checks apply only while OutputPath_Flg is False, that is, while
        ' chkOutputPath is unchecked.
        If (Directory.Exists(OutputPath) = False) AndAlso (OutputPath_Flg = False) Then
            MessageBox.Show("指定されている出力先フォルダ" & Environment.NewLine &
                            OutputPath & Environment.NewLine &
                            "が、存在しません。" & Environment.NewLine &
                            "再度設定してください。",
                            "出力先フォルダがありません",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Warning)

            ' A cancelled folder dialog abandons the run. A chosen folder restarts every check
            ' from L_Gazou_Main_Syori_Sub, so the loop ends only when all checks pass or the user
            ' cancels.
            If FolderBrowserDialog_Show_Sub = False Then
                Exit Sub
            End If

            GoTo L_Gazou_Main_Syori_Sub
        End If

        ' A folder whose drive DriveInfo_Check rejects goes through the same pick-and-retry path
        ' as a missing folder.
        If OutputPath_Flg = False AndAlso DriveInfo_Check(OutputPath) = False Then
            MessageBox.Show("指定されている出力先フォルダ" & Environment.NewLine &
                            OutputPath & Environment.NewLine &
                            "は、対応したフォルダ／ドライブでは、ありません。" & Environment.NewLine &
                            "再度設定してください。",
                            "書き換えができないドライブ",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Warning)

            If FolderBrowserDialog_Show_Sub = False Then
                Exit Sub
            End If

            GoTo L_Gazou_Main_Syori_Sub
        End If

        '変換処理開始と同時に、処理をキャンセルさせるフラグをOFFにする。

        If MessageBox.Show("画像の変換処理を開始します。" & Environment.NewLine & "よろしいですね？",
                            "開始の確認",
                            MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' The form stays hidden for the whole run and is shown again at the end on the finished,
        ' cancelled and error paths alike; only the CloseSoft_Flg path skips this by closing the
        ' form.
        Me.Visible = False

        ' Cleared before the run so that a cancel left over from an earlier run does not stop this
        ' one; it is cleared again at the end.
        Gazou_Syori_Cancel_Flg = False

        ' Masking with Integer.MaxValue drops the sign bit, so both readings are non-negative.
        ' Example: a start of 1000 and an end of 61500 give 60500 ms, shown as 60500 \ 1000 = 60
        ' seconds, because integer division truncates.
        Dim Time_Start As Integer = Environment.TickCount And Integer.MaxValue

        ' Result code: 0 means finished, 1 means cancelled, and any other value means an error.
        Dim Kekka_Flg As Integer = ModuleForm1_Support1.Gazou_Main_Syori_Sub

        Dim Keika_Time As Integer = Math.Abs((Environment.TickCount And Integer.MaxValue) - Time_Start)

        ' Any result except a cancel (1), including an error code returned by the routine, closes
        ' the progress form and this form without a result message. FormClosing still saves the
        ' settings.
        If CloseSoft_Flg AndAlso Kekka_Flg <> 1 Then
            Form処理進行表示.Close()
            Me.Close()

            Exit Sub
        Else
            ' The same rule applies here: after any result except a cancel, the list is cleared
            ' without the confirmation box.
            If ClearListAfterDo_Flg AndAlso Kekka_Flg <> 1 Then
                lstHenkanFile_Item_Clear(False)
            End If
        End If

        If Kekka_Flg = 0 Then
            ' DefaultDesktopOnly shows the box on the default desktop instead of tying it to this
            ' form, which is hidden at this point.
            MessageBox.Show("処理が、正常に終わりました。" & Environment.NewLine & (Keika_Time \ 1000).ToString & "秒 要しました。",
                            "完了",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information,
                            MessageBoxDefaultButton.Button1,
                             MessageBoxOptions.DefaultDesktopOnly)

        ElseIf Kekka_Flg = 1 Then
            MessageBox.Show("処理が、中止されました。" & Environment.NewLine & (Keika_Time \ 1000).ToString & "秒 要しました。",
                            "完了",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information,
                            MessageBoxDefaultButton.Button1,
                             MessageBoxOptions.DefaultDesktopOnly)

        Else
            'エラーメッセージトラップ内にて、必ず、
            'Kekka_Flg = -1を代入してからGo to L_SYORI_ERROR とすること｡
L_Syori_Error:
            ' The on-error jump lands here directly, skipping the CloseSoft_Flg and
            ' ClearListAfterDo_Flg handling above.
            MessageBox.Show("処理の途中でエラーが発生しました。" & Environment.NewLine & (Keika_Time \ 1000).ToString & "秒 要しました。",
                            "エラー発生",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Warning,
                                    MessageBoxDefaultButton.Button1,
                                    MessageBoxOptions.DefaultDesktopOnly)

        End If

        ' Clean-up shared by all three outcomes.
        Form処理進行表示.Close()
        Me.Visible = True

        Gazou_Syori_Cancel_Flg = False
    End Sub
#End Region

#Region "ドラッグアンドドロップ"
    ''' <summary>
    ''' Starts a drop. It stores the dropped paths, replaces File_Folder_Files_Ary with a new empty
    ''' list, disables the list, settings and menu, and shows the stop controls. The actual work is
    ''' left to a 10 ms one-shot timer so that this handler returns quickly. Errors are swallowed.
    ''' </summary>
    Private Sub Form1_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) _
                                                            Handles Me.DragDrop
        Try
            If File_Folder_Files_Ary IsNot Nothing Then
                File_Folder_Files_Ary.Clear()
            End If
            File_Folder_Files_Ary = Nothing

            File_Folder_Files_Ary = New ArrayList

            D_D_GetString = Nothing

            ' Cleared here so that a stop request from an earlier drop does not cancel this one.
            Folder_search_Stop_Flg = False

            D_D_GetString = CType(e.Data.GetData(DataFormats.FileDrop), String())

            Label4.Visible = False
            Label10.Visible = False
            lstHenkanFile.Enabled = False
            Panel1.Enabled = False
            TabControl1.Enabled = False
            MenuStrip1.Enabled = False
            lblFolder_search_Stop_Flg.Visible = True
            btnFolder_search_Stop_Flg.Visible = True

            ' A new Timer is created for each drop; Do_D_D_Timer_Tick_Sub disposes it on its first
            ' tick.
            D_D_Timer = New Timer
            AddHandler D_D_Timer.Tick, AddressOf Do_D_D_Timer_Tick_Sub
            D_D_Timer.Interval = 10
            D_D_Timer.Enabled = True

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Holds the paths taken from the drop. The tick handler later reuses it for the expanded path
    ''' list passed to lstHenkanFile_FileList_Add, and clears it after use.
    ''' </summary>
    Private D_D_GetString() As String

    Private D_D_Timer As Timer
    ''' <summary>
    ''' Expands the dropped paths on the UI thread and adds them to the list. Each dropped folder
    ''' goes to Folder_Files_Check. Every other path, whether a file or something that exists as
    ''' neither, is added as it is. Folder_search_Stop_Flg is checked after each dropped path.
    ''' </summary>
    Private Sub Do_D_D_Timer_Tick_Sub()
        Try
            ' Stopping and disposing the timer first makes this handler run once per drop.
            D_D_Timer.Enabled = False
            D_D_Timer.Dispose()
            D_D_Timer = Nothing

            For Each ListName In D_D_GetString
                If File.Exists(ListName) = False AndAlso Directory.Exists(ListName) Then
                    Folder_Files_Check(ListName, lblFolder_search_Stop_Flg)
                Else
                    File_Folder_Files_Ary.Add(ListName)
                End If

                If Folder_search_Stop_Flg Then
                    Exit For
                End If
            Next

            D_D_GetString = Nothing
            ' A stopped search adds nothing to the list, not even paths already collected. An
            ' empty result without a stop adds nothing and shows no message.
            If File_Folder_Files_Ary.Count > 0 AndAlso Folder_search_Stop_Flg = False Then

                D_D_GetString = CType(File_Folder_Files_Ary.ToArray(GetType(String)), String())
            Else
                If Folder_search_Stop_Flg Then
                    MessageBox.Show("検索が中止されました。",
                                "検索中止",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Information)
                End If
            End If

            If File_Folder_Files_Ary IsNot Nothing Then
                File_Folder_Files_Ary.Clear()
            End If
            File_Folder_Files_Ary = Nothing

            If D_D_GetString IsNot Nothing AndAlso D_D_GetString.Length > 0 Then
                lstHenkanFile_FileList_Add(D_D_GetString)
            End If

            D_D_GetString = Nothing

        Catch ex As Exception
        End Try

        ' These lines sit outside the Try, so the controls disabled in Form1_DragDrop are restored
        ' even after an error. The stop button is re-enabled because its click handler disables
        ' it.
        Label4.Visible = True
        Label10.Visible = True
        lstHenkanFile.Enabled = True
        Panel1.Enabled = True
        TabControl1.Enabled = True
        MenuStrip1.Enabled = True
        lblFolder_search_Stop_Flg.Visible = False
        btnFolder_search_Stop_Flg.Visible = False
        btnFolder_search_Stop_Flg.Enabled = True
    End Sub

    ''' <summary>
    ''' Shows the copy cursor only for file drops while the form is enabled. Any other data, a
    ''' disabled form (for example during a sort or a deletion), or an error gives None.
    ''' </summary>
    Private Sub Form1_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) _
                                                            Handles Me.DragEnter
        On Error GoTo L_END

        If e.Data.GetDataPresent(DataFormats.FileDrop) AndAlso Me.Enabled Then
            e.Effect = DragDropEffects.Copy
            Exit Sub
        End If

L_END:
        e.Effect = DragDropEffects.None
    End Sub
#End Region

#Region "フォームの初期化と終了処理"
    ''' <summary>
    ''' Openning_Flg stays True through the settings load, the control range setup and
    ''' Data_Hyozi_Set_Sub, so the guarded change handlers do not write back into the settings.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Openning_Flg = True

        Me.Text = Application.ProductName & " " & My.Application.Info.Version.ToString

        Call INI_Save_Load(False, "")

        Me.lstHenkanFile.Items.Clear()
        Me.bf_lstHenkanFile_SelectedIndex = -1

        Thumbnail_Image_Defalt(True)

        Me.nudSpanColor.Minimum = 1
        Me.nudSpanColor.Maximum = 255

        Me.nudJpgQuality.Minimum = 1
        Me.nudJpgQuality.Maximum = 100

        Call ModuleForm1_Support1.Data_Hyozi_Set_Sub()

        ' Element 0 of GetCommandLineArgs is the program's own path, so Length > 1 means arguments
        ' were given. The whole array, element 0 included, is passed on.
        Dim tmp_Command_Arguments() As String = Environment.GetCommandLineArgs

        If tmp_Command_Arguments IsNot Nothing AndAlso tmp_Command_Arguments.Length > 1 Then
            lstHenkanFile_FileList_Add(tmp_Command_Arguments)
        End If

        Openning_Flg = False
    End Sub

    ''' <summary>
    ''' Saves the current settings on every close, including the automatic close after a run, then
    ''' disposes the dialogs, the menu and the font.
    ''' </summary>
    Private Sub Form1_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Call INI_Save_Load(True, "")
        Call FolderBrowserDialog1.Dispose()
        Call MenuStrip1.Dispose()
        Call OpenFileDialog1.Dispose()
        Call SaveFileDialog1.Dispose()
        Call Convert_txt_Font.Dispose()
    End Sub
#End Region

#Region "画像変換設定"
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Me.Visible = False
        Form2.Show()
    End Sub

    ''' <summary>
    ''' Stores the new value, then refreshes Label3 and the thumbnail so that both reflect it.
    ''' </summary>
    Private Sub nudSpanColor_ValueChanged(sender As Object, e As System.EventArgs) Handles nudSpanColor.ValueChanged

        If Openning_Flg Then
            Exit Sub
        End If

        ' nudSpanColor's range is set to 1 to 255 in Load.
        span_color = CInt(Me.nudSpanColor.Value)
        Me.Label3.Text = ModuleForm1_Support1.Label3_Text_Str_Sub
        Call Thumbnail_Image_Defalt(False)
    End Sub
#End Region

#Region "リストの初期化と消去"
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        lstHenkanFile_Item_Clear()
    End Sub

    ''' <summary>
    ''' Button1_Click passes False to clear without asking; Button3 and the menu item use the
    ''' default and ask first. Clearing also resets the count in Label10 and the thumbnail.
    ''' </summary>
    Private Sub lstHenkanFile_Item_Clear(Optional ByVal Msgbox_Show_Flg As Boolean = True)
        If Msgbox_Show_Flg AndAlso
                            MessageBox.Show(Me.Label4.Text & "を、初期化します。いいですか？",
                             "リストクリア",
                             MessageBoxButtons.YesNo,
                             MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Me.lstHenkanFile.Items.Clear()

        Me.Label10.Text = "現在のリスト・0個"

        Thumbnail_Image_Defalt(True)
    End Sub

    ''' <summary>
    ''' Removes only the item at SelectedIndex, after a confirmation, and updates the count in
    ''' Label10. Double-click and the menu item use it; Button6_Click removes every selected item
    ''' instead.
    ''' </summary>
    Private Sub lstHenkanFile_Item_Delete()
        Dim tmp_lstFileList_selectedIndex As Integer

        tmp_lstFileList_selectedIndex = Me.lstHenkanFile.SelectedIndex

        '選択されているときのみ、試行する。
        If tmp_lstFileList_selectedIndex < 0 Then
            Exit Sub
        End If

        If MessageBox.Show(Me.lstHenkanFile.SelectedItem & System.Environment.NewLine &
                           "を、このリストから削除しますか？",
                           "項目のリストからの削除",
                           MessageBoxButtons.YesNo,
                           MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            Me.lstHenkanFile.Items.RemoveAt(tmp_lstFileList_selectedIndex)
            Me.Label10.Text = "現在のリスト・" & Me.lstHenkanFile.Items.Count.ToString & "個"
        End If

    End Sub

    Private Sub lstHenkanFile_DoubleClick(sender As Object, e As System.EventArgs) Handles lstHenkanFile.DoubleClick
        lstHenkanFile_Item_Delete()
    End Sub
#End Region

#Region "リストでの選択変更時"
    ''' <summary>
    ''' Last selection index acted on. SelectedIndexChanged compares against it to skip reloading
    ''' the same thumbnail. Load sets it to -1.
    ''' </summary>
    Private bf_lstHenkanFile_SelectedIndex As Integer

    Private Sub lstHenkanFile_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lstHenkanFile.SelectedIndexChanged
        Dim tmp_lstHenkanFile_SelectedIndex As Integer = Me.lstHenkanFile.SelectedIndex

        If Me.bf_lstHenkanFile_SelectedIndex = tmp_lstHenkanFile_SelectedIndex Then
            Exit Sub
        End If

        ' A real selection loads that file's thumbnail; no selection (-1) shows the default image.
        If tmp_lstHenkanFile_SelectedIndex >= 0 Then
            Thumbnail_Image_Get(CStr(Me.lstHenkanFile.SelectedItem))
        ElseIf tmp_lstHenkanFile_SelectedIndex = -1 Then
            Thumbnail_Image_Defalt(True)
        End If

        Me.bf_lstHenkanFile_SelectedIndex = tmp_lstHenkanFile_SelectedIndex
    End Sub
#End Region

#Region "出力先フォルダの設定"

    Private Sub chkOutputPath_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkOutputPath.CheckedChanged

        If Openning_Flg Then
            Exit Sub
        End If

        ' When True, Button1_Click skips the output-folder existence and drive checks. The path
        ' box and its browse button are disabled to match.
        OutputPath_Flg = Me.chkOutputPath.Checked

        Me.txtOutputPath.Enabled = Not OutputPath_Flg
        Me.btnOutputPath.Enabled = Not OutputPath_Flg
    End Sub

    ''' <summary>
    ''' Returns True only when the user picks a folder with OK, after storing it in OutputPath and
    ''' the text box; Button1_Click treats False as abandoning the run. The dialog opens at the
    ''' current OutputPath when it exists, otherwise at the desktop.
    ''' </summary>
    Private Function FolderBrowserDialog_Show_Sub() As Boolean
        With Me.FolderBrowserDialog1
            .Description = "ファイルを出力するフォルダを指定してください。"

            If Directory.Exists(OutputPath) Then
                .SelectedPath = OutputPath
            Else
                .SelectedPath = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
            End If

            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                OutputPath = .SelectedPath
                Me.txtOutputPath.Text = OutputPath
                Return True
            Else
                Return False
            End If
        End With
    End Function

    Private Sub btnOutputPath_Click(sender As System.Object, e As System.EventArgs) Handles btnOutputPath.Click
        FolderBrowserDialog_Show_Sub()
    End Sub
#End Region

#Region "接尾語の設定"

    Private Sub chkMatubiStr_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkMatubiStr.CheckedChanged

        If Openning_Flg Then
            Exit Sub
        End If

        MatubiStr_Flg = Me.chkMatubiStr.Checked

        Me.txtMatubiStr.Enabled = MatubiStr_Flg
    End Sub

    ''' <summary>
    ''' Blocks a typed character whenever Kinshi_Mozi_Check would change it, so rejected characters
    ''' never reach the box.
    ''' </summary>
    Private Sub txtMatubiStr_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtMatubiStr.KeyPress
        If Kinshi_Mozi_Check(e.KeyChar.ToString) <> e.KeyChar.ToString Then
            e.Handled = True
        End If
    End Sub

#Region "禁止文字の変換"
    ''' <summary>
    ''' Covers pasted text and other changes that KeyPress does not see. Writing the filtered text
    ''' back raises TextChanged again. The comparison then skips the write when filtering leaves the
    ''' text as it is, which ends the repetition.
    ''' </summary>
    Private Sub txtMatubiStr_TextChanged(sender As Object, e As System.EventArgs) Handles txtMatubiStr.TextChanged

        Dim tmp_Mozi As String = Kinshi_Mozi_Check(Me.txtMatubiStr.Text)

        MatubiStr = tmp_Mozi

        If tmp_Mozi <> Me.txtMatubiStr.Text Then
            Me.txtMatubiStr.Text = tmp_Mozi
        End If
    End Sub
#End Region

#End Region

#Region "上書き設定"
    Private Sub chkOverwrite_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkOverwrite.CheckedChanged

        If Openning_Flg Then
            Exit Sub
        End If

        Overwrite_Flg = Me.chkOverwrite.Checked
    End Sub
#End Region

#Region "終了処理"
    Private Sub 終了ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 終了ToolStripMenuItem.Click
        Me.Close()
    End Sub
#End Region

#Region "画像ファイルの追加"
    Private Sub リストに画像ファイルの追加ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles リストに画像ファイルの追加ToolStripMenuItem.Click
        Try
            ' OpenFileDialog1 is shared with iniFile_Output_Load, so Filter, Title and Multiselect
            ' are set again before each use.
            With Me.OpenFileDialog1
                .RestoreDirectory = True
                .Filter = "画像ファイル(*.bmp;*.jpg;*.gif;*.png)|*.bmp;*.jpg;*.jpeg;*.gif;*.png"
                .Title = "リストに追加する画像ファイルを選択してください"
                .Multiselect = True

                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    lstHenkanFile_FileList_Add(.FileNames)
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "出力時の拡張子設定"
    ''' <summary>
    ''' OutExtension_Flg keeps the radio choice (0 to 3) and adds 100 while chkOutExtension is
    ''' checked. For example, radio 2 gives 2, checking gives 102, and unchecking gives 2 again.
    ''' This handler has no Openning_Flg guard, and the bounds stop a repeated event from stacking:
    ''' with the flag at 102, another checked event gives 202 &gt; 199 and leaves 102.
    ''' </summary>
    Private Sub chkOutExtension_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkOutExtension.CheckedChanged
        If Me.chkOutExtension.Checked Then
            OutExtension_Flg = If((OutExtension_Flg + 100) > 199, OutExtension_Flg, OutExtension_Flg + 100)
        Else
            OutExtension_Flg = If((OutExtension_Flg - 100) < 0, OutExtension_Flg, OutExtension_Flg - 100)
        End If

        ' The radio buttons are disabled while the checkbox is checked.
        Me.rdoOutExtension0.Enabled = Not Me.chkOutExtension.Checked
        Me.rdoOutExtension1.Enabled = Not Me.chkOutExtension.Checked
        Me.rdoOutExtension2.Enabled = Not Me.chkOutExtension.Checked
        Me.rdoOutExtension3.Enabled = Not Me.chkOutExtension.Checked
    End Sub

    Private Sub rdoOutExtension0_CheckedChanged(sender As System.Object, e As System.EventArgs) _
                                                Handles rdoOutExtension0.CheckedChanged, rdoOutExtension1.CheckedChanged,
                                                            rdoOutExtension2.CheckedChanged, rdoOutExtension3.CheckedChanged
        If Openning_Flg Then
            Exit Sub
        End If

        ' While the checkbox is checked, radio changes are ignored so that the +100 added in
        ' chkOutExtension_CheckedChanged is not overwritten.
        If Me.chkOutExtension.Checked Then
            Exit Sub
        End If

        ' Select Case True takes the first radio button that is currently checked. A radio switch
        ' raises CheckedChanged on both the old and the new button, and each call writes the same
        ' value.
        Select Case True
            Case Me.rdoOutExtension0.Checked
                OutExtension_Flg = 0
            Case Me.rdoOutExtension1.Checked
                OutExtension_Flg = 1
            Case Me.rdoOutExtension2.Checked
                OutExtension_Flg = 2
            Case Me.rdoOutExtension3.Checked
                OutExtension_Flg = 3
        End Select
    End Sub
#End Region

#Region "リストの操作"
    Private Sub 選択項目の削除ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 選択項目の削除ToolStripMenuItem.Click
        lstHenkanFile_Item_Delete()
    End Sub

    Private Sub リストクリアToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles リストクリアToolStripMenuItem.Click
        lstHenkanFile_Item_Clear()
    End Sub
#End Region

#Region "設定保存類"
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        iniFile_Output_Save()
    End Sub

    ''' <summary>
    ''' Writes the current settings to a user-chosen .ini file through INI_Save_Load(True, path).
    ''' Any error ends the sub silently through L_END.
    ''' </summary>
    Private Sub iniFile_Output_Save()
        On Error GoTo L_END

        With Me.SaveFileDialog1
            .FileName = "新規設定保存ファイル"
            .Filter = "設定保存ファイル(*.ini)|*.ini"
            .Title = "設定の保存先のファイルを選択してください"
            .RestoreDirectory = True

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Call INI_Save_Load(True, .FileName)
            End If
        End With

L_END:
    End Sub

    Private Sub 現在の設定を保存するToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 現在の設定を保存するToolStripMenuItem.Click
        iniFile_Output_Save()
    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        iniFile_Output_Load()
    End Sub

    ''' <summary>
    ''' A file is loaded only if its TageSP / ini_Ninsikiyou_Data entry matches ini_Ninsikiyou_Data.
    ''' Otherwise a warning is shown and nothing changes. Errors end the sub silently.
    ''' </summary>
    Private Sub iniFile_Output_Load()
        On Error GoTo L_END

        With Me.OpenFileDialog1
            .RestoreDirectory = True
            .Filter = "設定保存ファイル(*.ini)|*.ini"
            .Title = "呼び出す設定ファイルを選択してください"
            .Multiselect = False

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                If GetIni("TageSP", "ini_Ninsikiyou_Data", "0", .FileName) = ini_Ninsikiyou_Data Then
                    ' Openning_Flg guards the load and the display refresh the same way as in
                    ' Form1_Load. It is cleared before the thumbnail is redrawn with the new
                    ' settings.
                    Openning_Flg = True
                    Call INI_Save_Load(False, .FileName)
                    Call ModuleForm1_Support1.Data_Hyozi_Set_Sub()
                    Openning_Flg = False

                    Call Thumbnail_Image_Defalt(False)
                Else
                    MessageBox.Show(.FileName & System.Environment.NewLine &
                                    "は、適切な設定ファイルではありません。",
                                    "不適切なファイル",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Warning)

                End If
            End If
        End With

L_END:
    End Sub

    Private Sub 過去の設定を呼び出すToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 過去の設定を呼び出すToolStripMenuItem.Click
        iniFile_Output_Load()
    End Sub
#End Region

    ''' <summary>
    ''' Stores the JPEG quality (1 to 100, the range set in Load) and shows it in Label8.
    ''' </summary>
    Private Sub nudJpgQuality_ValueChanged(sender As Object, e As EventArgs) Handles nudJpgQuality.ValueChanged
        If Openning_Flg Then
            Exit Sub
        End If

        Jpg_Quality_Flg = CInt(Me.nudJpgQuality.Value)
        Me.Label8.Text = "Jpg画像の保存品質" & System.Environment.NewLine & "現在：" & Jpg_Quality_Flg.ToString

    End Sub

    ''' <summary>
    ''' Read by Button1_Click: after any result except a cancel, both forms close.
    ''' </summary>
    Private Sub chkCloseSoft_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkCloseSoft.CheckedChanged
        If Openning_Flg Then
            Exit Sub
        End If

        CloseSoft_Flg = Me.chkCloseSoft.Checked
    End Sub

    Private Sub ReadmeToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ReadmeToolStripMenuItem.Click
        Help_File_txt_Open("readme.txt")
    End Sub

    Private Sub ご利用者様向けの説明書ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ご利用者様向けの説明書ToolStripMenuItem.Click
        Help_File_txt_Open("ご利用者様向けの説明書.txt")
    End Sub

    ''' <summary>
    ''' Read by Button1_Click: after any result except a cancel, the list is cleared without asking.
    ''' </summary>
    Private Sub chkClearListAfterDo_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkClearListAfterDo.CheckedChanged
        If Openning_Flg Then
            Exit Sub
        End If

        ClearListAfterDo_Flg = Me.chkClearListAfterDo.Checked
    End Sub

#Region "処理方式の設定"

    ''' <summary>
    ''' optChokusetsu gives 0 and optNonImgCheck gives 2. optStream, or no option checked, gives 1.
    ''' </summary>
    Private Sub optStream_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optStream.CheckedChanged, optChokusetsu.CheckedChanged, optNonImgCheck.CheckedChanged
        If Openning_Flg Then
            Exit Sub
        End If

        Select Case True
            Case Me.optChokusetsu.Checked
                SyoriHousiki_Flg = 0
            Case Me.optNonImgCheck.Checked
                SyoriHousiki_Flg = 2
            Case Else
                SyoriHousiki_Flg = 1
        End Select

    End Sub
#End Region


    ''' <summary>
    ''' Handles all three sort menu items; sender.Text is read late-bound for the prompt. Lists with
    ''' 0 or 1 items are left alone.
    ''' </summary>
    Private Sub 昇順ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 昇順ToolStripMenuItem.Click, 降順ToolStripMenuItem.Click, 数値順ToolStripMenuItem.Click
        If Me.lstHenkanFile.Items.Count <= 1 OrElse _
                        MessageBox.Show("リストを" & sender.Text & "に並び替えますか？",
                        sender.Text,
                        MessageBoxButtons.YesNo,
                        MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' The form is disabled while the list is rebuilt, and DoEvents lets it repaint as disabled
        ' first.
        Me.Enabled = False
        Application.DoEvents()

        If sender.Equals(昇順ToolStripMenuItem) OrElse sender.Equals(降順ToolStripMenuItem) Then
            ' ArrayList.Adapter wraps the list box's item collection so it can be sorted in place
            ' with the default comparer. Descending order is that sort reversed.
            ArrayList.Adapter(Me.lstHenkanFile.Items).Sort()

            If sender.Equals(降順ToolStripMenuItem) Then
                ArrayList.Adapter(Me.lstHenkanFile.Items).Reverse()
            End If
        ElseIf sender.Equals(数値順ToolStripMenuItem) Then
            ' Sorts by string length first, then alphabetically within each length, so names that
            ' differ only in number width come out in numeric order. Example: img10.png, img2.png
            ' and img1.png have lengths 9, 8 and 8. After Array.Sort they group as (img2, img1)
            ' and (img10), and sorting each group gives img1.png, img2.png, img10.png. Array.Sort
            ' does not keep the order of equal keys, so each group is sorted again.
            Dim tmp_Length_Ary(Me.lstHenkanFile.Items.Count - 1) As Integer

            Dim tmp_Item_ary(Me.lstHenkanFile.Items.Count - 1) As String

            For I As Integer = 0 To tmp_Length_Ary.Length - 1
                tmp_Length_Ary(I) = CInt(Me.lstHenkanFile.Items.Item(I).Length)
                tmp_Item_ary(I) = CStr(Me.lstHenkanFile.Items.Item(I))
            Next

            Array.Sort(tmp_Length_Ary, tmp_Item_ary)

            Me.lstHenkanFile.Items.Clear()

            Me.lstHenkanFile.BeginUpdate()

            ' Count > 1 is guaranteed above, so element 0 exists. tmp_Sort_List is a scratch
            ' ListBox, never placed on the form, that holds one length group at a time. Each group
            ' is sorted and appended when the length changes, and the last group is appended after
            ' the loop.
            Dim tmp_length_pre As Integer = tmp_Item_ary(0).Length
            Dim tmp_Sort_List As New ListBox

            For Each tmp_Str In tmp_Item_ary
                If tmp_Str.Length <> tmp_length_pre Then
                    ArrayList.Adapter(tmp_Sort_List.Items).Sort()
                    Me.lstHenkanFile.Items.AddRange(tmp_Sort_List.Items)
                    tmp_Sort_List.Items.Clear()
                    tmp_length_pre = tmp_Str.Length
                End If

                tmp_Sort_List.Items.Add(tmp_Str)
            Next
            ArrayList.Adapter(tmp_Sort_List.Items).Sort()
            Me.lstHenkanFile.Items.AddRange(tmp_Sort_List.Items)
            Call tmp_Sort_List.Dispose()
            Me.lstHenkanFile.EndUpdate()
        End If

        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Only sets Folder_search_Stop_Flg, which the drop scan reads. The button is disabled here and
    ''' re-enabled when the scan finishes.
    ''' </summary>
    Private Sub btnFolder_search_Stop_Flg_Click(sender As System.Object, e As System.EventArgs) Handles btnFolder_search_Stop_Flg.Click
        If MessageBox.Show("ファイルの検索を中止しますか？",
                           "検索中止の確認",
                           MessageBoxButtons.YesNo,
                           MessageBoxIcon.Question) = DialogResult.Yes Then

            Me.btnFolder_search_Stop_Flg.Enabled = False
            Folder_search_Stop_Flg = True
        End If
    End Sub

    ''' <summary>
    ''' Removes every selected item. The selection is copied first because removing items changes
    ''' SelectedItems. An empty selection does nothing after the prompt.
    ''' </summary>
    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        If MessageBox.Show("選択項目を削除しますか？",
                        "消去確認",
                        MessageBoxButtons.YesNo,
                        MessageBoxIcon.Question,
                        MessageBoxDefaultButton.Button1,
                        MessageBoxOptions.DefaultDesktopOnly) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim tmp_Delete_Ary As New ArrayList
        tmp_Delete_Ary.AddRange(lstHenkanFile.SelectedItems)

        If tmp_Delete_Ary.Count <= 0 Then
            Exit Sub
        End If

        Me.Enabled = False

        Call lstHenkanFile.SuspendLayout()

        For R_F = tmp_Delete_Ary.Count - 1 To 0 Step -1
            Call lstHenkanFile.Items.Remove(tmp_Delete_Ary.Item(R_F))
        Next

        Call lstHenkanFile.ResumeLayout()

        Me.Enabled = True

        Me.Label10.Text = "現在のリスト・" & Me.lstHenkanFile.Items.Count.ToString & "個"

        ' If items remain but nothing is selected, the first item is selected. This raises
        ' SelectedIndexChanged, which loads its thumbnail unless index 0 was the last one handled.
        If Me.lstHenkanFile.Items.Count > 0 And Me.lstHenkanFile.SelectedIndex = -1 Then
            Me.lstHenkanFile.SelectedIndex = 0
            Thumbnail_Image_Defalt(False)
        End If

    End Sub

    ''' <summary>
    ''' Adds every file directly inside the chosen folder to the list, with any extension and
    ''' without subfolders. The dialog starts at the folder of the last list item when that folder
    ''' still exists. The Using block disposes the dialog on both exits.
    ''' </summary>
    Private Sub フォルダ内の画像を選択ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles フォルダ内の画像を選択ToolStripMenuItem.Click
        Using obj_File_Dir = New FolderBrowserDialog
            With obj_File_Dir
                .Description = "画像一覧を作成するフォルダを指定してください。"

                If Me.lstHenkanFile.Items.Count > 0 Then
                    Dim tmp_Path As String = System.IO.Path.GetDirectoryName(CStr(Me.lstHenkanFile.Items(Me.lstHenkanFile.Items.Count - 1)))
                    If Directory.Exists(tmp_Path) Then
                        obj_File_Dir.SelectedPath = tmp_Path
                    End If
                End If

                .ShowNewFolderButton = False

                If .ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                Else
                    Exit Sub
                End If

                lstHenkanFile_FileList_Add(System.IO.Directory.GetFiles(.SelectedPath))
            End With
        End Using
    End Sub
End Class
