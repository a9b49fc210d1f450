<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.nudSpanColor = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.btnOutputPath = New System.Windows.Forms.Button()
        Me.txtMatubiStr = New System.Windows.Forms.TextBox()
        Me.txtOutputPath = New System.Windows.Forms.TextBox()
        Me.chkOverwrite = New System.Windows.Forms.CheckBox()
        Me.chkMatubiStr = New System.Windows.Forms.CheckBox()
        Me.chkOutputPath = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.nudJpgQuality = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.optChokusetsu = New System.Windows.Forms.RadioButton()
        Me.optNonImgCheck = New System.Windows.Forms.RadioButton()
        Me.optStream = New System.Windows.Forms.RadioButton()
        Me.chkClearListAfterDo = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.rdoOutExtension3 = New System.Windows.Forms.RadioButton()
        Me.rdoOutExtension2 = New System.Windows.Forms.RadioButton()
        Me.rdoOutExtension1 = New System.Windows.Forms.RadioButton()
        Me.rdoOutExtension0 = New System.Windows.Forms.RadioButton()
        Me.chkCloseSoft = New System.Windows.Forms.CheckBox()
        Me.chkOutExtension = New System.Windows.Forms.CheckBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lstHenkanFile = New System.Windows.Forms.ListBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ファイルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.リストに画像ファイルの追加ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.現在の設定を保存するToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.過去の設定を呼び出すToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.終了ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.リストToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.選択項目の削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.リストクリアToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.リストの並べ替えToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.昇順ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.降順ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.数値順ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ヘルプToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReadmeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ご利用者様向けの説明書ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnFolder_search_Stop_Flg = New System.Windows.Forms.Button()
        Me.lblFolder_search_Stop_Flg = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.フォルダ内の画像を選択ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.nudSpanColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.nudJpgQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(14, 23)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(155, 121)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(381, 86)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(128, 58)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "処理開始"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.NavajoWhite
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(33, 63)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(163, 36)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "画像の変換方法設定"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(26, 341)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(495, 158)
        Me.TabControl1.TabIndex = 5
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.nudSpanColor)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Button2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(487, 132)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "基本設定"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'nudSpanColor
        '
        Me.nudSpanColor.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.nudSpanColor.Location = New System.Drawing.Point(373, 52)
        Me.nudSpanColor.Name = "nudSpanColor"
        Me.nudSpanColor.Size = New System.Drawing.Size(65, 23)
        Me.nudSpanColor.TabIndex = 9
        Me.nudSpanColor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(31, 21)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(165, 39)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "変化させる量"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(245, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(122, 39)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "変化させる量"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnOutputPath)
        Me.TabPage2.Controls.Add(Me.txtMatubiStr)
        Me.TabPage2.Controls.Add(Me.txtOutputPath)
        Me.TabPage2.Controls.Add(Me.chkOverwrite)
        Me.TabPage2.Controls.Add(Me.chkMatubiStr)
        Me.TabPage2.Controls.Add(Me.chkOutputPath)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(487, 132)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "出力パス設定"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btnOutputPath
        '
        Me.btnOutputPath.Location = New System.Drawing.Point(416, 41)
        Me.btnOutputPath.Name = "btnOutputPath"
        Me.btnOutputPath.Size = New System.Drawing.Size(48, 19)
        Me.btnOutputPath.TabIndex = 2
        Me.btnOutputPath.Text = "選択"
        Me.btnOutputPath.UseVisualStyleBackColor = True
        '
        'txtMatubiStr
        '
        Me.txtMatubiStr.Location = New System.Drawing.Point(109, 98)
        Me.txtMatubiStr.MaxLength = 10
        Me.txtMatubiStr.Name = "txtMatubiStr"
        Me.txtMatubiStr.Size = New System.Drawing.Size(145, 19)
        Me.txtMatubiStr.TabIndex = 1
        '
        'txtOutputPath
        '
        Me.txtOutputPath.Location = New System.Drawing.Point(109, 41)
        Me.txtOutputPath.Name = "txtOutputPath"
        Me.txtOutputPath.ReadOnly = True
        Me.txtOutputPath.Size = New System.Drawing.Size(301, 19)
        Me.txtOutputPath.TabIndex = 1
        '
        'chkOverwrite
        '
        Me.chkOverwrite.AutoSize = True
        Me.chkOverwrite.Location = New System.Drawing.Point(295, 79)
        Me.chkOverwrite.Name = "chkOverwrite"
        Me.chkOverwrite.Size = New System.Drawing.Size(186, 28)
        Me.chkOverwrite.TabIndex = 0
        Me.chkOverwrite.Text = "同じファイル名が存在する場合は、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "常に、上書き保存する"
        Me.chkOverwrite.UseVisualStyleBackColor = True
        '
        'chkMatubiStr
        '
        Me.chkMatubiStr.AutoSize = True
        Me.chkMatubiStr.Location = New System.Drawing.Point(17, 79)
        Me.chkMatubiStr.Name = "chkMatubiStr"
        Me.chkMatubiStr.Size = New System.Drawing.Size(237, 16)
        Me.chkMatubiStr.TabIndex = 0
        Me.chkMatubiStr.Text = "出力したファイル名末尾に、文字を追加する。"
        Me.chkMatubiStr.UseVisualStyleBackColor = True
        '
        'chkOutputPath
        '
        Me.chkOutputPath.AutoSize = True
        Me.chkOutputPath.Location = New System.Drawing.Point(17, 19)
        Me.chkOutputPath.Name = "chkOutputPath"
        Me.chkOutputPath.Size = New System.Drawing.Size(184, 16)
        Me.chkOutputPath.TabIndex = 0
        Me.chkOutputPath.Text = "変換元と同じフォルダに出力する。"
        Me.chkOutputPath.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(15, 98)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 19)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "追加する文字列："
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(15, 41)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 19)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "出力先フォルダ："
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.nudJpgQuality)
        Me.TabPage3.Controls.Add(Me.GroupBox1)
        Me.TabPage3.Controls.Add(Me.chkClearListAfterDo)
        Me.TabPage3.Controls.Add(Me.Label8)
        Me.TabPage3.Controls.Add(Me.rdoOutExtension3)
        Me.TabPage3.Controls.Add(Me.rdoOutExtension2)
        Me.TabPage3.Controls.Add(Me.rdoOutExtension1)
        Me.TabPage3.Controls.Add(Me.rdoOutExtension0)
        Me.TabPage3.Controls.Add(Me.chkCloseSoft)
        Me.TabPage3.Controls.Add(Me.chkOutExtension)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(487, 132)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "出力形式設定"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'nudJpgQuality
        '
        Me.nudJpgQuality.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.nudJpgQuality.Location = New System.Drawing.Point(402, 19)
        Me.nudJpgQuality.Name = "nudJpgQuality"
        Me.nudJpgQuality.Size = New System.Drawing.Size(74, 22)
        Me.nudJpgQuality.TabIndex = 13
        Me.nudJpgQuality.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.nudJpgQuality, "保存する際のJpg画像の品質を指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "値が少ないほど荒い画像になります。")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optChokusetsu)
        Me.GroupBox1.Controls.Add(Me.optNonImgCheck)
        Me.GroupBox1.Controls.Add(Me.optStream)
        Me.GroupBox1.Location = New System.Drawing.Point(291, 77)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(185, 52)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "処理方式のルーチン"
        '
        'optChokusetsu
        '
        Me.optChokusetsu.AutoSize = True
        Me.optChokusetsu.Location = New System.Drawing.Point(12, 14)
        Me.optChokusetsu.Name = "optChokusetsu"
        Me.optChokusetsu.Size = New System.Drawing.Size(71, 16)
        Me.optChokusetsu.TabIndex = 0
        Me.optChokusetsu.Text = "直接方式"
        Me.ToolTip1.SetToolTip(Me.optChokusetsu, "直接方式は、高速ですが、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "元ファイルの上書きができません。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "元ファイルを残したままにする場合や、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ファ" &
                "イル数が多い場合に、有利です。")
        Me.optChokusetsu.UseVisualStyleBackColor = True
        '
        'optNonImgCheck
        '
        Me.optNonImgCheck.AutoSize = True
        Me.optNonImgCheck.Location = New System.Drawing.Point(12, 33)
        Me.optNonImgCheck.Name = "optNonImgCheck"
        Me.optNonImgCheck.Size = New System.Drawing.Size(83, 16)
        Me.optNonImgCheck.TabIndex = 0
        Me.optNonImgCheck.Text = "非検証方式"
        Me.ToolTip1.SetToolTip(Me.optNonImgCheck, "非検証方式は、やや低速ですが、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "画像データの検証をスキップできます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "動作が不安定になる場合があります。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "元" &
                "ファイルの上書き処理が可能です。")
        Me.optNonImgCheck.UseVisualStyleBackColor = True
        '
        'optStream
        '
        Me.optStream.AutoSize = True
        Me.optStream.Location = New System.Drawing.Point(89, 14)
        Me.optStream.Name = "optStream"
        Me.optStream.Size = New System.Drawing.Size(83, 16)
        Me.optStream.TabIndex = 0
        Me.optStream.Text = "Stream方式"
        Me.ToolTip1.SetToolTip(Me.optStream, "Stream方式は、低速ですが、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "一度ファイルをメモリ上に移すため、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "元ファイルの上書き処理が可能です。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ファイル数が少ない場合に有利です。")
        Me.optStream.UseVisualStyleBackColor = True
        '
        'chkClearListAfterDo
        '
        Me.chkClearListAfterDo.AutoSize = True
        Me.chkClearListAfterDo.Location = New System.Drawing.Point(23, 79)
        Me.chkClearListAfterDo.Name = "chkClearListAfterDo"
        Me.chkClearListAfterDo.Size = New System.Drawing.Size(177, 16)
        Me.chkClearListAfterDo.TabIndex = 11
        Me.chkClearListAfterDo.Text = "処理終了後に、リストをクリアする"
        Me.chkClearListAfterDo.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(289, 19)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(106, 12)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Jpg画像の保存品質"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rdoOutExtension3
        '
        Me.rdoOutExtension3.AutoSize = True
        Me.rdoOutExtension3.Location = New System.Drawing.Point(188, 40)
        Me.rdoOutExtension3.Name = "rdoOutExtension3"
        Me.rdoOutExtension3.Size = New System.Drawing.Size(41, 16)
        Me.rdoOutExtension3.TabIndex = 2
        Me.rdoOutExtension3.TabStop = True
        Me.rdoOutExtension3.Text = "png"
        Me.rdoOutExtension3.UseVisualStyleBackColor = True
        '
        'rdoOutExtension2
        '
        Me.rdoOutExtension2.AutoSize = True
        Me.rdoOutExtension2.Location = New System.Drawing.Point(137, 40)
        Me.rdoOutExtension2.Name = "rdoOutExtension2"
        Me.rdoOutExtension2.Size = New System.Drawing.Size(36, 16)
        Me.rdoOutExtension2.TabIndex = 2
        Me.rdoOutExtension2.TabStop = True
        Me.rdoOutExtension2.Text = "gif"
        Me.rdoOutExtension2.UseVisualStyleBackColor = True
        '
        'rdoOutExtension1
        '
        Me.rdoOutExtension1.AutoSize = True
        Me.rdoOutExtension1.Location = New System.Drawing.Point(82, 40)
        Me.rdoOutExtension1.Name = "rdoOutExtension1"
        Me.rdoOutExtension1.Size = New System.Drawing.Size(38, 16)
        Me.rdoOutExtension1.TabIndex = 2
        Me.rdoOutExtension1.TabStop = True
        Me.rdoOutExtension1.Text = "jpg"
        Me.rdoOutExtension1.UseVisualStyleBackColor = True
        '
        'rdoOutExtension0
        '
        Me.rdoOutExtension0.AutoSize = True
        Me.rdoOutExtension0.Location = New System.Drawing.Point(23, 40)
        Me.rdoOutExtension0.Name = "rdoOutExtension0"
        Me.rdoOutExtension0.Size = New System.Drawing.Size(44, 16)
        Me.rdoOutExtension0.TabIndex = 2
        Me.rdoOutExtension0.TabStop = True
        Me.rdoOutExtension0.Text = "bmp"
        Me.rdoOutExtension0.UseVisualStyleBackColor = True
        '
        'chkCloseSoft
        '
        Me.chkCloseSoft.AutoSize = True
        Me.chkCloseSoft.Location = New System.Drawing.Point(23, 100)
        Me.chkCloseSoft.Name = "chkCloseSoft"
        Me.chkCloseSoft.Size = New System.Drawing.Size(203, 16)
        Me.chkCloseSoft.TabIndex = 1
        Me.chkCloseSoft.Text = "処理終了後に、このプログラムを閉じる"
        Me.chkCloseSoft.UseVisualStyleBackColor = True
        '
        'chkOutExtension
        '
        Me.chkOutExtension.AutoSize = True
        Me.chkOutExtension.Location = New System.Drawing.Point(23, 19)
        Me.chkOutExtension.Name = "chkOutExtension"
        Me.chkOutExtension.Size = New System.Drawing.Size(174, 16)
        Me.chkOutExtension.TabIndex = 1
        Me.chkOutExtension.Text = "変換元と同じ形式で出力する。"
        Me.chkOutExtension.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Button5)
        Me.TabPage4.Controls.Add(Me.Button4)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(487, 132)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "設定保存"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(135, 64)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(208, 23)
        Me.Button5.TabIndex = 0
        Me.Button5.Text = "過去の設定を呼び出す"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(135, 35)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(208, 23)
        Me.Button4.TabIndex = 0
        Me.Button4.Text = "現在の設定を保存する"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Location = New System.Drawing.Point(206, 23)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(155, 121)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(179, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(21, 121)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "→"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(157, 14)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "プレビュー"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lstHenkanFile
        '
        Me.lstHenkanFile.BackColor = System.Drawing.Color.White
        Me.lstHenkanFile.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstHenkanFile.ForeColor = System.Drawing.Color.Black
        Me.lstHenkanFile.FormattingEnabled = True
        Me.lstHenkanFile.HorizontalScrollbar = True
        Me.lstHenkanFile.ItemHeight = 11
        Me.lstHenkanFile.Location = New System.Drawing.Point(26, 55)
        Me.lstHenkanFile.Name = "lstHenkanFile"
        Me.lstHenkanFile.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstHenkanFile.Size = New System.Drawing.Size(495, 125)
        Me.lstHenkanFile.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(24, 34)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(157, 19)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "変換対象ファイル・リスト"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button3.Location = New System.Drawing.Point(381, 5)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(128, 23)
        Me.Button3.TabIndex = 8
        Me.Button3.Text = "リストクリア"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.MintCream
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(133, 111)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(237, 12)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "※変換したい画像ファイルを、ドロップしてください。"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label7.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルToolStripMenuItem, Me.リストToolStripMenuItem, Me.ヘルプToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(547, 31)
        Me.MenuStrip1.TabIndex = 9
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ファイルToolStripMenuItem
        '
        Me.ファイルToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.リストに画像ファイルの追加ToolStripMenuItem, Me.フォルダ内の画像を選択ToolStripMenuItem, Me.ToolStripMenuItem1, Me.現在の設定を保存するToolStripMenuItem, Me.過去の設定を呼び出すToolStripMenuItem, Me.ToolStripMenuItem2, Me.終了ToolStripMenuItem})
        Me.ファイルToolStripMenuItem.Name = "ファイルToolStripMenuItem"
        Me.ファイルToolStripMenuItem.Size = New System.Drawing.Size(82, 27)
        Me.ファイルToolStripMenuItem.Text = "ファイル"
        '
        'リストに画像ファイルの追加ToolStripMenuItem
        '
        Me.リストに画像ファイルの追加ToolStripMenuItem.Name = "リストに画像ファイルの追加ToolStripMenuItem"
        Me.リストに画像ファイルの追加ToolStripMenuItem.Size = New System.Drawing.Size(275, 28)
        Me.リストに画像ファイルの追加ToolStripMenuItem.Text = "リストに画像ファイルの追加"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(272, 6)
        '
        '現在の設定を保存するToolStripMenuItem
        '
        Me.現在の設定を保存するToolStripMenuItem.Name = "現在の設定を保存するToolStripMenuItem"
        Me.現在の設定を保存するToolStripMenuItem.Size = New System.Drawing.Size(275, 28)
        Me.現在の設定を保存するToolStripMenuItem.Text = "現在の設定を保存する"
        '
        '過去の設定を呼び出すToolStripMenuItem
        '
        Me.過去の設定を呼び出すToolStripMenuItem.Name = "過去の設定を呼び出すToolStripMenuItem"
        Me.過去の設定を呼び出すToolStripMenuItem.Size = New System.Drawing.Size(275, 28)
        Me.過去の設定を呼び出すToolStripMenuItem.Text = "過去の設定を呼び出す"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(272, 6)
        '
        '終了ToolStripMenuItem
        '
        Me.終了ToolStripMenuItem.Name = "終了ToolStripMenuItem"
        Me.終了ToolStripMenuItem.Size = New System.Drawing.Size(275, 28)
        Me.終了ToolStripMenuItem.Text = "終了"
        '
        'リストToolStripMenuItem
        '
        Me.リストToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.選択項目の削除ToolStripMenuItem, Me.リストクリアToolStripMenuItem, Me.リストの並べ替えToolStripMenuItem})
        Me.リストToolStripMenuItem.Name = "リストToolStripMenuItem"
        Me.リストToolStripMenuItem.Size = New System.Drawing.Size(67, 27)
        Me.リストToolStripMenuItem.Text = "リスト"
        '
        '選択項目の削除ToolStripMenuItem
        '
        Me.選択項目の削除ToolStripMenuItem.Name = "選択項目の削除ToolStripMenuItem"
        Me.選択項目の削除ToolStripMenuItem.Size = New System.Drawing.Size(200, 28)
        Me.選択項目の削除ToolStripMenuItem.Text = "選択項目の削除"
        '
        'リストクリアToolStripMenuItem
        '
        Me.リストクリアToolStripMenuItem.Name = "リストクリアToolStripMenuItem"
        Me.リストクリアToolStripMenuItem.Size = New System.Drawing.Size(200, 28)
        Me.リストクリアToolStripMenuItem.Text = "リストクリア"
        '
        'リストの並べ替えToolStripMenuItem
        '
        Me.リストの並べ替えToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.昇順ToolStripMenuItem, Me.降順ToolStripMenuItem, Me.数値順ToolStripMenuItem})
        Me.リストの並べ替えToolStripMenuItem.Name = "リストの並べ替えToolStripMenuItem"
        Me.リストの並べ替えToolStripMenuItem.Size = New System.Drawing.Size(200, 28)
        Me.リストの並べ替えToolStripMenuItem.Text = "リストの並べ替え"
        '
        '昇順ToolStripMenuItem
        '
        Me.昇順ToolStripMenuItem.Name = "昇順ToolStripMenuItem"
        Me.昇順ToolStripMenuItem.Size = New System.Drawing.Size(230, 28)
        Me.昇順ToolStripMenuItem.Text = "昇順"
        '
        '降順ToolStripMenuItem
        '
        Me.降順ToolStripMenuItem.Name = "降順ToolStripMenuItem"
        Me.降順ToolStripMenuItem.Size = New System.Drawing.Size(230, 28)
        Me.降順ToolStripMenuItem.Text = "降順"
        '
        '数値順ToolStripMenuItem
        '
        Me.数値順ToolStripMenuItem.Name = "数値順ToolStripMenuItem"
        Me.数値順ToolStripMenuItem.Size = New System.Drawing.Size(230, 28)
        Me.数値順ToolStripMenuItem.Text = "数値順（文字列長順）"
        '
        'ヘルプToolStripMenuItem
        '
        Me.ヘルプToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReadmeToolStripMenuItem, Me.ご利用者様向けの説明書ToolStripMenuItem})
        Me.ヘルプToolStripMenuItem.Name = "ヘルプToolStripMenuItem"
        Me.ヘルプToolStripMenuItem.Size = New System.Drawing.Size(67, 27)
        Me.ヘルプToolStripMenuItem.Text = "ヘルプ"
        '
        'ReadmeToolStripMenuItem
        '
        Me.ReadmeToolStripMenuItem.Name = "ReadmeToolStripMenuItem"
        Me.ReadmeToolStripMenuItem.Size = New System.Drawing.Size(245, 28)
        Me.ReadmeToolStripMenuItem.Text = "readme"
        '
        'ご利用者様向けの説明書ToolStripMenuItem
        '
        Me.ご利用者様向けの説明書ToolStripMenuItem.Name = "ご利用者様向けの説明書ToolStripMenuItem"
        Me.ご利用者様向けの説明書ToolStripMenuItem.Size = New System.Drawing.Size(245, 28)
        Me.ご利用者様向けの説明書ToolStripMenuItem.Text = "ご利用者様向けの説明書"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(364, 34)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(157, 19)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "現在のリスト・0個"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnFolder_search_Stop_Flg
        '
        Me.btnFolder_search_Stop_Flg.BackColor = System.Drawing.Color.LightGreen
        Me.btnFolder_search_Stop_Flg.Location = New System.Drawing.Point(438, 28)
        Me.btnFolder_search_Stop_Flg.Name = "btnFolder_search_Stop_Flg"
        Me.btnFolder_search_Stop_Flg.Size = New System.Drawing.Size(79, 25)
        Me.btnFolder_search_Stop_Flg.TabIndex = 13
        Me.btnFolder_search_Stop_Flg.Text = "検索中止"
        Me.btnFolder_search_Stop_Flg.UseVisualStyleBackColor = False
        Me.btnFolder_search_Stop_Flg.Visible = False
        '
        'lblFolder_search_Stop_Flg
        '
        Me.lblFolder_search_Stop_Flg.AutoSize = True
        Me.lblFolder_search_Stop_Flg.BackColor = System.Drawing.Color.MintCream
        Me.lblFolder_search_Stop_Flg.ForeColor = System.Drawing.Color.Black
        Me.lblFolder_search_Stop_Flg.Location = New System.Drawing.Point(28, 34)
        Me.lblFolder_search_Stop_Flg.Name = "lblFolder_search_Stop_Flg"
        Me.lblFolder_search_Stop_Flg.Size = New System.Drawing.Size(237, 12)
        Me.lblFolder_search_Stop_Flg.TabIndex = 6
        Me.lblFolder_search_Stop_Flg.Text = "※変換したい画像ファイルを、ドロップしてください。"
        Me.lblFolder_search_Stop_Flg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblFolder_search_Stop_Flg.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button6)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(12, 186)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(523, 149)
        Me.Panel1.TabIndex = 14
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button6.Location = New System.Drawing.Point(381, 34)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(128, 22)
        Me.Button6.TabIndex = 9
        Me.Button6.Text = "選択項目の削除"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'フォルダ内の画像を選択ToolStripMenuItem
        '
        Me.フォルダ内の画像を選択ToolStripMenuItem.Name = "フォルダ内の画像を選択ToolStripMenuItem"
        Me.フォルダ内の画像を選択ToolStripMenuItem.Size = New System.Drawing.Size(275, 28)
        Me.フォルダ内の画像を選択ToolStripMenuItem.Text = "フォルダ内の画像を選択"
        '
        'Form1
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(547, 509)
        Me.Controls.Add(Me.btnFolder_search_Stop_Flg)
        Me.Controls.Add(Me.lblFolder_search_Stop_Flg)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lstHenkanFile)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.nudSpanColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.nudJpgQuality, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lstHenkanFile As System.Windows.Forms.ListBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents chkOutputPath As System.Windows.Forms.CheckBox
    Friend WithEvents btnOutputPath As System.Windows.Forms.Button
    Friend WithEvents txtOutputPath As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents chkMatubiStr As System.Windows.Forms.CheckBox
    Friend WithEvents txtMatubiStr As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkOverwrite As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ファイルToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents リストに画像ファイルの追加ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 終了ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents chkOutExtension As System.Windows.Forms.CheckBox
    Friend WithEvents rdoOutExtension2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoOutExtension1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoOutExtension0 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoOutExtension3 As System.Windows.Forms.RadioButton
    Friend WithEvents リストToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 選択項目の削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents リストクリアToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents 現在の設定を保存するToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 過去の設定を呼び出すToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chkCloseSoft As System.Windows.Forms.CheckBox
    Friend WithEvents ヘルプToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReadmeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ご利用者様向けの説明書ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkClearListAfterDo As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents optChokusetsu As System.Windows.Forms.RadioButton
    Friend WithEvents optStream As System.Windows.Forms.RadioButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents optNonImgCheck As System.Windows.Forms.RadioButton
    Friend WithEvents リストの並べ替えToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 昇順ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 降順ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 数値順ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents nudSpanColor As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudJpgQuality As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnFolder_search_Stop_Flg As System.Windows.Forms.Button
    Friend WithEvents lblFolder_search_Stop_Flg As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents フォルダ内の画像を選択ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
