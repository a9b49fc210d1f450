' Supports a recursive search for image files. It declares the Win32 GetShortPathName call, the
' shared search list and stop flag, and a flag for the Mono runtime. Folder_Files_Check adds
' matching files to File_Folder_Files_Ary depth first, writes the folder it is searching to a
' given label, and reads Folder_search_Stop_Flg between files and folders so another handler can
' end the search. The caller must create the list and clear the flag before starting.
Imports System.Runtime.InteropServices
Module mod動作補助
    <DllImport("kernel32.dll", EntryPoint:="GetShortPathName", CharSet:=CharSet.Auto)>
    Public Function GetShortPathName( _
         <MarshalAs(UnmanagedType.LPTStr)> ByVal lpszLongPath As String, _
         <MarshalAs(UnmanagedType.LPTStr)> ByVal lpszShortPath As System.Text.StringBuilder, _
         ByVal cchBuffer As Integer) As Integer
    End Function
    Public File_Folder_Files_Ary As ArrayList
    ''' <summary>
    ''' Set to True elsewhere to stop the search; it is checked on entry to each folder and after
    ''' each file and each subfolder.
    ''' </summary>
    Public Folder_search_Stop_Flg As Boolean
    ''' <summary>
    ''' Computed once when the module loads: True when "\mono\" appears after the first character of
    ''' the runtime directory path.
    ''' </summary>
    Public Mono_Runtime_Flg As Boolean = System.Runtime.InteropServices.RuntimeEnvironment.GetRuntimeDirectory.ToLower.IndexOf("\mono\") > 0

    ''' <summary>
    ''' Recursively appends image files under FolderName to File_Folder_Files_Ary, which must
    ''' already be created. Skips the parent of the system folder, the parent of the application
    ''' data folder, System Volume Information, $RECYCLE.BIN, any folder but a drive root marked
    ''' System or Hidden, and any subfolder that cannot be read.
    ''' </summary>
    Public Sub Folder_Files_Check(ByVal FolderName As String, ByRef lbl As System.Windows.Forms.Label)
        'フォルダ内のファイル一覧を取得する
        If FolderName <> "" Then
            If System.IO.Directory.Exists(FolderName) Then
                If Folder_search_Stop_Flg = False Then
                    If FolderName.IndexOf(System.IO.Directory.GetParent(Environment.GetFolderPath( _
                        Environment.SpecialFolder.System)).ToString()) < 0 AndAlso FolderName.IndexOf(System.IO.Directory.GetParent(Environment.GetFolderPath( _
                    Environment.SpecialFolder.ApplicationData)).ToString()) < 0 AndAlso FolderName.IndexOf("System Volume Information") < 0 AndAlso FolderName.IndexOf("$RECYCLE.BIN") < 0 Then

                        'システム属性または隠し属性のフォルダは検索しない (ドライブのルートは除く)
                        Dim val_dir As New System.IO.DirectoryInfo(FolderName)
                        If val_dir.Parent IsNot Nothing AndAlso ((val_dir.Attributes And System.IO.FileAttributes.System) = System.IO.FileAttributes.System OrElse (val_dir.Attributes And System.IO.FileAttributes.Hidden) = System.IO.FileAttributes.Hidden) Then
                            val_dir = Nothing
                            Return
                        End If
                        val_dir = Nothing

                        ' A 1023-character buffer is used. A nonzero return from GetShortPathName
                        ' counts as success, and only then is the shortened path shown, which
                        ' keeps the label text short.
                        Dim FolderShortName As New System.Text.StringBuilder(1023)
                        If mod動作補助.GetShortPathName(FolderName, FolderShortName, FolderShortName.Capacity) Then
                            Try
                                ' A failure while writing the label is ignored, so it never ends
                                ' the search.
                                lbl.Text = FolderShortName.ToString & " を検索中 ..."
                            Catch exs As Exception
                            End Try
                        End If
                        ' DoEvents lets the label repaint and lets a stop request be handled while
                        ' a long search runs.
                        System.Windows.Forms.Application.DoEvents()
                        For Each FileName In System.IO.Directory.GetFiles(FolderName)
                            Dim fl_extension As String = System.IO.Path.GetExtension(FileName).ToLower
                            If fl_extension = ".jpg" OrElse fl_extension = ".png" OrElse fl_extension = ".gif" OrElse fl_extension = ".bmp" OrElse fl_extension = ".jpeg" Then
                                File_Folder_Files_Ary.Add(FileName)
                            End If
                            If Folder_search_Stop_Flg = True Then Exit For
                        Next
                        For Each FolderName1 In System.IO.Directory.GetDirectories(FolderName)
                            ' A subfolder that cannot be read is skipped; the search goes on.
                            Try
                                ' Recursion searches each subfolder fully before going on to the
                                ' next one.
                                Call Folder_Files_Check(FolderName1, lbl)
                            Catch ex As UnauthorizedAccessException
                            End Try
                            If Folder_search_Stop_Flg = True Then Exit For
                        Next
                    End If
                End If
            End If
        End If
    End Sub

End Module
