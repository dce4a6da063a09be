''' <summary>
''' Tests the grid's context menu by selecting rows and raising its ItemClicked event directly.
''' Delete, copy and move act only on the selected files, leave folders alone and do not overwrite a
''' file already at the target. Ui's timer answers each confirmation dialog with Answer, which
''' starts as Cancel.
''' </summary>
Public Class MenuTests
    Inherits Ui

    ''' <summary>
    ''' Selects the given rows on top of any selection already made, then raises the click for item.
    ''' </summary>
    Private Sub Menu(f As FileNamesDrop.Form1, item As ToolStripItem, ParamArray rows() As Integer)
        For Each i In rows
            f.DataGridView1.Rows(i).Selected = True
        Next
        Raise(f.ContextMenuStrip1, "OnItemClicked", New ToolStripItemClickedEventArgs(item))
    End Sub

    <Fact>
    Public Sub MenuDeletesCopiesAndMovesSelectedFilesButNoFolderOrExistingTarget()
        Dim A = MakeFile("a.txt"), B = MakeFile("b.txt"), C = MakeFile("c.txt"), E = MakeFile("e.txt"), D = MakeDir("d")
        Dim Target = MakeDir("target")
        Dim Existing = MakeFile("target/c.txt", 3)
        ' Copies and moves go to the folder that XDG_DESKTOP_DIR names, so it is set before the
        ' form is made.
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", Target)
        Dim F = Shown()
        Drop(F, A, B, C, E, D)

        ' The first confirmation is answered Cancel, so A survives.
        Menu(F, F.ファイル削除ToolStripMenuItem, 0, 4)
        Assert.True(File.Exists(A))
        Answer = DialogResult.OK
        Menu(F, F.ファイル削除ToolStripMenuItem, 0, 4)
        Assert.False(File.Exists(A))
        ' The row of a deleted file stays in the grid but shrinks to its minimum height.
        Assert.True(F.DataGridView1.Rows(0).Height <= F.DataGridView1.Rows(0).MinimumHeight)
        Assert.True(Directory.Exists(D))

        F.DataGridView1.ClearSelection()
        Menu(F, F.ファイル複写ToolStripMenuItem, 1, 2, 4)
        Assert.True(File.Exists(B))
        Assert.True(File.Exists(Path.Combine(Target, "b.txt")))
        ' The 3-byte target/c.txt is left as it was; c.txt's row stays selected while b.txt's row,
        ' which was copied, is deselected.
        Assert.Equal(3, New FileInfo(Existing).Length)
        Assert.False(F.DataGridView1.Rows(1).Selected)
        Assert.True(F.DataGridView1.Rows(2).Selected)

        F.DataGridView1.ClearSelection()
        Menu(F, F.ファイル移動ToolStripMenuItem, 3)
        Assert.False(File.Exists(E))
        Assert.True(File.Exists(Path.Combine(Target, "e.txt")))
        ' The moved row takes the new path, joined with a backslash.
        Assert.Equal(Target & "\e.txt", F.DataGridView1.Rows(3).Cells(0).Value)
        Assert.True(Directory.Exists(D))
        Assert.Equal(4, Dialogs.Count)
    End Sub
End Class

Public Class OpenTests
    Inherits Ui

    <Fact>
    Public Sub DoubleClickOnAPathStartsItAndShowsAFailure()
        Dim Marker = Path.Combine(Temp, "ran")
        Dim Script = MakeFile("run.sh")
        File.WriteAllText(Script, $"#!/bin/sh{vbLf}touch '{Marker}'{vbLf}")
        Process.Start("chmod", $"+x ""{Script}""").WaitForExit()
        Dim Gone = MakeFile("gone.txt")
        Dim F = Shown()
        Drop(F, Script, Gone)
        File.Delete(Gone)

        Raise(F.DataGridView1, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, 0))
        Dim Deadline = Now.AddSeconds(20)
        While Not File.Exists(Marker) AndAlso Now < Deadline
            Threading.Thread.Sleep(100)
        End While
        Assert.True(File.Exists(Marker))
        Assert.Empty(Dialogs)
        Raise(F.DataGridView1, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, 1))
        Assert.Single(Dialogs)
    End Sub
End Class
