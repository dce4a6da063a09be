''' <summary>
''' Tests that settings changed on a shown form are saved when it closes and restored by the next
''' form, and that a profile that cannot be read leaves the designer's values and is not rewritten.
''' </summary>
Public Class ProfileTests
    Inherits Ui

    <Fact>
    Public Sub SettingsChangedOnAShownFormComeBackAtTheNextStart()
        Dim F = Shown()
        F.CheckBoxフォルダ展開.Checked = True
        F.CheckBoxサブフォルダ展開.Checked = True
        F.CheckBoxフォルダも表示.Checked = False
        F.CheckBoxパス.Checked = True
        F.CheckBoxサイズ.Checked = True
        F.ComboBoxSize表記.SelectedItem = "MB"
        F.CheckBox更新日付.Checked = True
        F.CheckBox更新時刻.Checked = True
        F.ComboBoxSeparator.Text = "コンマ区切"
        F.Size = New Size(800, 600)
        F.SplitContainer1.SplitterDistance = 200
        ' The splitter may adjust the value it is given, so the distance read back after setting
        ' it is the value compared later.
        Dim Distance = F.SplitContainer1.SplitterDistance
        F.Close()

        Dim G = Shown()
        Assert.True(G.CheckBoxフォルダ展開.Checked And G.CheckBoxサブフォルダ展開.Checked And G.CheckBoxパス.Checked And G.CheckBoxサイズ.Checked)
        Assert.True(G.CheckBox更新日付.Checked And G.CheckBox更新時刻.Checked)
        Assert.False(G.CheckBoxフォルダも表示.Checked)
        Assert.Equal("MB", G.ComboBoxSize表記.Text)
        Assert.Equal("コンマ区切", G.ComboBoxSeparator.Text)
        Assert.Equal(New Size(800, 600), G.Size)
        Assert.Equal(Distance, G.SplitContainer1.SplitterDistance)
    End Sub

    <Fact>
    Public Sub UnreadableProfileLeavesTheDesignerDefaultsAndIsNotRewrittenWithoutAChange()
        ' The Ui constructor has already deleted the profile; this text is not XML, so reading it
        ' fails.
        File.WriteAllText(Profile, "not a profile")
        Dim F = Shown()
        Assert.True(F.CheckBox拡張子.Checked And F.CheckBoxフォルダも表示.Checked)
        Assert.False(F.CheckBoxフォルダ展開.Checked Or F.CheckBoxパス.Checked Or F.CheckBoxサイズ.Checked Or F.CheckBox更新日付.Checked)
        Assert.Equal("", F.ComboBoxSeparator.Text)
        F.Close()
        ' Nothing changed on the form, so closing it writes nothing and the file keeps its text.
        Assert.Equal("not a profile", File.ReadAllText(Profile))
    End Sub
End Class
