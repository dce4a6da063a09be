' Builds a list of files and folders, given on the command line or dropped on the form, in a
' DataTable shown by DataGridView1, then turns the visible rows into separated text for TextBox1
' and the clipboard. Paths collect in ClipFiles; ReadFiles clears Table and rescans every entry
' through file名処理 and the recursive DirRtn, then runs FilterRtn, 件数表示 and FillTextBox in that
' order. Long loops call Application.DoEvents, so other handlers can run mid-scan or mid-build;
' 読込番号, 表示番号 and 中止命令 make a superseded or closing run return early. Control settings are copied
' from CC.data in Form1_Load and written back in Form1_FormClosed before CC.Write. Rows removed by
' the user are blanked in ClipFiles so that a rescan leaves them out.
Imports System.IO
Imports System.Text

Public Class Form1
    Private CC As New ClassCon
    ''' <summary>
    ''' Set only in Form1_FormClosing; DirRtn and FillTextBox test it after each DoEvents and
    ''' return.
    ''' </summary>
    Private 中止命令 As Boolean = False
    ''' <summary>
    ''' Counted up by each ReadFiles and by 消去. A scan whose number is no longer current stops, as
    ''' the table it fills has been cleared since.
    ''' </summary>
    Private 読込番号 As Integer
    ''' <summary>
    ''' Counted up by each FillTextBox. A build whose number is no longer current stops, as a newer
    ''' one has written the text.
    ''' </summary>
    Private 表示番号 As Integer
    ''' <summary>
    ''' Root paths that ReadFiles scans. It is Nothing before the first drop or command line and
    ''' after 消去. An entry of "" is a placeholder skipped by ReadFiles, written by DelFromClipFiles
    ''' and by duplicate drops so that no index shifts.
    ''' </summary>
    Dim ClipFiles() As String
    ''' <summary>
    ''' Rows hold PathFile, DateTime and Size; Size stays DBNull for folders, which FilterRtn,
    ''' FillTextBox, RowPrePaint and the context menu all use to tell folders from files.
    ''' </summary>
    Dim Table As DataTable
    ''' <summary>
    ''' Number of grid columns FillTextBox maps; column 0 is the path, 1 the size and 2 the date.
    ''' </summary>
    Const 列数 = 3
    ''' <summary>
    ''' True only while DoDrop waits in DoDragDrop, so Form1_DragDrop ignores the form's own drag.
    ''' </summary>
    Private doDrag処理中 As Boolean = False
    ''' <summary>
    ''' Last effect name from GiveFeedback, compared with "Move" in DoDrop.
    ''' </summary>
    Dim GiveFeedback_Effect As String

