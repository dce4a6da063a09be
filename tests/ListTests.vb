''' <summary>
''' Tests of Form1's list, each driven through Ui: files and folders are made under Temp, dropped on
''' a shown form, and then the grid rows, the count box and DataTable1 are checked. ListTests covers
''' dropping and dropping again, FolderTests the folder options, DeleteRowTests a row removed by
''' hand, and DragOutTests a drag out of the grid that is cancelled. Some tests use BeginInvoke from
''' a RowChanged handler to queue a change so that it lands while the form is still filling the
''' list, and then check that each path appears once.
''' </summary>
Public Class ListTests
    Inherits Ui

    <Fact>
    Public Sub DropListsFilesAndFoldersOnceAndRereadsAll()
        Dim F = Shown()
        Dim A = MakeFile("a.txt", 5)
        Dim D = MakeDir("d")
        ' Text data is refused: the drag-enter leaves Effect at None, so Drag never raises the
        ' drop.
        Assert.Equal(DragDropEffects.None, Drag(F, DataFormats.Text, "x").Effect)
        Drop(F, A, D)
        Assert.Equal({A, D}, Rows(F))
        Assert.Equal("2 件", F.TextBox件数.Text)
        Dim Table = F.DataSet1.DataTable1
        ' Row 0 is the file because it was dropped first, and its Size is the 5 bytes that
        ' MakeFile wrote.
        Assert.Equal(5L, Table.Rows(0)("Size"))
        Assert.Equal(File.GetLastWriteTime(A), Table.Rows(0)("DateTime"))
        ' Row 1 is the folder, whose Size is DBNull.
        Assert.True(IsDBNull(Table.Rows(1)("Size")))

        ' New Byte(6) holds indexes 0 to 6, so the file grows to 7 bytes and the next drop shows
        ' whether the size is read again.
        File.WriteAllBytes(A, New Byte(6) {})
        ' Dropping D, A and A adds no row: the list keeps its first order with each path once, and
        ' A's Size becomes 7.
        Drop(F, D, A, A)
        Assert.Equal({A, D}, Rows(F))
        Assert.Equal(7L, Table.Rows(0)("Size"))
        Assert.Empty(Dialogs)
    End Sub
End Class

Public Class FolderTests
    Inherits Ui

    <Fact>
    Public Sub FolderExpansionListsContentsAfterTheFolderDepthFirstWithoutHidden()
        Dim D = MakeDir("d")
        Dim S = MakeDir("d/s")
        Dim C = MakeFile("d/s/c.txt")
        Dim B = MakeFile("d/b.txt")
        ' Dot-named entries at both depths, files and folders alike, must stay out of the list.
        MakeFile("d/.hidden")
        MakeFile("d/.hdir/e.txt")
        MakeFile("d/s/.h")
        Dim F = Shown()
        Drop(F, D)
        Assert.False(F.CheckBoxサブフォルダ展開.Visible)

        F.CheckBoxフォルダ展開.Checked = True
        ' Expansion lists the folder's entries right after it, with S before B, but does not go
        ' inside S.
        Assert.Equal({D, S, B}, Rows(F))
        Assert.True(F.CheckBoxサブフォルダ展開.Visible)
        F.CheckBoxサブフォルダ展開.Checked = True
        ' With subfolders ticked, C comes straight after S and before B, so the listing is depth
        ' first.
        Assert.Equal({D, S, C, B}, Rows(F))
        Assert.Equal("4 件", F.TextBox件数.Text)

        F.CheckBoxフォルダ展開.Checked = False
        Assert.False(F.CheckBoxサブフォルダ展開.Checked)
        Assert.False(F.CheckBoxサブフォルダ展開.Visible)
        ' Unticking expansion also unticks and hides the subfolder option, and only the dropped
        ' folder is left.
        Assert.Equal({D}, Rows(F))
        Assert.Empty(Dialogs)
    End Sub

    <Fact>
    Public Sub UnreadableSubfolderIsReportedAndTheRestStillListed()
        Dim D = MakeDir("d")
        Dim S = MakeDir("d/s")
        Dim B = MakeFile("d/b.txt")
        Dim F = Shown()
        F.CheckBoxフォルダ展開.Checked = True
        F.CheckBoxサブフォルダ展開.Checked = True
        ' chmod 000 makes S unreadable only for the drop; 700 gives access back so Dispose can
        ' delete Temp.
        Process.Start("chmod", "000 " & S).WaitForExit()
        Drop(F, D)
        Process.Start("chmod", "700 " & S).WaitForExit()
        Assert.Equal({D, S, B}, Rows(F))
        ' S and B are still listed, and exactly one dialog reports the failure.
        Assert.Single(Dialogs)
    End Sub

    <Fact>
    Public Sub TickingSubfoldersDuringTheScanListsEachPathOnce()
        Dim D = MakeDir("d")
        Dim S = MakeDir("d/s")
        Dim C = MakeFile("d/s/c.txt")
        Dim B = MakeFile("d/b.txt")
        Dim F = Shown()
        F.CheckBoxフォルダ展開.Checked = True
        ' The tick arrives while DirRtn pumps messages after listing the subfolder.
        AddHandler F.DataSet1.DataTable1.RowChanged,
            Sub(sender, e)
                ' BeginInvoke holds the tick until the form handles messages, so it does not run
                ' inside the RowChanged handler.
                If CStr(e.Row("PathFile")) = S Then F.BeginInvoke(Sub() F.CheckBoxサブフォルダ展開.Checked = True)
            End Sub
        Drop(F, D)
        Assert.Equal({D, S, C, B}, Rows(F))
        ' The first handler stays attached, but on the next drop it only ticks an option that is
        ' already ticked.
        F.Button消去.PerformClick()
        AddHandler F.DataSet1.DataTable1.RowChanged,
            Sub(sender, e)
                ' Erasing while D is still being scanned must leave nothing, not even B, which was
                ' dropped after D.
                If CStr(e.Row("PathFile")) = C Then F.BeginInvoke(Sub() F.Button消去.PerformClick())
            End Sub
        Drop(F, D, B)
        Assert.Empty(Rows(F))
    End Sub

    <Fact>
    Public Sub UntickingShowFoldersHidesFolderRows()
        Dim A = MakeFile("a.txt")
        Dim D = MakeDir("d")
        Dim F = Shown()
        Drop(F, D, A)
        ' Hiding folders also takes them out of the count and the text, and the text shows the
        ' bare file name.
        F.CheckBoxフォルダも表示.Checked = False
        Assert.Equal({A}, Rows(F))
        Assert.Equal("1 件", F.TextBox件数.Text)
        Assert.Equal("a.txt" & vbCrLf, F.TextBox1.Text)
        F.CheckBoxフォルダも表示.Checked = True
        Assert.Equal({D, A}, Rows(F))
    End Sub
