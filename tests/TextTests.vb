''' <summary>
''' Tests the text that Form1 builds from the list: which fields appear, the separator, size units
''' and their rounding, sort and column order, and the copy to the clipboard.
''' </summary>
Public Class TextTests
    Inherits Ui

    <Fact>
    Public Sub TextListFollowsOptionsSortAndColumnOrderAndGoesToClipboard()
        Dim A = MakeFile("a.txt", 1500)
        Dim B = MakeFile("b.txt", 3000)
        Dim D = MakeDir("d")
        Dim Day = File.GetLastWriteTime(A).ToShortDateString()
        Dim F = Shown()
        Drop(F, A, B, D)
        F.ComboBoxSeparator.Text = "コンマ区切"
        F.CheckBoxサイズ.Checked = True
        F.ComboBoxSize表記.SelectedItem = "KB"
        F.CheckBox更新日付.Checked = True
        ' 1500 bytes shows as 2 KB and 3000 as 3 KB, and the folder's empty size field becomes a
        ' single space.
        Assert.Equal($"a.txt,2 KB,{Day}{vbCrLf}b.txt,3 KB,{Day}{vbCrLf}d, ,{Day}{vbCrLf}", F.TextBox1.Text)
        ' The total of 4500 bytes is about 4.4 KB and shows as 5 KB.
        Assert.Equal("5 KB", F.TextBoxSize合計.Text)
        Assert.Equal(F.TextBox1.Text, Clipboard.GetText())

        F.CheckBox拡張子.Checked = False
        F.ComboBoxSeparator.Text = " | "
        F.DataGridView1.Sort(F.DataGridView1.Columns(1), ComponentModel.ListSortDirection.Descending)
        F.DataGridView1.Columns(2).DisplayIndex = 0
        ' Order gives column indexes by display position, so Line builds each expected line in the
        ' order the grid now shows and leaves out empty fields.
        Dim Order = F.DataGridView1.Columns.Cast(Of DataGridViewColumn).OrderBy(Function(c) c.DisplayIndex).Select(Function(c) c.Index).ToArray()
        Assert.NotEqual({0, 1, 2}, Order)
        Dim Line = Function(name As String, size As String, stamp As String) String.Join(" | ", Order.Select(Function(i) {name, size, stamp}(i)).Where(Function(t) t <> "")) & vbCrLf
        ' The descending sort on size puts b (3000 bytes) first, then a, then the folder.
        Assert.Equal(Line("b", "3 KB", Day) & Line("a", "2 KB", Day) & Line("d", " ", Day), F.TextBox1.Text)

        F.CheckBoxパス.Checked = True
        ' Ticking the path option turns the extension back on.
        Assert.True(F.CheckBox拡張子.Checked)
        F.CheckBox更新日付.Checked = False
        F.CheckBoxサイズ.Checked = False
        F.CheckBox更新時刻.Checked = True
        Dim Time = File.GetLastWriteTime(A).ToShortTimeString()
        ' With only the time shown, the time field begins with a space, and b still leads because
        ' the sort holds.
        Assert.StartsWith(Line(B, "", " " & Time), F.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub SizeUnitsRoundAsTheirRulesSay()
        Dim KB As New FileNamesDrop.Form1.Size表記("KB"), MB As New FileNamesDrop.Form1.Size表記("MB")
        ' In KB a single byte already shows as 1 KB, and 1025 bytes as 2 KB.
        Assert.Equal("1 KB", KB.ToStr(1))
        Assert.Equal("2 KB", KB.ToStr(1025))
        Assert.Equal("150 MB", MB.ToStr(CLng(150.7 * 1024 ^ 2)))
        Assert.Equal("12.3 MB", MB.ToStr(CLng(12.34 * 1024 ^ 2)))
        Assert.Equal("1.24 MB", MB.ToStr(CLng(1.236 * 1024 ^ 2)))
        Assert.Equal("1.99 GB", New FileNamesDrop.Form1.Size表記("GB").ToStr(CLng(1.999 * 1024 ^ 3)))
        ' An empty unit shows whole bytes with digit grouping.
        Assert.Equal("1,025 Byte", New FileNamesDrop.Form1.Size表記("").ToStr(1025))
    End Sub

    <Fact>
    Public Sub ClipboardButtonCopiesAgainAndEraseEmptiesTheList()
        Dim A = MakeFile("a.txt")
        Dim B = MakeFile("b.txt")
        Dim F = Shown()
        Drop(F, A)
        Clipboard.SetText("other")
        F.Buttonクリップボード.PerformClick()
        ' The button copies the list again even after something else has replaced the clipboard.
        Assert.Equal("a.txt" & vbCrLf, Clipboard.GetText())

        F.Button消去.PerformClick()
        Assert.Empty(Rows(F))
        Assert.Equal("", F.TextBox1.Text)
        Drop(F, B)
        Assert.Equal({B}, Rows(F))
    End Sub

    <Fact>
    Public Sub OptionChangedWhileTheTextIsBuiltGivesTheText()
        Dim A = MakeFile("a.txt")
        Dim B = MakeFile("b.txt")
        Dim F = Shown()
        Drop(F, A, B)
        ' The change arrives while FillTextBox pumps messages after the first row.
        F.BeginInvoke(Sub() F.CheckBox拡張子.Checked = False)
        F.Buttonクリップボード.PerformClick()
        ' Neither row has its extension, so the text is the one built under the new option, not a
        ' mix of old and new.
        Assert.Equal("a" & vbCrLf & "b" & vbCrLf, F.TextBox1.Text)
        Assert.Equal(F.TextBox1.Text, Clipboard.GetText())
    End Sub
End Class
