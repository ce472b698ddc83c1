-- The Novelty database's tables, as NoveltyDataSet reads and writes them.
CREATE TABLE dbo.tblDepartment (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    DepartmentName varchar(75) NOT NULL
);

CREATE TABLE dbo.tblEmployee (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    FirstName varchar(50) NOT NULL,
    LastName varchar(70) NOT NULL,
    DepartmentID int NULL CONSTRAINT FK_tblEmployee_tblDepartment REFERENCES tblDepartment (ID),
    Salary money NULL
);
