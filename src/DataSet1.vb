''' <summary>
''' The form's data set. DataTable1 holds one row per listed path: PathFile, Size (DBNull for a
''' folder) and DateTime.
''' </summary>
Public Class DataSet1
    Inherits DataSet

    Public ReadOnly Property DataTable1 As New DataTable("DataTable1")

    Public Sub New()
        DataTable1.Columns.Add("PathFile", GetType(String))
        DataTable1.Columns.Add("Size", GetType(Long))
        DataTable1.Columns.Add("DateTime", GetType(Date))
        Tables.Add(DataTable1)
    End Sub
End Class
