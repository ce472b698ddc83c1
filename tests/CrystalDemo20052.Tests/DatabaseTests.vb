Imports CrystalDemo2005_2.NoveltyDataSetTableAdapters
Imports CrystalDecisions.Windows.Forms

''' <summary>Jobs 1 to 5: the program's table adapters and Form1 against the Novelty database.</summary>
<Collection("Novelty database")>
Public Class DatabaseTests

    Private ReadOnly database As NoveltyDatabase

    ''' <summary>
    ''' xUnit builds a fresh class instance for each test, so resetting here starts every test from
    ''' the same seeded rows; the shared database object lives for the whole collection.
    ''' </summary>
    Public Sub New(ByVal database As NoveltyDatabase)
        Me.database = database
        database.Reset()
    End Sub

    Private Shared Function Employee(ByVal table As NoveltyDataSet.tblEmployeeDataTable, ByVal firstName As String) As NoveltyDataSet.tblEmployeeRow
        ' Single throws when no row or more than one row has that first name, so a duplicate
        ' insert also fails the test.
        Return table.Cast(Of NoveltyDataSet.tblEmployeeRow)().Single(Function(r) r.FirstName = firstName)
    End Function

    Private Shared Function FirstNames(ByVal table As NoveltyDataSet.tblEmployeeDataTable) As IEnumerable(Of String)
        ' The names are sorted because the tests do not rely on the order the database returns
        ' rows in.
        Return table.Cast(Of NoveltyDataSet.tblEmployeeRow)().Select(Function(r) r.FirstName).OrderBy(Function(n) n)
    End Function

    <Fact>
    Public Sub Form1ShowsEachDepartmentWithItsEmployeesFromTheDatabase()
        Using form As New Form1()
            form.Show()
            ' Single requires exactly one report viewer among the form's top-level controls once
            ' the form is shown.
            Dim viewer As CrystalReportViewer = form.Controls.OfType(Of CrystalReportViewer)().Single()
            ' Splitting on both CR and LF with RemoveEmptyEntries turns each CRLF pair into one
            ' line and drops blank ones.
            Dim lines As String() = viewer.Controls(0).Text.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            ' Each group shows the department name, then the last name, then a tab-separated
            ' detail line; Cy has no department, so no department line comes before his group, and
            ' his null salary leaves nothing after the last tab, while the salaries appear in the
            ' current culture's N2 format.
            Assert.Equal({"Employees by Department", "First Name" & vbTab & "Last Name" & vbTab & "Salary",
                          "Adams", "Cy" & vbTab & "Adams" & vbTab,
                          "Engineering", "Stone", "Bob" & vbTab & "Stone" & vbTab & 61000.5D.ToString("N2"),
                          "Sales", "Lee", "Ann" & vbTab & "Lee" & vbTab & 52000D.ToString("N2")}, lines)
        End Using
    End Sub

    <Fact>
    Public Sub EmployeeFillHonoursClearBeforeFillAndGetDataReads()
        Dim adapter As New tblEmployeeTableAdapter()
        Dim data As New NoveltyDataSet()
        Dim table As NoveltyDataSet.tblEmployeeDataTable = data.tblEmployee
        Dim local As NoveltyDataSet.tblDepartmentRow = data.tblDepartment.AddtblDepartmentRow("Local")
        table.AddtblEmployeeRow("Local", "Only", local, 1D)
        ' Fill returns the 3 rows it read, and because ClearBeforeFill starts on, the local row is
        ' dropped and the table ends with 3 rows rather than 4.
        Assert.Equal(3, adapter.Fill(table))
        Assert.Equal(3, table.Count)

        table.AddtblEmployeeRow("Local", "Only", local, 1D)
        adapter.ClearBeforeFill = False
        ' With ClearBeforeFill off, the rows read are added to the new local row: 3 read plus 1
        ' local gives 4.
        Assert.Equal(3, adapter.Fill(table))
        Assert.Equal(4, table.Count)

        ' GetData returns a new table rather than filling one the caller passes in.
        Dim read As NoveltyDataSet.tblEmployeeDataTable = adapter.GetData()
        Assert.Equal({"Ann", "Bob", "Cy"}, FirstNames(read))
        Assert.Equal(61000.5D, Employee(read, "Bob").Salary)
        ' Cy was seeded with NULL department and salary, and these come back as null columns, not
        ' as zero.
        Assert.True(Employee(read, "Cy").IsSalaryNull())
        Assert.True(Employee(read, "Cy").IsDepartmentIDNull())
    End Sub

    <Fact>
    Public Sub DepartmentFillReadsTheDepartments()
        Dim data As New NoveltyDataSet()
        data.tblDepartment.AddtblDepartmentRow("Local")
        ' The count is the 2 database departments; the local row is cleared first.
        Assert.Equal(2, New tblDepartmentTableAdapter().Fill(data.tblDepartment))
        Dim departments As List(Of NoveltyDataSet.tblDepartmentRow) = data.tblDepartment.Cast(Of NoveltyDataSet.tblDepartmentRow)().OrderBy(Function(r) r.DepartmentName).ToList()
        Assert.Equal({"Engineering", "Sales"}, departments.Select(Function(r) r.DepartmentName))
        Call New tblEmployeeTableAdapter().Fill(data.tblEmployee)
        ' Sorting by name puts Engineering first, and once the employees are loaded the relation
        ' links it only to Stone; Cy, with no DepartmentID, belongs to no department.
        Assert.Equal("Stone", departments(0).GettblEmployeeRows().Single().LastName)
    End Sub

    <Fact>
    Public Sub UpdateSavesAddedChangedAndDeletedRows()
        Dim adapter As New tblEmployeeTableAdapter()
        Dim data As New NoveltyDataSet()
        adapter.Fill(data.tblEmployee)
        ' The database's next ID has moved past the table's rows; the added rows take its IDs without a clash.
        Assert.Equal(1, adapter.Insert("Eve", "Hart", Nothing, Nothing))
        For Each name As String In {"Dee", "Fay"}
            ' The new rows set only the names, so DepartmentID and Salary stay null.
            Dim added As NoveltyDataSet.tblEmployeeRow = data.tblEmployee.NewtblEmployeeRow()
            added.FirstName = name
            added.LastName = "Fox"
            data.tblEmployee.AddtblEmployeeRow(added)
        Next
        ' Only the two added rows are sent; Eve went in directly and is not in this table.
        Assert.Equal(2, adapter.Update(data))
        Dim inserted As NoveltyDataSet.tblEmployeeDataTable = adapter.GetData()
        For Each name As String In {"Dee", "Fay"}
            ' After the insert each row carries the ID the database gave it and is marked
            ' Unchanged, so a second Update would not insert it again.
            Assert.Equal(Employee(inserted, name).ID, Employee(data.tblEmployee, name).ID)
            Assert.Equal(DataRowState.Unchanged, Employee(data.tblEmployee, name).RowState)
        Next

        Dim bob As NoveltyDataSet.tblEmployeeRow = Employee(data.tblEmployee, "Bob")
        bob.Salary = 65000D
        ' Update can take a single row; the salary change is the one pending change it sends.
        Assert.Equal(1, adapter.Update(bob))
        Employee(data.tblEmployee, "Cy").Delete()
        ' Selecting with DataViewRowState.Deleted passes only Cy's deleted row, which Update turns
        ' into one delete.
        Assert.Equal(1, adapter.Update(data.tblEmployee.Select("", "", DataViewRowState.Deleted)))

        Dim saved As NoveltyDataSet.tblEmployeeDataTable = adapter.GetData()
        Assert.Equal(65000D, Employee(saved, "Bob").Salary)
        Assert.Equal({"Ann", "Bob", "Dee", "Eve", "Fay"}, FirstNames(saved))
    End Sub

    <Fact>
    Public Sub UpdateOfARowChangedInTheDatabaseMeanwhileRaisesConcurrency()
        Dim adapter As New tblEmployeeTableAdapter()
        Dim table As NoveltyDataSet.tblEmployeeDataTable = adapter.GetData()
        ' The row is changed in the database after the table was read, so the update that matches
        ' on the row's original values affects no row, and the adapter reports this as
        ' DBConcurrencyException.
        Me.database.Server.RunScript("UPDATE dbo.tblEmployee SET Salary = 1 WHERE FirstName = 'Ann'")
        Employee(table, "Ann").LastName = "Long"
        Assert.Throws(Of DBConcurrencyException)(Function() adapter.Update(table))
        ' Ann's last name is still Lee, so the failed update wrote nothing.
        Assert.Equal("Lee", Employee(adapter.GetData(), "Ann").LastName)
    End Sub

    <Fact>
    Public Sub CommandsByValueReturnRowsAffectedAndWriteMissingValuesAsNull()
        Dim adapter As New tblEmployeeTableAdapter()
        ' Nothing for DepartmentID and Salary is written as NULL, as the null checks on the row
        ' read back show.
        Assert.Equal(1, adapter.Insert("Eve", "Hart", Nothing, Nothing))
        Dim eve As NoveltyDataSet.tblEmployeeRow = Employee(adapter.GetData(), "Eve")
        Assert.True(eve.IsDepartmentIDNull())
        Assert.True(eve.IsSalaryNull())

        ' The new values come first, then the original values the stored row must still hold; an
        ' original Salary of Nothing matches the NULL stored by the insert.
        Assert.Equal(1, adapter.Update("Eve", "Hart", Nothing, 30000D, eve.ID, "Eve", "Hart", Nothing, Nothing, eve.ID))
        ' The stored salary is now 30000, so a delete that expects NULL matches no row and returns
        ' 0.
        Assert.Equal(0, adapter.Delete(eve.ID, "Eve", "Hart", Nothing, Nothing))
        Assert.Equal(1, adapter.Delete(eve.ID, "Eve", "Hart", Nothing, 30000D))
        ' The deleted row's ID is not given again.
        Assert.Equal(1, adapter.Insert("Fay", "Hart", Nothing, Nothing))
        Dim saved As NoveltyDataSet.tblEmployeeDataTable = adapter.GetData()
        ' Fay's ID is larger than Eve's.
        Assert.True(Employee(saved, "Fay").ID > eve.ID)
        Assert.Equal({"Ann", "Bob", "Cy", "Fay"}, FirstNames(saved))

        ' A null is refused with ArgumentNullException for the name arguments, unlike DepartmentID
        ' and Salary, which may be Nothing.
        Assert.Throws(Of ArgumentNullException)(Function() adapter.Insert(Nothing, "Hart", 1, 1D))
        Assert.Throws(Of ArgumentNullException)(Function() adapter.Update("Eve", "Hart", 1, 1D, 1, "Eve", Nothing, 1, 1D, 1))
        Assert.Throws(Of ArgumentNullException)(Function() adapter.Delete(1, Nothing, "Hart", 1, 1D))
    End Sub

End Class
