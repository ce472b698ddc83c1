''' <summary>
''' The SQL Server stand-in on port 14330, which the tests' App.config points the program's setting
''' at, with the Novelty schema; each test starts from the same two departments and three employees.
''' </summary>
Public Class NoveltyDatabase
    Implements IDisposable

    Public ReadOnly Server As New SqlServerStandIn.Server(14330)

    Public Sub New()
        Using schema As New StreamReader(GetType(NoveltyDatabase).Assembly.GetManifestResourceStream("Novelty.sql"))
            Me.Server.RunScript(schema.ReadToEnd())
        End Using
        Me.Server.Start()
        ' Mono's settings provider reads the config file of the entry assembly, which a test domain
        ' lacks, so the tests' App.config value is handed to the program's setting here.
        Dim settings As Configuration.ApplicationSettingsBase = CType(GetType(Form1).Assembly.GetType("CrystalDemo2005_2.My.MySettings").GetProperty("Default").GetValue(Nothing), Configuration.ApplicationSettingsBase)
        settings("NoveltyConnectionString") = Configuration.ConfigurationManager.ConnectionStrings("CrystalDemo2005_2.My.MySettings.NoveltyConnectionString").ConnectionString
    End Sub

    Public Sub Reset()
        Me.Server.RunScript("DELETE FROM dbo.tblEmployee; DELETE FROM dbo.tblDepartment;
            INSERT INTO dbo.tblDepartment (DepartmentName) VALUES ('Sales');
            INSERT INTO dbo.tblDepartment (DepartmentName) VALUES ('Engineering');
            INSERT INTO dbo.tblEmployee (FirstName, LastName, DepartmentID, Salary) SELECT 'Ann', 'Lee', ID, 52000 FROM dbo.tblDepartment WHERE DepartmentName = 'Sales';
            INSERT INTO dbo.tblEmployee (FirstName, LastName, DepartmentID, Salary) SELECT 'Bob', 'Stone', ID, 61000.5 FROM dbo.tblDepartment WHERE DepartmentName = 'Engineering';
            INSERT INTO dbo.tblEmployee (FirstName, LastName, DepartmentID, Salary) VALUES ('Cy', 'Adams', NULL, NULL);")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Me.Server.Stop()
    End Sub

End Class

<CollectionDefinition("Novelty database")>
Public Class NoveltyDatabaseCollection
    Implements ICollectionFixture(Of NoveltyDatabase)
End Class
