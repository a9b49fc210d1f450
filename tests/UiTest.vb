Imports System.Drawing.Imaging
Imports 画像_写真の色をいじるソフト.My

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Base of the tests: Form1 started as the program starts it (with no INI file yet), a folder for
''' pictures and output, and answers for the message boxes and dialogs the program opens.
''' </summary>
Public MustInherit Class UiTest
    Implements IDisposable

    Protected ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "parttests_" & Guid.NewGuid.ToString("N"))
    Protected ReadOnly ExeDir As String = Path.GetDirectoryName(GetType(Form1).Assembly.Location)
    Protected ReadOnly IniPath As String = Path.Combine(ExeDir, "画像・写真の色をいじるソフト.ini")
    ''' <summary>Captions of the modal windows answered so far.</summary>
    Protected ReadOnly Asked As New List(Of String)
    ''' <summary>The answer to a message box, and to any other modal window (file and folder dialogs).</summary>
    Protected BoxAnswer As DialogResult = DialogResult.Yes
    Protected DialogAnswer As DialogResult = DialogResult.Cancel
    ''' <summary>Called on every tick while the batch's progress window is shown.</summary>
    Protected WhileRunning As Action

    Private WithEvents Answerer As New Timer With {.Interval = 20}

    Protected Sub New()
        Directory.CreateDirectory(Dir)
        File.Delete(IniPath)
        Gazou_Syori_Cancel_Flg = False
        Answerer.Start()
        F1.Show()
    End Sub

    Protected ReadOnly Property F1 As Form1
        Get
            Return MyProject.Forms.Form1
        End Get
    End Property

    Protected Shared Sub Restart()
        MyProject.Forms.Form1 = Nothing
        MyProject.Forms.Form1.Show()
    End Sub

    Private Sub Answerer_Tick(sender As Object, e As EventArgs) Handles Answerer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If f.Modal Then
                Asked.Add(f.Text)
                f.DialogResult = If(TypeOf f Is Form2 OrElse f.GetType.Name = "MessageBoxForm", BoxAnswer, DialogAnswer)
            ElseIf TypeOf f Is Form処理進行表示 AndAlso f.Visible AndAlso WhileRunning IsNot Nothing Then
                WhileRunning()
            End If
        Next
    End Sub

    ''' <summary>Writes a w × h picture painted by paint, in the format its extension names.</summary>
    Protected Function Picture(name As String, w As Integer, h As Integer, paint As Func(Of Integer, Integer, Color)) As String
        Dim file As String = Path.Combine(Dir, name)
        Using bm As New Bitmap(w, h)
            For x As Integer = 0 To w - 1
                For y As Integer = 0 To h - 1
                    bm.SetPixel(x, y, paint(x, y))
                Next
            Next
            Select Case Path.GetExtension(name)
                Case ".jpg" : bm.Save(file, ImageFormat.Jpeg)
                Case ".bmp" : bm.Save(file, ImageFormat.Bmp)
                Case ".gif" : bm.Save(file, ImageFormat.Gif)
                Case Else : bm.Save(file, ImageFormat.Png)
            End Select
        End Using
        Return file
    End Function

    ''' <summary>Left half black, right half white.</summary>
    Protected Function HalfPicture(name As String, w As Integer, h As Integer) As String
        Return Picture(name, w, h, Function(x, y) If(x < w \ 2, Color.Black, Color.White))
    End Function

    ''' <summary>Lists the files and runs the batch as the 処理開始 button does, into the folder out.</summary>
    Protected Function RunBatch(ParamArray files() As String) As String
        Dim out As String = Path.Combine(Dir, "out")
        Directory.CreateDirectory(out)
        OutputPath = out
        lstHenkanFile_FileList_Add(files)
        F1.Button1.PerformClick()
        Return out
    End Function

    Protected Shared Function Outputs(folder As String) As String()
        Return Directory.GetFiles(folder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Answerer.Stop()
        MyProject.Forms.Form2 = Nothing
        MyProject.Forms.Form処理進行表示 = Nothing
        MyProject.Forms.Form1 = Nothing
        Gazou_Syori_Cancel_Flg = False
        Directory.Delete(Dir, True)
    End Sub

End Class
