Imports 画像_写真の色をいじるソフト.My
''' <summary>The batch (処理開始): confirmations, output names, formats, load modes, cancel and what follows a run.</summary>
Public Class BatchTests
    Inherits UiTest

    Private Shared Function Head(file As String, n As Integer) As String
        Return BitConverter.ToString(IO.File.ReadAllBytes(file), 0, n)
    End Function

    <Fact>
    Public Sub ConvertsTheListIntoTheOutputFolder_WithSuffixAndNumberedNames()
        ClearListAfterDo_Flg = False
        Dim a As String = Picture("a.png", 8, 8, Function(x, y) Color.FromArgb(100, 100, 100))
        Dim out As String = RunBatch(a)
        Assert.Contains("開始の確認", Asked)
        Assert.Equal({"a_convert.png"}, Outputs(out))
        Using bm As New Bitmap(Path.Combine(out, "a_convert.png"))
            Assert.Equal(Color.FromArgb(130, 70, 70), bm.GetPixel(3, 3))
        End Using

        F1.Button1.PerformClick()
        F1.Button1.PerformClick()
        Assert.Equal({"a_convert.png", "変換(1)a_convert.png", "変換(2)a_convert.png"}, Outputs(out))

        Overwrite_Flg = True
        MatubiStr_Flg = False
        F1.Button1.PerformClick()
        F1.Button1.PerformClick()
        Assert.Equal({"a.png", "a_convert.png", "変換(1)a_convert.png", "変換(2)a_convert.png"}, Outputs(out))

        ' beside the source: the source itself is not overwritten while it is loaded directly
        OutputPath_Flg = True
        F1.Button1.PerformClick()
        Assert.Contains("変換(1)a.png", Outputs(Dir))
        Assert.True(F1.Visible)
        Assert.Equal(1, F1.lstHenkanFile.Items.Count)
    End Sub

    <Fact>
    Public Sub OutputFormatFollowsTheSetting_InEveryLoadMode()
        Dim a As String = Picture("a.gif", 8, 8, Function(x, y) Color.Green)
        ClearListAfterDo_Flg = False
        Overwrite_Flg = True
        Dim out As String = RunBatch(a)
        Assert.Equal("47-49-46", Head(Path.Combine(out, "a_convert.gif"), 3))
        For Each c In {New With {.Flg = 0, .Ext = ".bmp", .Sig = "42-4D"}, New With {.Flg = 1, .Ext = ".jpg", .Sig = "FF-D8"},
                       New With {.Flg = 2, .Ext = ".gif", .Sig = "47-49"}, New With {.Flg = 3, .Ext = ".png", .Sig = "89-50"}}
            For mode As Byte = 0 To 2
                SyoriHousiki_Flg = mode
                OutExtension_Flg = c.Flg
                File.Delete(Path.Combine(out, "a_convert" & c.Ext))
                F1.Button1.PerformClick()
                Assert.Equal(c.Sig, Head(Path.Combine(out, "a_convert" & c.Ext), 2))
            Next
        Next

        Dim noisy As String = Picture("n.png", 64, 64, Function(x, y) Color.FromArgb((x * 37 + y * 91) Mod 256, (x * y) Mod 256, (x + y * 7) Mod 256))
        F1.lstHenkanFile.Items.Clear()
        lstHenkanFile_FileList_Add({noisy})
        OutExtension_Flg = 1
        Jpg_Quality_Flg = 5
        F1.Button1.PerformClick()
        Dim small As Long = New FileInfo(Path.Combine(out, "n_convert.jpg")).Length
        Jpg_Quality_Flg = 100
        F1.Button1.PerformClick()
        Assert.True(New FileInfo(Path.Combine(out, "n_convert.jpg")).Length > small * 2)
    End Sub

    <Fact>
    Public Sub NoAtTheStartOrAMissingFolderConvertsNothing()
        Dim a As String = Picture("a.png", 8, 8, Function(x, y) Color.Green)
        BoxAnswer = DialogResult.No
        Dim out As String = RunBatch(a)
        Assert.Empty(Outputs(out))
        Assert.True(F1.Visible)

        BoxAnswer = DialogResult.Yes
        OutputPath = Path.Combine(Dir, "missing")
        F1.Button1.PerformClick()
        Assert.Contains("出力先フォルダがありません", Asked)
        Assert.False(Directory.Exists(OutputPath))
        Assert.Empty(Outputs(out))
    End Sub

    <Fact>
    Public Sub CancelLeavesTheListAndLaterFilesUntouched()
        Dim files = Enumerable.Range(1, 3).Select(Function(i) Picture("p" & i & ".png", 200, 200, Function(x, y) Color.Green)).ToArray()
        WhileRunning = Sub()
                           WhileRunning = Nothing
                           Dim progress As Form処理進行表示 = MyProject.Forms.Form処理進行表示
                           progress.BeginInvoke(New Action(AddressOf progress.Button1.PerformClick))
                       End Sub
        Dim out As String = RunBatch(files)
        Assert.Contains("中止の確認", Asked)
        Assert.Empty(Outputs(out))
        Assert.Equal(3, F1.lstHenkanFile.Items.Count)
        Assert.False(Gazou_Syori_Cancel_Flg)

        F1.Button1.PerformClick()
        Assert.Equal({"p1_convert.png", "p2_convert.png", "p3_convert.png"}, Outputs(out))

        ' a per-pixel method stopped after its first pixel returns that pixel done, unlocked
        Gazou_Syori_Cancel_Flg = True
        Using bm As New Bitmap(2, 1)
            bm.SetPixel(0, 0, Color.Gray) : bm.SetPixel(1, 0, Color.Gray)
            Dim r As Bitmap = Gazou_Main_Syori(bm, False)
            Assert.Equal({Color.FromArgb(158, 98, 98).ToArgb(), Color.Gray.ToArgb()}, {r.GetPixel(0, 0).ToArgb(), r.GetPixel(1, 0).ToArgb()})
        End Using
    End Sub

    <Fact>
    Public Sub AfterARunTheListIsClearedOrTheProgramCloses()
        Dim a As String = Picture("a.png", 8, 8, Function(x, y) Color.Green)
        RunBatch(a)
        Assert.Equal(0, F1.lstHenkanFile.Items.Count)
        Assert.Equal("現在のリスト・0個", F1.Label10.Text)

        CloseSoft_Flg = True
        span_color = 99
        lstHenkanFile_FileList_Add({a})
        Dim started As Form1 = F1
        started.Button1.PerformClick()
        Assert.True(started.IsDisposed)
        Assert.Equal("99", GetIni("Data", "span_color", "", IniPath))
    End Sub

End Class
