Option Strict On
Option Explicit On

Namespace My

    'アプリケーションの開始: Form1 をメイン フォームにします。
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.画像_写真の色をいじるソフト.Form1
        End Sub
    End Class
End Namespace
