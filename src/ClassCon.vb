Imports System.IO
Imports System.Xml.Serialization

''' <summary>
''' The profile: the settings Form1 saves at close and restores at start, kept as an XML file
''' beside the program.
''' </summary>
Public Class ClassCon
    Public data As New 設定
    Private 変更あり As Boolean = False
    Private ReadOnly ProfilePath As String = Path.Combine(Path.GetDirectoryName(GetType(ClassCon).Assembly.Location), "FileNamesDrop.xml")

    Public Class 設定
        Public フォルダ展開 As Boolean
        Public サブフォルダ展開 As Boolean
        Public フォルダも表示 As Boolean
        Public checkパス As Boolean
        Public check拡張子 As Boolean
        Public checkサイズ As Boolean
        Public checkSize表記 As String
        Public check更新日付 As Boolean
        Public check更新時刻 As Boolean
        Public Separator As String
        Public width As Integer
        Public height As Integer
        Public SplitterDistance As Integer
        Public DisplayIndex0 As Integer
        Public DisplayIndex1 As Integer
        Public DisplayIndex2 As Integer
    End Class

    '******************************************************************************************************
    '   プロファイル読込 (False when there is none or it cannot be read)
    '******************************************************************************************************
    Public Function Read() As Boolean
        Try
            Using fs As New FileStream(ProfilePath, FileMode.Open, FileAccess.Read)
                data = CType(New XmlSerializer(GetType(設定)).Deserialize(fs), 設定)
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    '******************************************************************************************************
    '   プロファイル書込 (only after a change was noted by 保存指示)
    '******************************************************************************************************
    Public Sub Write()
        If Not 変更あり Then Exit Sub
        Using fs As New FileStream(ProfilePath, FileMode.Create)
            Dim xs As New XmlSerializer(GetType(設定))
            xs.Serialize(fs, data)
        End Using
        変更あり = False
    End Sub

    Public Sub 保存指示(ByVal F As Form)
        ' Changes made while the form is set up, before it can take focus, are not the user's.
        If F.CanFocus Then 変更あり = True
    End Sub
End Class
