' Holds the program's settings as module-wide public variables and stores them in an INI file
' through the Win32 private-profile functions. INI_Save_Load either writes every setting out or
' reads them all back. PutIni and GetIni wrap the two kernel32 calls and add folder and length
' checks. If loading finds no INI file, or any conversion fails, built-in defaults are assigned
' and then saved at once, so the variables end up usable and the file is recreated.
' Help_File_txt_Open opens a file that sits beside the executable with its associated program.
Option Explicit On

Imports System.Runtime.InteropServices

Module DataModule

    ''' <summary>
    ''' Colour-difference span. Gazou_Edge_Syori uses half of it (integer division) as the
    ''' per-channel edge threshold, so the default of 30 gives 15.
    ''' </summary>
    Public span_color As Integer

    '色変換調整用の変数☆
    '明度を変化させるためのグローバル変数
    Public Color_Henkan_Flg As Integer

    '出力先が、指定されフォルダーかどうかのフラグ
    Public OutputPath_Flg As Boolean
    Public OutputPath As String

    '出力ファイルの末尾文字に下線を入れ込む為のフラグ
    Public MatubiStr_Flg As Boolean
    Public MatubiStr As String

    '出力するファイルと同じ名前の場合に上書き保存するかどうかのフラグ
    Public Overwrite_Flg As Boolean

    '出力する拡張子を、強制する為のフラグ
    Public OutExtension_Flg As Integer

    '境界色
    Public border_Color_R As Integer
    Public border_Color_G As Integer
    Public border_Color_B As Integer

    'Jpgの時に、jpg_quality の値を指定できる
    Public Jpg_Quality_Flg As Integer

    '処理が終わったらソフト自体を閉じるかどうか判定に使うフラグ
    Public CloseSoft_Flg As Boolean

    'ドラッグ＆ドロップされた画像を処理した後にリストから削除するかどうかのフラグ
    Public ClearListAfterDo_Flg As Boolean

    '1(右端と右下)→1(右下) 、0(右端と下)→0(下)
    Public SyoriHousiki_Flg As Byte

    'Convert_txtのフォント情報
    Public Convert_txt_Font As System.Drawing.Font

    'INIファイル
    Public Const ini_FileName2 As String = "\画像・写真の色をいじるソフト.ini"
    ''' <summary>
    ''' Set on every INI_Save_Load call to either the path passed in or the executable's folder plus
    ''' ini_FileName2, which starts with a backslash so the two can be joined directly.
    ''' </summary>
    Public ini_FileName As String
    ''' <summary>
    ''' Written under section TageSP on each save.
    ''' </summary>
    Public Const ini_Ninsikiyou_Data As String = "gazou_syashin_no_iro_wo_iziru_soft_2011_12_26"

#Region "INIファイル操作に使う変数の宣言"

    'INIファイルの操作に使う外部関数

    Public Declare Auto Function WritePrivateProfileString Lib "kernel32.dll" Alias "WritePrivateProfileString" (ByVal lpAppName As String, _
            ByVal lpKeyName As String, _
            ByVal lpString As String, _
            ByVal lpFileName As String) As Boolean

    Public Declare Auto Function GetPrivateProfileString Lib "kernel32.dll" Alias "GetPrivateProfileString" (ByVal lpAppName As String, _
             ByVal lpKeyName As String, _
             ByVal lpDefault As String, _
             ByVal lpReturnedString As String, _
             ByVal nSize As Integer, _
             ByVal lpFileName As String) As Integer

#End Region 'INIファイル操作に使う変数の宣言終わり

    ''' <summary>
    ''' Upper limit on the section, key, default and file-name lengths that PutIni and GetIni
    ''' accept, and the base size of GetIni's receive buffer.
    ''' </summary>
    Private max_ini_length As Integer = 5120

    ''' <summary>
    ''' Does nothing if the target folder is missing or a name is longer than max_ini_length.
    ''' Otherwise the API creates the file or key as needed, and its Boolean result is ignored.
    ''' </summary>
    Public Sub PutIni(ByVal ApName As String, ByVal KeyName As String, ByVal Param As String, ByVal Filename As String)

        '基本的に存在することが前提だが・・・ 

        If System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(Filename)) = False Then
            Exit Sub
        End If

        If ApName.Length > max_ini_length OrElse KeyName.Length > max_ini_length OrElse Filename.Length > max_ini_length Then
            Exit Sub
        End If

        WritePrivateProfileString(ApName, KeyName, Param, Filename)

    End Sub

    ''' <summary>
    ''' Returns Defaults whenever the folder is missing, a length limit is exceeded, no terminating
    ''' null is found or an exception is caught.
    ''' </summary>
    Public Function GetIni(ByVal ApName As String, ByVal KeyName As String, ByVal Defaults As String, ByVal Filename As String) As String

        GetIni = Defaults

        Try
            If System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(Filename)) = False Then
                Exit Function
            End If

            If ApName.Length > max_ini_length OrElse KeyName.Length > max_ini_length OrElse Defaults.Length > max_ini_length OrElse Filename.Length > max_ini_length Then
                Exit Function
            End If

            Dim r As New Random
            ' The API copies the value into this space-filled string and null-terminates it. The
            ' random extra 0 to 49 characters only change the buffer size, which is passed as
            ' nSize, so the copy stays inside the buffer.
            Dim sz As String = "".PadRight(max_ini_length + r.Next(50))
            r = Nothing
            GetPrivateProfileString(ApName, KeyName, Defaults, sz, sz.Length, Filename)
            ' The test is >= 0, so a key stored with an empty value reads back as "". For
            ' example, an empty MatubiStr loads as "", not as "0".
            If sz.IndexOf(ControlChars.NullChar) >= 0 Then
                ' Everything from the first null onward is leftover padding, so only the prefix
                ' before it is the value.
                Return sz.Substring(0, sz.IndexOf(ControlChars.NullChar))
            End If
        Catch ex As Exception

        End Try
    End Function


    'INIファイルの読み込み
    Public Sub INI_Save_Load(ByVal Save_Flg As Boolean, ByVal Load_ini_FileName As String)
        ' Any runtime error below jumps to ErrorHandler, including a CInt or CBool on an edited or
        ' empty value, such as an empty span_color. ErrorHandler resets every setting to its
        ' default and rewrites the file.
        On Error GoTo ErrorHandler

        If Load_ini_FileName <> "" Then
            ini_FileName = Load_ini_FileName
        Else
            'INIファイルのパスを決定
            ini_FileName = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) & ini_FileName2
        End If

        ' Loading skips the SaveIni block. Saving runs through it and leaves at its Exit Sub.
        If Save_Flg = False Then GoTo LoadIni

SaveIni:
        'INIファイルに保存する
        'PutIni 関数を実行すると、パス、ファイルが存在しなけれがければ、PutIni関数中でINIファイルが書き込まれます。
        '書き込むデータは、偽データ防止コードの「gazou_syashin_no_iro_wo_iziru_soft_2011_12_26」
        PutIni("TageSP", "ini_Ninsikiyou_Data", ini_Ninsikiyou_Data, ini_FileName)

        'フォームBの情報
        PutIni("Data", "span_color", span_color.ToString, ini_FileName)

        '色加工のフォームの情報
        PutIni("Data", "Color_Henkan_Flg", Color_Henkan_Flg.ToString, ini_FileName)

        'formMain の情報
        PutIni("Data", "OutputPath_Flg", OutputPath_Flg.ToString, ini_FileName)
        PutIni("Data", "OutputPath", OutputPath, ini_FileName)

        PutIni("Data", "MatubiStr_Flg", MatubiStr_Flg.ToString, ini_FileName)
        PutIni("Data", "MatubiStr", MatubiStr, ini_FileName)

        PutIni("Data", "Overwrite_Flg", Overwrite_Flg.ToString, ini_FileName)

        PutIni("Data", "OutExtension_Flg", OutExtension_Flg.ToString, ini_FileName)

        PutIni("Data", "border_Color_R", border_Color_R.ToString, ini_FileName)
        PutIni("Data", "border_Color_G", border_Color_G.ToString, ini_FileName)
        PutIni("Data", "border_Color_B", border_Color_B.ToString, ini_FileName)
        PutIni("Data", "Jpg_Quality_Flg", Jpg_Quality_Flg.ToString, ini_FileName)
        PutIni("Data", "CloseSoft_Flg", CloseSoft_Flg.ToString, ini_FileName)
        PutIni("Data", "ClearListAfterDo_Flg", ClearListAfterDo_Flg.ToString, ini_FileName)
        PutIni("Data", "SyoriHousiki_Flg", SyoriHousiki_Flg.ToString, ini_FileName)

        '情報フォントの書込
        PutIni("Convert_txt_Font", "FontFamily", Convert_txt_Font.FontFamily.Name, ini_FileName)
        PutIni("Convert_txt_Font", "Size", Convert_txt_Font.Size.ToString, ini_FileName)
        'styleは、FontStyleから変換してintに直す。
        PutIni("Convert_txt_Font", "Style", CInt(Convert_txt_Font.Style), ini_FileName)
        Exit Sub

LoadIni:
        ' When the file does not exist this block is skipped and control falls into ErrorHandler,
        ' so a first run gets the defaults and a newly written INI file.
        If System.IO.File.Exists(ini_FileName) = True Then
            Dim ninsikisi As String

            ' The Integer default 0 is passed to GetIni as the string "0" because Option Strict is
            ' off here. A missing key therefore loads as 0 or False, and a missing OutputPath or
            ' MatubiStr loads as the text "0".
            ninsikisi = GetIni("Data", "span_color", 0, ini_FileName)
            span_color = CInt(ninsikisi)

            ninsikisi = GetIni("Data", "Color_Henkan_Flg", 0, ini_FileName)
            Color_Henkan_Flg = CInt(ninsikisi)

            ninsikisi = GetIni("Data", "OutputPath_Flg", 0, ini_FileName)
            OutputPath_Flg = CBool(ninsikisi)
            ninsikisi = GetIni("Data", "OutputPath", 0, ini_FileName)
            OutputPath = ninsikisi

            ninsikisi = GetIni("Data", "MatubiStr_Flg", 0, ini_FileName)
            MatubiStr_Flg = CBool(ninsikisi)
            ninsikisi = GetIni("Data", "MatubiStr", 0, ini_FileName)
            MatubiStr = ninsikisi

            ninsikisi = GetIni("Data", "Overwrite_Flg", 0, ini_FileName)
            Overwrite_Flg = CBool(ninsikisi)

            ninsikisi = GetIni("Data", "OutExtension_Flg", 0, ini_FileName)
            OutExtension_Flg = CInt(ninsikisi)

            ninsikisi = GetIni("Data", "border_Color_R", 0, ini_FileName)
            border_Color_R = CInt(ninsikisi)
            ninsikisi = GetIni("Data", "border_Color_G", 0, ini_FileName)
            border_Color_G = CInt(ninsikisi)
            ninsikisi = GetIni("Data", "border_Color_B", 0, ini_FileName)
            border_Color_B = CInt(ninsikisi)
            ninsikisi = GetIni("Data", "Jpg_Quality_Flg", 0, ini_FileName)
            Jpg_Quality_Flg = CInt(ninsikisi)

            ninsikisi = GetIni("Data", "CloseSoft_Flg", 0, ini_FileName)
            CloseSoft_Flg = CBool(ninsikisi)

            ninsikisi = GetIni("Data", "ClearListAfterDo_Flg", 0, ini_FileName)
            ClearListAfterDo_Flg = CBool(ninsikisi)

            ninsikisi = GetIni("Data", "SyoriHousiki_Flg", 0, ini_FileName)
            SyoriHousiki_Flg = CByte(ninsikisi)

            '情報フォントの読込
            Dim str_FontFamily As String = GetIni("Convert_txt_Font", "FontFamily", "ＭＳ ゴシック", ini_FileName)
            ' If the Size key is missing the font gets 4 points, and if the Style key is missing
            ' it gets a regular style.
            Dim str_single As Single = CSng(GetIni("Convert_txt_Font", "Size", 4, ini_FileName))
            Dim str_style As FontStyle = CType(GetIni("Convert_txt_Font", "Style", 0, ini_FileName), FontStyle)
            Convert_txt_Font = New Font(str_FontFamily, str_single, str_style)
            Exit Sub
        End If

ErrorHandler:
        ' Reached through an error or a missing file. After assigning the defaults it jumps back
        ' to SaveIni, so they are written out, replacing values in a file that failed to parse.
        span_color = 30
        Color_Henkan_Flg = 100

        OutputPath_Flg = False
        OutputPath = System.Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        MatubiStr_Flg = True
        MatubiStr = "_convert"
        Overwrite_Flg = False
        OutExtension_Flg = 101
        border_Color_R = Color.SteelBlue.R
        border_Color_G = Color.SteelBlue.G
        border_Color_B = Color.SteelBlue.B
        Jpg_Quality_Flg = 85
        CloseSoft_Flg = False
        ClearListAfterDo_Flg = True
        SyoriHousiki_Flg = 0

        Convert_txt_Font = New Font("ＭＳ ゴシック", 4, FontStyle.Bold)
        GoTo SaveIni
    End Sub


    'テキストファイルのオープン
    Public Sub Help_File_txt_Open(ByVal Help_FilePath As String)
        ' The name is resolved against the executable's folder, not the current directory.
        Dim HelpPath As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) & "\" & Help_FilePath
        If System.IO.File.Exists(HelpPath) = True Then
            ' The shell opens the file with its associated program. Start can return Nothing when
            ' no new process is created, which is why the handle is checked before it is disposed.
            Dim p As System.Diagnostics.Process = System.Diagnostics.Process.Start(HelpPath)
            If p IsNot Nothing Then p.Dispose()
        Else
            MessageBox.Show("残念ながら、" & Help_FilePath & "ファイルが、見つかりません。", Help_FilePath & "の喪失", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

End Module