End Class

Public Class DeleteRowTests
    Inherits Ui

    <Fact>
    Public Sub DeletedRowLeavesListCountAndTextAndStaysOutOnReread()
        Dim A = MakeFile("a.txt"), B = MakeFile("b.txt"), C = MakeFile("c.txt")
        Dim F = Shown()
        Drop(F, A, B)
        ' What the grid does for the Del key on a selected row.
        Dim Row = F.DataGridView1.Rows(0)
        ' The three calls follow the grid's own order: the deleting event, the removal from the
        ' binding source, then the deleted event.
        Raise(F.DataGridView1, "OnUserDeletingRow", New DataGridViewRowCancelEventArgs(Row))
        F.DataTable1BindingSource.RemoveAt(0)
        Raise(F.DataGridView1, "OnUserDeletedRow", New DataGridViewRowEventArgs(Row))
        Assert.Equal({B}, Rows(F))
        Assert.Equal("1 件", F.TextBox件数.Text)
        Assert.Equal("b.txt" & vbCrLf, F.TextBox1.Text)
        ' Dropping C rereads the list, yet the deleted A stays out.
        Drop(F, C)
        Assert.Equal({B, C}, Rows(F))
    End Sub
End Class

Public Class DragOutTests
    Inherits Ui

    <Fact>
    Public Sub CancelledDragKeepsTheRowsAfterMoveFeedback()
        Dim A = MakeFile("a.txt")
        Dim F = Shown()
        Drop(F, A)
        F.DataGridView1.Rows(0).Selected = True
        ' Move feedback with default cursors puts Move in the title.
        Raise(F.DataGridView1, "OnGiveFeedback", New GiveFeedbackEventArgs(DragDropEffects.Move, True))
        Assert.Equal("Move", F.Text)
        ' Esc, pressed while the drag runs, cancels it.
        Process.Start("sh", $"-c ""for i in 1 2 3; do sleep 1; xdotool key --window {F.DataGridView1.Handle} Escape; done""")
        ' A left-button move outside the grid starts the drag, which waits until Escape arrives;
        ' because it was cancelled, the row stays.
        Raise(F.DataGridView1, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, -20, -20, 0))
        Assert.Equal({A}, Rows(F))
    End Sub
End Class