#Region "Form"
    '******************************************************************************************************
    '   Form LOAD
    '******************************************************************************************************
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The checkbox assignments below fire their CheckedChanged handlers; those rebuild or
        ' rescan only when CanFocus, which is false while the form is still loading.
        Table = DataSet1.DataTable1
        If CC.Read Then  'プロファイル読込
            CheckBoxフォルダ展開.Checked = CC.data.フォルダ展開
            CheckBoxサブフォルダ展開.Checked = CC.data.サブフォルダ展開
            CheckBoxフォルダも表示.Checked = CC.data.フォルダも表示
            CheckBoxパス.Checked = CC.data.checkパス
            CheckBox拡張子.Checked = CC.data.check拡張子
            CheckBoxサイズ.Checked = CC.data.checkサイズ
            ComboBoxSize表記.Text = CC.data.checkSize表記
            CheckBox更新日付.Checked = CC.data.check更新日付
            CheckBox更新時刻.Checked = CC.data.check更新時刻
            ComboBoxSeparator.Text = CC.data.Separator
            Me.Width = CC.data.width
            Me.Height = CC.data.height
            SplitContainer1.SplitterDistance = CC.data.SplitterDistance
            ' FillTextBox reads these DisplayIndex values to order the fields in each output line.
            DataGridView1.Columns(0).DisplayIndex = CC.data.DisplayIndex0
            DataGridView1.Columns(1).DisplayIndex = CC.data.DisplayIndex1
            DataGridView1.Columns(2).DisplayIndex = CC.data.DisplayIndex2
        End If
    End Sub

    Private Sub Form1_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Dim Comm As String()
        Dim i As Integer

        ' Element 0 is the program path, so only the rest are copied; "app.exe a b" gives
        ' ClipFiles = {a, b}. Running after the window is shown lets the scan's status text appear
        ' on screen.
        Comm = Environment.GetCommandLineArgs()
        If Comm.Length > 1 Then       '起動時指定ファイル
            ReDim ClipFiles(Comm.Length - 2)
            For i = 0 To ClipFiles.Length - 1
                ClipFiles(i) = Comm(i + 1)
            Next
            ReadFiles()
        End If
    End Sub

    ''' <summary>
    ''' Raising 中止命令 lets a scan or text build that is pumping messages stop before the form is torn
    ''' down.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        中止命令 = True
    End Sub

    ''' <summary>
    ''' Mirrors Form1_Load field by field, so a setting added in one place needs its twin in the
    ''' other.
    ''' </summary>
    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        CC.data.フォルダ展開 = CheckBoxフォルダ展開.Checked
        CC.data.サブフォルダ展開 = CheckBoxサブフォルダ展開.Checked
        CC.data.フォルダも表示 = CheckBoxフォルダも表示.Checked
        CC.data.checkパス = CheckBoxパス.Checked
        CC.data.check拡張子 = CheckBox拡張子.Checked
        CC.data.checkサイズ = CheckBoxサイズ.Checked
        CC.data.checkSize表記 = ComboBoxSize表記.Text
        CC.data.check更新日付 = CheckBox更新日付.Checked
        CC.data.check更新時刻 = CheckBox更新時刻.Checked
        CC.data.Separator = ComboBoxSeparator.Text
        CC.data.width = Me.Width
        CC.data.height = Me.Height
        CC.data.SplitterDistance = SplitContainer1.SplitterDistance
        CC.data.DisplayIndex0 = DataGridView1.Columns(0).DisplayIndex
        CC.data.DisplayIndex1 = DataGridView1.Columns(1).DisplayIndex
        CC.data.DisplayIndex2 = DataGridView1.Columns(2).DisplayIndex
        CC.Write()
    End Sub

    '******************************************************************************************************
    '   ファイル読み込み
    '******************************************************************************************************
    Private Sub ReadFiles()
        ' Rebuilds Table from scratch out of every ClipFiles entry; the grid, the count, the text
        ' box and the clipboard are all refreshed from that result.
        Dim Cf As String
        Dim i As Integer

        If IsNothing(ClipFiles) Then Exit Sub 'してないと空に対応できない
        読込番号 += 1
        ' Kept locally so that, after DirRtn has pumped messages, a newer ReadFiles or 消去 is
        ' detected and this run stops without filtering or filling text.
        Dim 番号 As Integer = 読込番号

        Table.Clear()
        TextBox1.Text = "調査中・・・"
        TextBox件数.Text = ""

        For i = 0 To UBound(ClipFiles)
            If 番号 <> 読込番号 Then Exit Sub
            Cf = ClipFiles(i)
            ' Skips the "" placeholders left by DelFromClipFiles and by duplicate drops.
            If Cf <> "" Then
                Try
                    file名処理(Cf)
                    ' file名処理 has already added the folder's own row; its contents are added only
                    ' when expansion is on.
                    If CheckBoxフォルダ展開.Checked AndAlso (CheckAttributes(Cf, IO.FileAttributes.Directory)) Then
                        DirRtn(Cf)
                    End If
                Catch ex As Exception
                    ' A failing entry is reported and the remaining entries are still scanned.
                    MsgBox(ex.Message)
                End Try
            End If
        Next
        ' The filter is set before 件数表示 so the count reflects only the rows left visible.
        FilterRtn()
        DataGridView1.Refresh()               'Table更新
        DataGridView1.ClearSelection()
        件数表示()
        ' Besides filling TextBox1, FillTextBox copies the text to the clipboard.
        FillTextBox()
    End Sub

    '******************************************************************************************************
    '   件数
    '******************************************************************************************************
    Private Sub 件数表示()
        ' RowCount counts the filtered rows only; 1234 rows show "1,234 件".
        TextBox件数.Text = Format(DataGridView1.RowCount, "#,##0") & " 件"
    End Sub
#End Region

#Region "File検索"
    '******************************************************************************************************
    '   チェック
    '******************************************************************************************************
    Private Function CheckAttributes(ByVal filePath As String, ByVal fa As IO.FileAttributes)
        ' Masks the attributes with fa and compares with fa, so every flag in fa must be set;
        ' Directory alone matches a hidden folder too.
        Return (IO.File.GetAttributes(CheckFileName(filePath)) And fa) = fa
    End Function

    ''' <summary>
    ''' Appends "." to a name ending in the full-width space before file-system calls; Table and
    ''' ClipFiles keep the original string, so only those calls see the changed name.
    ''' </summary>
    Private Function CheckFileName(ByVal FileName As String) As String
        If Strings.Right(FileName, 1) = "　" Then
            Return FileName & "."
        Else
            Return FileName
        End If
    End Function

    '******************************************************************************************************
    '   ディレクトリー再帰呼出
    '******************************************************************************************************
    Private Sub DirRtn(ByVal dirName As String)
        ' Adds the contents of dirName to Table; subfolders come first, each added before its own
        ' contents when サブフォルダ展開 is checked, then the files.
        Dim PrevCursor As Cursor = Cursor.Current
        Dim 番号 As Integer = 読込番号
        Cursor.Current = Cursors.WaitCursor
        ' A hidden folder is skipped whole, together with everything below it.
        If CheckAttributes(dirName, IO.FileAttributes.Hidden) Then
            Exit Sub
        End If
        Dim SubDirArray() As String = Directory.GetDirectories(CheckFileName(dirName))
        For Each SubDirName As String In SubDirArray
            If 中止命令 Then Return
            ' Lets clicks, closing and new drops run mid-scan; the two checks around it catch
            ' closing and a newer scan.
            Application.DoEvents()
            If 番号 <> 読込番号 Then Return
            file名処理(SubDirName)
            If CheckBoxサブフォルダ展開.Checked Then
                ' A subfolder that cannot be read is reported; its siblings and files still follow.
                Try
                    DirRtn(SubDirName)
                Catch ex As UnauthorizedAccessException
                    MsgBox(ex.Message)
                End Try
            End If
        Next

        ' With サブフォルダ展開 unchecked this still lists the files directly in dirName.
        Dim FilesArray() As String = Directory.GetFiles(CheckFileName(dirName))
        For Each FileName As String In FilesArray
            If 中止命令 Then Return
            Application.DoEvents()
            If 番号 <> 読込番号 Then Return
            file名処理(FileName)
        Next
        Cursor.Current = PrevCursor
        件数表示()
    End Sub

    ''' <summary>
    ''' Adds one row for filePath unless it is hidden; Size is set only for files, so folder rows
    ''' keep a DBNull size.
    ''' </summary>
    Private Sub file名処理(ByVal filePath As String)
        Dim aFileInfo As New FileInfo(CheckFileName(filePath))
        Dim Row As DataRow
        If (aFileInfo.Attributes And IO.FileAttributes.Hidden) = IO.FileAttributes.Hidden Then Exit Sub
        Row = Table.NewRow
        Row("PathFile") = filePath
        Row("DateTime") = aFileInfo.LastWriteTime
        If Not (aFileInfo.Attributes And IO.FileAttributes.Directory) = IO.FileAttributes.Directory Then
            Row("size") = aFileInfo.Length
        End If
        Table.Rows.Add(Row)
    End Sub
#End Region

#Region "表示関連"
    '***********************************************************************************************
    '   FillTextBoxCF CanFocus 中のみ実行指定
    '***********************************************************************************************
    Private Sub FillTextBoxCF()
        ' Rebuilds the text only while the form can take focus, so settings restored during
        ' Form1_Load do not trigger a build.
        If CanFocus Then
            FillTextBox()
        End If
    End Sub

    '***********************************************************************************************
    '   テキストBOXに...
    '***********************************************************************************************
    Private Sub FillTextBox()
        ' Writes one line per visible grid row in the current sort and filter order, with fields
        ' ordered by column DisplayIndex and joined by the chosen separator, then shows the text
        ' and copies it to the clipboard. A build started during its DoEvents makes this one
        ' return without writing anything.
        Dim Separator As String
        Dim Flag As Boolean
        Dim Data As New System.Text.StringBuilder
        Dim R() As Integer = New Integer(列数 - 1) {}
        Dim i_view, i_cell, i_column, i_r As Integer
        Dim Fpath As String
        Dim Text As String
        Dim パス, 拡張子, サイズ, 更新日付, 更新時刻 As Object
        Dim Size As Object
        Dim 更新時 As Date
        Dim Sum_Size As Long
        ' Formats both each row's size and the total in the unit chosen in ComboBoxSize表記.
        Dim Sz As New Size表記(ComboBoxSize表記.Text)
        表示番号 += 1
        Dim 番号 As Integer = 表示番号

        パス = CheckBoxパス.Checked
        拡張子 = CheckBox拡張子.Checked
        サイズ = CheckBoxサイズ.Checked
        更新日付 = CheckBox更新日付.Checked
        更新時刻 = CheckBox更新時刻.Checked
        Sum_Size = 0
        TextBox1.Text = "表示準備中・・・"
        ' Paints the status text now, since the loop below keeps the UI thread busy.
        Refresh()                               '更新
        Try
            Select Case ComboBoxSeparator.Text
                Case "スペース区切"
                    Separator = " "
                Case "全角空白区切"
                    Separator = "　"
                Case "タブ区切"
                    Separator = vbTab
                Case "コンマ区切"
                    Separator = ","
                Case Else
                    ' Any other text is used as typed, so " | " joins fields with " | ", and an
                    ' empty box joins them with nothing.
                    Separator = ComboBoxSeparator.Text
            End Select
            ' R(view position) = column index; if columns 0, 1 and 2 have DisplayIndex 2, 0 and 1,
            ' R becomes {1, 2, 0}, which gives size, then date, then path.
            For i_view = 0 To 列数 - 1
                For i_cell = 0 To 列数 - 1
                    If DataGridView1.Columns(i_cell).DisplayIndex = i_view Then
                        R(i_view) = i_cell
                    End If
                Next
            Next

            With DataTable1BindingSource
                ' Going through the binding source rather than Table follows the grid's filter and
                ' sort, which is why the Sorted handler rebuilds.
                For i_r = 0 To .Count - 1
                    Flag = True
                    With .Item(i_r)
                        For i_column = 0 To 列数 - 1

                            Select Case R(i_column)
                                Case 0
                                    Fpath = .Item("PathFile").ToString
                                    If 拡張子 = True Then
                                        If パス = True Then
                                            Text = Fpath
                                        Else
                                            Text = Path.GetFileName(Fpath)
                                        End If
                                    Else
                                        If パス = True Then
                                            ' With the path shown but the extension hidden,
                                            ' "C:\a\b.txt" becomes "C:\a\b".
                                            Text = Path.GetDirectoryName(Fpath) & "\" & Path.GetFileNameWithoutExtension(Fpath)
                                        Else
                                            Text = Path.GetFileNameWithoutExtension(Fpath)
                                        End If
                                    End If
                                Case 1
                                    Text = ""
                                    Size = .Item("Size")
                                    If Not IsDBNull(Size) Then
                                        ' The total adds every visible file even when the size
                                        ' field is hidden.
                                        Sum_Size += Size
                                    End If
                                    If サイズ = True Then
                                        'フォルダーの時は表示しない
                                        If Not IsDBNull(Size) Then
                                            Text = Sz.ToStr(CLng(Size))
                                        Else
                                            ' A folder gets " " rather than "" so its size field
                                            ' still takes a separator and the columns stay
                                            ' aligned.
                                            Text = " "
                                        End If
                                    End If
                                Case 2
                                    Text = ""
                                    更新時 = CDate(.Item("DateTime"))
                                    If 更新日付 = True Then
                                        Text = 更新時.ToShortDateString()
                                    End If
                                    If 更新時刻 = True Then
                                        ' With only the time checked, the field begins with a
                                        ' space, as in " 12:34".
                                        Text &= " " & 更新時.ToShortTimeString()
                                    End If
                            End Select
                            ' Empty fields are left out together with their separator, so hidden
                            ' fields leave no doubled separators.
                            If Text <> "" Then
                                If Flag Then
                                    Data.Append(Text)
                                    Flag = False
                                Else
                                    Data.Append(Separator & Text)
                                End If
                            End If
                        Next
                        ' Each row ends its line even when all its fields are empty.
                        Data.Append(vbCrLf)
                    End With
                    Application.DoEvents()
                    ' Closing mid-build leaves the text box and the clipboard as they were, and
                    ' a build started meanwhile leaves them to that one.
                    If 中止命令 OrElse 番号 <> 表示番号 Then Exit Sub
                Next
            End With
            TextBoxSize合計.Text = Sz.ToStr(Sum_Size)
            TextBox1.Text = Data.ToString
            ' The clipboard is left alone when there is no text.
            If Data.Length > 0 Then Clipboard.SetText(Data.ToString)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        DataGridView1.ClearSelection()
    End Sub

    ''' <summary>
    ''' Formats a byte count in the unit text passed to New; any text other than "KB", "MB" or "GB",
    ''' including "", falls back to bytes.
    ''' </summary>
    Public Class Size表記
        Private 単位 As String

        Public Sub New(ByVal Size単位 As String)
            単位 = Size単位
        End Sub

        Public Function ToStr(ByVal size As Long) As String
            Dim s As Double
            Select Case 単位
                Case "KB"
                    ' Rounds up, so 1 byte shows "1 KB" and 1500 bytes show "2 KB"; 0 shows "0
                    ' KB".
                    Return Format(Math.Ceiling(size / 1024), "#,##0") & " KB"
                Case "MB"
                    ' The decimals shrink as the value grows: 150 MB shows "150 MB", 16,252,928
                    ' bytes (15.5) show "15.5 MB", and 1,572,864 bytes show "1.50 MB".
                    s = size / 1024 ^ 2
                    If s >= 100 Then
                        Return Format(Math.Floor(s), "#,##0") & " MB"
                    ElseIf s >= 10 Then
                        Return Format(Math.Floor(s * 10) * 0.1, "#,##0.0") & " MB"
                    Else
                        Return Format(s, "#,##0.00") & " MB"
                    End If
                Case "GB"
                    ' Truncates to hundredths; 1,610,612,736 bytes give 150 hundredths, shown as
                    ' "1.50 GB".
                    Return Format(Math.Floor(size * 100 / (1024 ^ 3)) * 0.01, "#,##0.00") & " GB"
                Case Else  'Byte
                    ' 1234 shows "1,234 Byte".
                    Return Format(size, "#,##0") & " Byte"
            End Select
        End Function
    End Class

#End Region

#Region "controlイベントー"
    '******************************************************************************************************
    '   Drag Drop
    '******************************************************************************************************
    Private Sub Form1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        ' Adds dropped paths to ClipFiles and rescans everything, so earlier entries are read
        ' again along with the new ones.
        Dim fline As String
        Dim targetFile() As String
        Dim PrevLength As Integer

        ' A drop arriving while DoDrop's own drag is running is ignored.
        If doDrag処理中 Then
            e.Effect = DragDropEffects.Scroll
            Exit Sub
        End If

        targetFile = e.Data.GetData(DataFormats.FileDrop, False)

        If IsNothing(ClipFiles) Then
            ClipFiles = targetFile
        Else
            PrevLength = ClipFiles.Length
            ' The array grows by the drop's length, and a path already present is stored as "";
            ' {a, b} with {b, c} dropped becomes {a, b, "", c}.
            ReDim Preserve ClipFiles(PrevLength + targetFile.Length - 1)
            'Arrayに存在したらはじく。
            For i As Integer = 0 To targetFile.Length - 1
                fline = targetFile(i)
                If Array.IndexOf(ClipFiles, fline) >= 0 Then
                    fline = ""
                End If
                ClipFiles(PrevLength + i) = fline
            Next
        End If
        ReadFiles()
    End Sub

    Private Sub Form1_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        ' Only file-drop data is accepted, and it is shown as a copy.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            'ファイルのときは、コピーとする
            e.Effect = DragDropEffects.Copy
        Else
            'ファイル以外はドロップ禁止にする
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub Form1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        CC.保存指示(Me)
    End Sub

    Private Sub CheckBoxフォルダ展開_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxフォルダ展開.CheckedChanged
        ' サブフォルダ展開 is shown only while folders expand; clearing it here fires that box's handler,
        ' which can rescan before this one does.
        CheckBoxサブフォルダ展開.Visible = CheckBoxフォルダ展開.Checked
        If CheckBoxフォルダ展開.Checked = False Then
            CheckBoxサブフォルダ展開.Checked = False
        End If
        CC.保存指示(Me)
        If CanFocus Then ReadFiles()
    End Sub

    Private Sub CheckBoxサブフォルダ展開_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxサブフォルダ展開.CheckedChanged
        CC.保存指示(Me)
        If CanFocus Then ReadFiles()
    End Sub

    Private Sub DataGridView1_ColumnDisplayIndexChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DataGridView1.ColumnDisplayIndexChanged
        CC.保存指示(Me)
        FillTextBoxCF()
    End Sub

    Private Sub DataGridView1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles DataGridView1.RowPrePaint
        Dim row As DataGridViewRow = DataGridView1.Rows(e.RowIndex)
        ' Rows whose size cell formats to an empty string, as folder rows with a null size do, are
        ' painted light yellow.
        If row.Cells(1).FormattedValue = "" Then
            row.DefaultCellStyle.BackColor = Color.LightYellow
        End If
    End Sub

    Private Sub DataGridView1_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.Sorted
        FillTextBoxCF()
    End Sub

    Private Sub DataGridView1_UserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles DataGridView1.UserDeletedRow
        件数表示()
        FillTextBoxCF()
    End Sub

    Private Sub DataGridView1_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles DataGridView1.UserDeletingRow
        ' The first cell holds the path; blanking it in ClipFiles keeps the deleted row out of
        ' later rescans.
        Dim RowKey As String = e.Row.Cells(0).Value
        DelFromClipFiles(RowKey)
    End Sub

    Private Sub CheckBoxパス_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxパス.CheckedChanged
        ' Showing the path forces the extension on, which fires that box's handler and one more
        ' rebuild.
        If CheckBoxパス.Checked Then
            CheckBox拡張子.Checked = True
        End If
        FillTextBoxCF()
        CC.保存指示(Me)
    End Sub

    Private Sub CheckBox拡張子_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox拡張子.CheckedChanged
        FillTextBoxCF()
        CC.保存指示(Me)
    End Sub

    Private Sub CheckBoxサイズ_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxサイズ.CheckedChanged
        FillTextBoxCF()
        CC.保存指示(Me)
    End Sub

    Private Sub CheckBox更新日_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox更新日付.CheckedChanged
        FillTextBoxCF()
        CC.保存指示(Me)
    End Sub

    Private Sub CheckBox更新時_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox更新時刻.CheckedChanged
        FillTextBoxCF()
        CC.保存指示(Me)
    End Sub

    Private Sub SplitContainer1_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer1.SplitterMoved
        CC.保存指示(Me)
    End Sub

    Private Sub ComboBoxSeparator_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxSeparator.SelectedIndexChanged
        FillTextBoxCF()
        CC.保存指示(Me)
    End Sub

    Private Sub ComboBoxSeparator_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxSeparator.TextChanged
        ' Choosing a list item raises both this and SelectedIndexChanged, so the text can be
        ' rebuilt twice; typing rebuilds on each keystroke.
        FillTextBoxCF()
        CC.保存指示(Me)
    End Sub

    Private Sub ComboBoxSize表記_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxSize表記.SelectedIndexChanged
        FillTextBoxCF()
        CC.保存指示(Me)
    End Sub
#End Region

#Region "Button"
    Private Sub Button消去_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button消去.Click
        ' Forgets every root path, so nothing reappears until the next drop.
        ClipFiles = Nothing
        読込番号 += 1
        Table.Clear()
        TextBox1.Clear()
    End Sub

    Private Sub CheckBoxフォルダも表示_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxフォルダも表示.CheckedChanged
        FilterRtn()
        件数表示()
        FillTextBoxCF()
        CC.保存指示(Me)
    End Sub

    ''' <summary>
    ''' "Size&gt;=0" is false for DBNull sizes, so folder rows are hidden; an empty filter shows
    ''' every row.
    ''' </summary>
    Private Sub FilterRtn()
        If CheckBoxフォルダも表示.Checked Then
            DataTable1BindingSource.Filter = ""
        Else
            DataTable1BindingSource.Filter = "Size>=0"
        End If
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        Dim Column As Integer = e.ColumnIndex
        Dim Row As Integer = e.RowIndex
        With DataGridView1
            ' Row >= 0 leaves out the header; only the path column starts the file through
            ' Process.Start.
            If Column = 0 And Row >= 0 Then
                Dim 名 As String = .Rows(Row).Cells(Column).Value
                Try
                    Process.Start(名)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If
        End With
    End Sub

    ''' <summary>
    ''' Applies delete, copy or move to each selected file row; folder rows, whose size is DBNull,
    ''' are skipped, and each failure is reported before the loop goes on.
    ''' </summary>
    Private Sub ContextMenuStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip1.ItemClicked
        Dim Item As String = e.ClickedItem.Text
        Dim MyFolder As String = ""
        Dim o_filePath As String
        Dim 移動後Path As String
        Dim Filename As String
        Dim Size As Object

        Select Case Item
            Case "ファイル削除"
                If MsgBox("選択ファイルを削除します", MsgBoxStyle.OkCancel, "実行確認") = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
            Case "ファイル複写", "ファイル移動"
                With FolderBrowserDialog1
                    .Description = "選択" & Item & "先フォルダを指定して下さい。"
                    ' Copy and move ask for a destination that starts at the desktop; cancelling
                    ' or an empty path stops before any file is touched.
                    .SelectedPath = My.Computer.FileSystem.SpecialDirectories.Desktop
                    If .ShowDialog() <> DialogResult.OK Then Exit Sub
                    MyFolder = .SelectedPath
                    If MyFolder = "" Then
                        Exit Sub
                    End If
                End With
        End Select
        With DataGridView1
            For i As Integer = 0 To .Rows.Count - 1
                With .Rows(i)
                    If .Selected Then
                        o_filePath = .Cells.Item(0).Value.ToString
                        Filename = IO.Path.GetFileName(o_filePath)
                        Size = .Cells.Item(1).Value
                        移動後Path = MyFolder & "\" & Filename
                        If Not (IsDBNull(Size)) Then
                            Try
                                Select Case Item
                                    Case "ファイル削除"
                                        My.Computer.FileSystem.DeleteFile(o_filePath, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin)
                                        ' The deleted file goes to the recycle bin; its row is
                                        ' hidden by zero height, not removed from Table, until the
                                        ' next rescan.
                                        .Height = 0                           '一時非表示とする
                                        .Selected = False
                                        DelFromClipFiles(o_filePath)
                                    Case "ファイル複写", "ファイル移動"
                                        ' An existing destination is never overwritten; such a row
                                        ' stays selected, so the rows left selected are the ones
                                        ' not handled.
                                        If IO.File.Exists(移動後Path) = False Then
                                            Select Case Item
                                                Case "ファイル複写"
                                                    IO.File.Copy(o_filePath, 移動後Path)
                                                Case "ファイル移動"
                                                    IO.File.Move(o_filePath, 移動後Path)
                                                    ' After a move the row shows the new path, so later
                                                    ' actions and drags use it.
                                                    .Cells.Item(0).Value = 移動後Path
                                            End Select
                                            .Selected = False
                                        End If
                                End Select
                            Catch ex As Exception
                                MsgBox(ex.Message)
                            End Try
                        End If

                    End If
                End With
            Next
        End With
    End Sub
#End Region

    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        With DataGridView1
            ' The context menu is offered only while some row is selected.
            If .SelectedRows.Count() > 0 Then
                .ContextMenuStrip = ContextMenuStrip1
            Else
                .ContextMenuStrip = Nothing
            End If
        End With
    End Sub

    Private Sub DelFromClipFiles(ByVal delFilePath As String)
        Dim i As Integer

        ' Blanks only the first match rather than removing it, so ClipFiles keeps its length.
        i = Array.IndexOf(ClipFiles, delFilePath)
        If i >= 0 Then ClipFiles(i) = ""
    End Sub

    '***********************************************************************************************
    '   フォーム外ドロップ処理
    '***********************************************************************************************
    Private Sub DataGridView1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseMove
        Dim P As Point
        ' Moves the grid-relative mouse position into form coordinates; once it lies outside the
        ' client rectangle, a drag-out of the selected rows begins.
        P.X = DataGridView1.Left + e.X
        P.Y = DataGridView1.Top + e.Y
        If ClientRectangle.Contains(P) = False Then
            DoDrop()
        End If
    End Sub

    Private Sub DoDrop()
        Dim Files() As String
        Dim Dt As DataGridViewSelectedRowCollection
        Dim d As DataObject
        Dim DropEffect As DragDropEffects
        Dim i As Integer

        Dt = DataGridView1.SelectedRows
        ' With no row selected this makes an empty array, so an empty file list is dragged.
        ReDim Files(Dt.Count - 1)
        For i = 0 To Dt.Count - 1
            Files(i) = Dt(i).Cells(0).Value
        Next
        d = New DataObject
        d.SetData(DataFormats.FileDrop, Files)
        ' DoDragDrop does not return until the drag ends, so the flag covers any drop back onto
        ' this form.
        doDrag処理中 = True
        DropEffect = DataGridView1.DoDragDrop(d, DragDropEffects.Copy Or DragDropEffects.Move)
        doDrag処理中 = False
        ' Rows leave the list only when the drag was dropped, not cancelled or refused, and the last
        ' feedback effect was Move; the files themselves are handled by the drop target.
        If DropEffect <> DragDropEffects.None AndAlso GiveFeedback_Effect = "Move" Then
            選択行削除()
        End If
    End Sub

    Private Sub DataGridView1_GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles DataGridView1.GiveFeedback
        ' The effect is also shown in the title bar while dragging.
        GiveFeedback_Effect = e.Effect.ToString
        Me.Text = e.Effect.ToString
    End Sub

    Private Sub 選択行削除()
        Dim DelFiles As String
        Dim i As Integer
        Dim Dt As DataGridViewSelectedRowCollection

        ' Removes each selected row from Table and from ClipFiles, so it stays out of later
        ' rescans.
        Dt = DataGridView1.SelectedRows
        For i = 0 To Dt.Count - 1
            DelFiles = Dt(i).Cells(0).Value
            DelFromTabel(DelFiles)
            DelFromClipFiles(DelFiles)
        Next
        DataGridView1.Refresh()
    End Sub

    Private Sub DelFromTabel(ByVal path As String)
        Dim dv As DataView = New DataView(Table)
        Dim i As Integer

        ' Sorting on PathFile lets Find locate the row whose path matches exactly; only that first
        ' match is deleted.
        dv.Sort = "PathFile"
        i = dv.Find(path)
        If i >= 0 Then dv.Item(i).Delete()
    End Sub

    Private Sub Buttonクリップボード_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonクリップボード.Click
        ' Unlike the change handlers, this rebuilds and copies even when the form cannot take
        ' focus.
        FillTextBox()
    End Sub
End Class
