''' <summary>
''' On load, fills the department and employee tables before handing the filled dataset to the
''' report as its data source.
''' </summary>
Public Class Form1

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TblDepartmentTableAdapter.Fill(Me.NoveltyDataSet.tblDepartment)
        Me.TblEmployeeTableAdapter.Fill(Me.NoveltyDataSet.tblEmployee)
        Me.CrystalReport11.SetDataSource(Me.NoveltyDataSet)

    End Sub
End Class
