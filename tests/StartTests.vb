Imports 画像_写真の色をいじるソフト.My
''' <summary>Start, settings, Form2 and the help menu.</summary>
Public Class StartTests
    Inherits UiTest

    <Fact>
    Public Sub FirstStartWritesDefaults_AndAChangedAmountSurvivesARestart()
        ' UiTest's constructor deletes the INI file before showing Form1, so these values can only
        ' have been written by Form1's own first start.
        Assert.Equal("30", GetIni("Data", "span_color", "", IniPath))
        Assert.Equal("_convert", GetIni("Data", "MatubiStr", "", IniPath))
        Assert.Equal("gazou_syashin_no_iro_wo_iziru_soft_2011_12_26", GetIni("TageSP", "ini_Ninsikiyou_Data", "", IniPath))
        Assert.StartsWith("画像・写真の色をいじるソフト ", F1.Text)

        F1.nudSpanColor.Value = 77
        F1.txtMatubiStr.Text = ""
        ' Exiting through the menu item is what writes the changed amount to the INI file, as the
        ' next assert checks.
        F1.終了ToolStripMenuItem.PerformClick()
        Assert.Equal("77", GetIni("Data", "span_color", "", IniPath))

        ' The shared value is reset to 30 first, so reading 77 after Restart proves it came back
        ' from the INI file.
        span_color = 30
        Restart()
        Assert.Equal(77, span_color)
        Assert.Equal(77D, F1.nudSpanColor.Value)
        ' an emptied suffix stays empty, not the default "0"
        Assert.Equal("", MatubiStr)
        Assert.Equal("", F1.txtMatubiStr.Text)
    End Sub

    ''' <summary>The steps iniFile_Output_Load takes once a file is chosen.</summary>
    Private Function LoadAsTheButtonDoes(file As String) As Boolean
        ' A file that lacks the marker key reads as "0" and is refused before anything is loaded.
        If GetIni("TageSP", "ini_Ninsikiyou_Data", "0", file) <> ini_Ninsikiyou_Data Then Return False
        ' False reads the file, while True (as in the next test) writes it; Data_Hyozi_Set_Sub
        ' then pushes the loaded values into the controls.
        INI_Save_Load(False, file)
        Data_Hyozi_Set_Sub()
        Return True
    End Function

    <Fact>
    Public Sub SavedSettingsFileLoadsBack_AndAFileWithoutTheMarkerIsRefused()
        Dim saved As String = Path.Combine(Dir, "設定.ini")
        F1.txtMatubiStr.Text = "_変換済み"
        OutputPath = Path.Combine(Dir, "出力先")
        Color_Henkan_Flg = 403
        INI_Save_Load(True, saved)

        ' The values are overwritten with others so the asserts below can only pass if loading
        ' restored them.
        MatubiStr = "x" : OutputPath = "y" : Color_Henkan_Flg = 0
        Assert.True(LoadAsTheButtonDoes(saved))
        Assert.Equal("_変換済み", MatubiStr)
        Assert.Equal("_変換済み", F1.txtMatubiStr.Text)
        Assert.Equal(Path.Combine(Dir, "出力先"), OutputPath)
        Assert.Equal(403, Color_Henkan_Flg)

        Dim foreign As String = Path.Combine(Dir, "other.ini")
        File.WriteAllText(foreign, "[Data]" & vbCrLf & "Color_Henkan_Flg=0" & vbCrLf)
        ' The file has no TageSP marker, so it is refused, and Color_Henkan_Flg keeping 403 shows
        ' nothing was read.
        Assert.False(LoadAsTheButtonDoes(foreign))
        Assert.Equal(403, Color_Henkan_Flg)
    End Sub

    <Fact>
    Public Sub Form2ChoiceChangesTheMethodAndShowsForm1Again()
        F1.Button2.PerformClick()
        Assert.False(F1.Visible)
        Dim f2 As Form2 = MyProject.Forms.Form2
        Assert.Equal("赤色をかぶせる", f2.ListBox1.SelectedItem)
        Assert.Equal(53, f2.ListBox1.Items.Count)
        f2.ListBox1.SelectedItem = "モザイク(ドット絵化)"
        f2.Button1.PerformClick()
        Assert.Equal(406, Color_Henkan_Flg)
        Assert.Contains("モザイク", F1.Label9.Text)
        Assert.True(F1.Visible)
    End Sub

    <Fact>
    Public Sub HelpMenuReportsAMissingFile()
        Dim readme As String = Path.Combine(ExeDir, "readme.txt")
        File.Move(readme, readme & ".away")
        Try
            ' The Finally block puts readme.txt back even if the click throws, so later tests
            ' still find it.
            F1.ReadmeToolStripMenuItem.PerformClick()
        Finally
            File.Move(readme & ".away", readme)
        End Try
        ' Asked holds the captions of the windows the timer answered, so this checks the message
        ' box that was shown.
        Assert.Contains("readme.txtの喪失", Asked)
        Assert.True(File.Exists(Path.Combine(ExeDir, "ご利用者様向けの説明書.txt")))
    End Sub

End Class
