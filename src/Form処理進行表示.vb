' Progress window shown during image processing. Its caption comes from Shinko_Hyogi_Form_text,
' its close box is disabled, and its button asks for cancellation through a shared flag.
Option Explicit On
Option Strict On

Public Class Form処理進行表示

    Private Sub Form処理進行表示_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Shinko_Hyogi_Form_text
    End Sub


    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        <Security.Permissions.SecurityPermission(Security.Permissions.SecurityAction.Demand, Flags:=Security.Permissions.SecurityPermissionFlag.UnmanagedCode)> _
        Get
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            ' &H200 is the Win32 CS_NOCLOSE class style, which disables the title-bar close
            ' button.
            cp.ClassStyle = cp.ClassStyle Or &H200
            Return cp
        End Get
    End Property

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MessageBox.Show("処理を中止しますか？", "中止の確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' Gazou_Edge_Syori checks this flag after every pixel and returns when it is set.
            ' Disabling the button prevents a second request.
            Button1.Enabled = False
            Gazou_Syori_Cancel_Flg = True
        End If
    End Sub

End Class
