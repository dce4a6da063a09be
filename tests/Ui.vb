Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives Form1 as a user and the desktop would: shows it, drops on it, raises the events of its
''' controls, and answers every modal dialog it opens so that no test waits on one.
''' </summary>
Public MustInherit Class Ui
    Implements IDisposable

    Protected ReadOnly Temp As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "fnd-" & Guid.NewGuid().ToString("N"))).FullName
    Protected ReadOnly Profile As String = Path.Combine(Path.GetDirectoryName(GetType(FileNamesDrop.ClassCon).Assembly.Location), "FileNamesDrop.xml")
    ''' <summary>The answer given to each dialog that opens; Dialogs keeps their titles.</summary>
    Protected Answer As DialogResult = DialogResult.Cancel
    Protected ReadOnly Dialogs As New List(Of String)
    Private ReadOnly Forms As New List(Of Form)
    Private WithEvents DialogTimer As New Timer With {.Interval = 100, .Enabled = True}

    Protected Sub New()
        File.Delete(Profile)
    End Sub

    Private Sub DialogTimer_Tick(sender As Object, e As EventArgs) Handles DialogTimer.Tick
        For Each Dialog As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList()
            Dialogs.Add(Dialog.Text)
            Dialog.DialogResult = Answer
        Next
    End Sub

    Protected Function Shown() As FileNamesDrop.Form1
        Dim F As New FileNamesDrop.Form1
        Forms.Add(F)
        F.Show()
        ' The test host's own arguments reach Form1_Shown as paths; 消去 starts the list empty.
        F.Button消去.PerformClick()
        Return F
    End Function

    Protected Function MakeFile(name As String, Optional size As Integer = 1) As String
        Dim P As String = Path.Combine(Temp, name)
        Directory.CreateDirectory(Path.GetDirectoryName(P))
        File.WriteAllBytes(P, New Byte(size - 1) {})
        Return P
    End Function

    Protected Function MakeDir(name As String) As String
        Return Directory.CreateDirectory(Path.Combine(Temp, name)).FullName
    End Function

    Protected Shared Sub Raise(target As Object, method As String, e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {e})
        Application.DoEvents()
    End Sub

    Protected Shared Function Drag(f As Form, what As String, ParamArray paths() As String) As DragEventArgs
        Dim E As New DragEventArgs(New DataObject(what, paths), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
        Raise(f, "OnDragEnter", E)
        If E.Effect <> DragDropEffects.None Then Raise(f, "OnDragDrop", E)
        Return E
    End Function

    Protected Shared Sub Drop(f As Form, ParamArray paths() As String)
        Drag(f, DataFormats.FileDrop, paths)
    End Sub

    ''' <summary>The PathFile of each row the grid shows, in its order.</summary>
    Protected Shared Function Rows(f As FileNamesDrop.Form1) As String()
        Return f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).ToArray()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each F As Form In Forms
            F.Close()
        Next
        DialogTimer.Dispose()
        File.Delete(Profile)
        Directory.Delete(Temp, True)
    End Sub
End Class
