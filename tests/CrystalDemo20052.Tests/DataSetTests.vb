Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Xml.Serialization

''' <summary>Jobs 6 and 7: NoveltyDataSet's rules, and the typed data set after a round trip.</summary>
Public Class DataSetTests

    Private Shared Function Sample() As NoveltyDataSet
        Dim data As New NoveltyDataSet()
        Dim sales As NoveltyDataSet.tblDepartmentRow = data.tblDepartment.AddtblDepartmentRow("Sales")
        data.tblDepartment.AddtblDepartmentRow("Engineering")
        data.tblEmployee.AddtblEmployeeRow("Ann", "Lee", sales, 52000D)
        data.tblEmployee.AddtblEmployeeRow("Bob", "Stone", sales, 61000.5D).SetSalaryNull()
        Return data
    End Function

    ''' <summary>The typed tables, rows and relation of a copy hold the sample's data.</summary>
    Private Shared Sub AssertSample(ByVal copy As NoveltyDataSet)
        ' Each round-trip test runs its result through these same checks, so XML with schema,
        ' binary, XmlSerializer and Clone plus Merge must all rebuild the same keys, relation,
        ' null flags and column limits.
        Assert.Equal(2, copy.tblDepartment.Count)
        ' FindByID on the copy works only if the primary key on ID came back, and -1 is the ID
        ' that Sample's auto-increment gave Sales.
        Dim sales As NoveltyDataSet.tblDepartmentRow = copy.tblDepartment.FindByID(-1)
        Assert.Equal("Sales", sales.DepartmentName)
        ' GettblEmployeeRows walks the foreign key relation, so this fails if either the relation
        ' or the employees' DepartmentID values were lost.
        Assert.Equal({"Ann", "Bob"}, sales.GettblEmployeeRows().Select(Function(r) r.FirstName))
        ' Same rather than Equal: the employee's parent lookup must give back the very row object
        ' held in the copy's department table.
        Assert.Same(sales, copy.tblEmployee(0).tblDepartmentRow)
        Assert.True(copy.tblEmployee.FindByID(-2).IsSalaryNull())
        ' The limit of 75 shows that the column constraints came back along with the data.
        Assert.Equal(75, copy.tblDepartment.DepartmentNameColumn.MaxLength)
        ' A row added after the copy takes -3, so the auto-increment counter carries on past the
        ' copied -1 and -2 instead of clashing with them.
        Assert.Equal(-3, copy.tblEmployee.AddtblEmployeeRow("Cy", "Adams", sales, 1D).ID)
    End Sub

    <Fact>
    Public Sub RowsTakeAutoIncrementIdsAndReachEachOtherThroughTheRelation()
        Dim data As NoveltyDataSet = Sample()
        ' The typed tables count their IDs down from -1: Sales, added first, takes -1 and
        ' Engineering takes -2.
        Assert.Equal({-1, -2}, data.tblDepartment.Cast(Of NoveltyDataSet.tblDepartmentRow)().Select(Function(r) r.ID))
        Assert.Equal("Engineering", data.tblDepartment.FindByID(-2).DepartmentName)
        ' A key that is not in the table gives Nothing rather than an exception.
        Assert.Null(data.tblDepartment.FindByID(-3))
        Dim sales As NoveltyDataSet.tblDepartmentRow = data.tblDepartment.FindByID(-1)
        Assert.Equal({"Lee", "Stone"}, sales.GettblEmployeeRows().Select(Function(r) r.LastName))
        ' Engineering has no employees, so the child lookup returns an empty result rather than
        ' Nothing.
        Assert.Empty(data.tblDepartment.FindByID(-2).GettblEmployeeRows())

        Dim bob As NoveltyDataSet.tblEmployeeRow = data.tblEmployee.FindByID(-2)
        Assert.Same(sales, bob.tblDepartmentRow)
        ' Setting the parent row writes that parent's ID into DepartmentID, so moving Bob to
        ' Engineering gives -2.
        bob.tblDepartmentRow = data.tblDepartment.FindByID(-2)
        Assert.Equal(-2, bob.DepartmentID)
        ' Clearing the foreign key column also cuts the link, so the parent lookup then returns
        ' Nothing.
        bob.SetDepartmentIDNull()
        Assert.Null(bob.tblDepartmentRow)
        Assert.Same(data.Relations("FK_tblEmployee_tblDepartment"), data.tblEmployee.ParentRelations(0))
    End Sub

    <Fact>
    Public Sub NamesAreRequiredAndLimitedInLength()
        Dim data As New NoveltyDataSet()
        ' CStr(Nothing) makes the call pick the string overload with a null name, and the name
        ' column refuses it with NoNullAllowedException.
        Assert.Throws(Of NoNullAllowedException)(Function() data.tblDepartment.AddtblDepartmentRow(CStr(Nothing)))
        ' 76 characters is one more than DepartmentName's MaxLength of 75, and the oversized value
        ' is refused with ArgumentException.
        Assert.Throws(Of ArgumentException)(Function() data.tblDepartment.AddtblDepartmentRow(New String("d"c, 76)))
        ' Exactly 75 characters is accepted, so the limit is inclusive, and this row becomes the
        ' parent for the employee checks.
        Dim department As NoveltyDataSet.tblDepartmentRow = data.tblDepartment.AddtblDepartmentRow(New String("d"c, 75))
        Assert.Throws(Of NoNullAllowedException)(Function() data.tblEmployee.AddtblEmployeeRow("Ann", Nothing, department, 1D))
        ' FirstName allows 50 characters and LastName allows 70, so 51 and 71 are refused while 50
        ' and 70 are kept whole.
        Assert.Throws(Of ArgumentException)(Function() data.tblEmployee.AddtblEmployeeRow(New String("f"c, 51), "Lee", department, 1D))
        Assert.Throws(Of ArgumentException)(Function() data.tblEmployee.AddtblEmployeeRow("Ann", New String("l"c, 71), department, 1D))
        Assert.Equal(70, data.tblEmployee.AddtblEmployeeRow(New String("f"c, 50), New String("l"c, 70), department, 1D).LastName.Length)
        ' The ID column is read-only, so even a hand-set key throws ReadOnlyException.
        Assert.Throws(Of ReadOnlyException)(Sub() department.ID = 5)
    End Sub

    <Fact>
    Public Sub NullColumnsReadAsStrongTypingException()
        Dim data As NoveltyDataSet = Sample()
        Dim bob As NoveltyDataSet.tblEmployeeRow = data.tblEmployee.FindByID(-2)
        Assert.True(bob.IsSalaryNull())
        ' The typed property throws StrongTypingException on a null column instead of returning
        ' zero, so callers must test IsSalaryNull first.
        Assert.Throws(Of StrongTypingException)(Function() bob.Salary)
        bob.Salary = 1D
        Assert.False(bob.IsSalaryNull())
        bob.SetDepartmentIDNull()
        Assert.True(bob.IsDepartmentIDNull())
        ' DepartmentID follows the same rule once it is nulled.
        Assert.Throws(Of StrongTypingException)(Function() bob.DepartmentID)
        ' An employee added without a department has none.
        Assert.True(data.tblEmployee.AddtblEmployeeRow("Cy", "Adams", Nothing, 1D).IsDepartmentIDNull())
    End Sub

    <Fact>
    Public Sub TypedRowEventsCarryTheRowAndAction()
        Dim data As New NoveltyDataSet()
        Dim seen As New List(Of String)
        ' Each handler records the event, the row action and, for change events, the typed row's
        ' name, so the list shows both the order of the events and what they carried.
        AddHandler data.tblDepartment.tblDepartmentRowChanging, Sub(s, e) seen.Add("changing " & e.Action.ToString() & " " & e.Row.DepartmentName)
        AddHandler data.tblDepartment.tblDepartmentRowChanged, Sub(s, e) seen.Add("changed " & e.Action.ToString() & " " & e.Row.DepartmentName)
        AddHandler data.tblDepartment.tblDepartmentRowDeleting, Sub(s, e) seen.Add("deleting " & e.Action.ToString())
        AddHandler data.tblDepartment.tblDepartmentRowDeleted, Sub(s, e) seen.Add("deleted " & e.Action.ToString())
        AddHandler data.tblEmployee.tblEmployeeRowChanged, Sub(s, e) seen.Add("employee " & e.Action.ToString() & " " & e.Row.FirstName)
        Dim sales As NoveltyDataSet.tblDepartmentRow = data.tblDepartment.AddtblDepartmentRow("Sales")
        data.tblEmployee.AddtblEmployeeRow("Ann", "Lee", sales, 1D)
        sales.Delete()
        ' The list holds exactly these five entries in this order: the add raises Changing before
        ' Changed, the employee add raises only its Changed handler, and Delete raises Deleting
        ' then Deleted.
        Assert.Equal({"changing Add Sales", "changed Add Sales", "employee Add Ann", "deleting Delete", "deleted Delete"}, seen)
    End Sub

    <Fact>
    Public Sub XmlWithSchemaBringsBackTheTypedDataSet()
        Dim stream As New MemoryStream()
        ' WriteSchema puts the schema inline with the rows.
        Sample().WriteXml(stream, XmlWriteMode.WriteSchema)
        ' The stream is rewound to the start, or ReadXml would begin at the end of what was just
        ' written.
        stream.Position = 0
        Dim copy As New NoveltyDataSet()
        ' The typed tables already exist in a new NoveltyDataSet, and ReadXml fills them.
        copy.ReadXml(stream)
        AssertSample(copy)
    End Sub

    <Fact>
    Public Sub BinarySerializationBringsBackTheTypedDataSet()
        Dim stream As New MemoryStream()
        Dim formatter As New BinaryFormatter()
        formatter.Serialize(stream, Sample())
        stream.Position = 0
        ' Deserialize returns Object; the cast and AssertSample check that the typed table
        ' properties are wired to the restored tables.
        AssertSample(CType(formatter.Deserialize(stream), NoveltyDataSet))
    End Sub

    <Fact>
    Public Sub XmlSerializationBringsBackTheTypedDataSet()
        Dim serializer As New XmlSerializer(GetType(NoveltyDataSet))
        Dim stream As New MemoryStream()
        serializer.Serialize(stream, Sample())
        stream.Position = 0
        AssertSample(CType(serializer.Deserialize(stream), NoveltyDataSet))
    End Sub

    <Fact>
    Public Sub CloneKeepsTheTypedSchemaWithoutTheRows()
        Dim data As NoveltyDataSet = Sample()
        ' The mode is set on the original so that the test can check that Clone carries it over.
        data.SchemaSerializationMode = SchemaSerializationMode.ExcludeSchema
        ' Clone copies the structure only, as the zero employee count shows.
        Dim copy As NoveltyDataSet = CType(data.Clone(), NoveltyDataSet)
        Assert.Equal(0, copy.tblEmployee.Count)
        Assert.Equal(SchemaSerializationMode.ExcludeSchema, copy.SchemaSerializationMode)
        ' The typed property and the lookup by name give the same table object, so the clone's
        ' typed members point at its own tables.
        Assert.Same(copy.tblDepartment, copy.Tables("tblDepartment"))
        ' Merge pulls the original's rows into the empty clone, which must then pass the same
        ' checks as a serialized copy.
        copy.Merge(data)
        AssertSample(copy)
    End Sub

End Class
