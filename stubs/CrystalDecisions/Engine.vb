' Stand-in for the Crystal Reports runtime (CrystalDecisions.CrystalReports.Engine): reports whose
' layout is a text file, one section a line in report order, tab-separated: the section's name,
' its kind, then what it prints, literal text or {table.column}. Lines that start with ' are
' comments.
Imports System.Collections.ObjectModel
Imports System.Resources

Namespace CrystalReports.Engine

    Public Class ReportDocument
        Inherits Component

        Private _reportDefinition As ReportDefinition

        Private dataSource As DataSet

        ''' <summary>Raised by SetDataSource, so that a viewer showing the report draws it again.</summary>
        Friend Event DataSourceChanged As EventHandler

        Public ReadOnly Property ReportDefinition() As ReportDefinition
            Get
                If Me._reportDefinition Is Nothing Then
                    Me._reportDefinition = New ReportDefinition(Me.ReadLayout())
                End If
                Return Me._reportDefinition
            End Get
        End Property

        ''' <summary>A document with no layout of its own has no sections.</summary>
        Friend Overridable Function ReadLayout() As TextReader
            Return New StringReader("")
        End Function

        Public Sub SetDataSource(ByVal dataSet As DataSet)
            Me.dataSource = dataSet
            RaiseEvent DataSourceChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' The report as text, one page: the headers, then the Details once per row of the table
        ''' its fields name, ordered by the group fields (outer group first), with a group's header
        ''' where its value or an outer group's changes and its footer before the next header of
        ''' that group and at the end, then the footers.
        ''' </summary>
        Friend Function TextLines() As List(Of String)
            Dim sections As ReadOnlyCollection(Of Section) = Me.ReportDefinition.Sections
            Dim lines As New List(Of String)
            Dim groupHeaders As List(Of Section) = OfKind(sections, "GroupHeader")
            ' Footers stand innermost first; reversed, they line up with the headers.
            Dim groupFooters As List(Of Section) = OfKind(sections, "GroupFooter")
            groupFooters.Reverse()
            Dim details As List(Of Section) = OfKind(sections, "Details")
            Dim groupFields As List(Of String) = groupHeaders.Select(Function(s) s.Items.First(AddressOf IsField)).ToList()

            AddLines(lines, OfKind(sections, "ReportHeader"), Nothing)
            AddLines(lines, OfKind(sections, "PageHeader"), Nothing)
            Dim previous As Object() = Nothing
            For Each row As DataRow In Me.DetailRows(details, groupFields)
                Dim keys As Object() = groupFields.Select(Function(field) FieldValue(field, row)).ToArray()
                Dim changed As Integer = 0
                If previous IsNot Nothing Then
                    Do While changed < keys.Length AndAlso Object.Equals(keys(changed), previous(changed))
                        changed += 1
                    Loop
                    AddFooters(lines, groupFooters, changed)
                End If
                AddLines(lines, groupHeaders.Skip(changed), row)
                AddLines(lines, details, row)
                previous = keys
            Next
            If previous IsNot Nothing Then
                AddFooters(lines, groupFooters, 0)
            End If
            AddLines(lines, OfKind(sections, "PageFooter"), Nothing)
            AddLines(lines, OfKind(sections, "ReportFooter"), Nothing)
            Return lines
        End Function

        ''' <summary>The rows of the table that the Details' fields name, ordered by the group fields.</summary>
        Private Function DetailRows(ByVal details As List(Of Section), ByVal groupFields As List(Of String)) As IEnumerable(Of DataRow)
            Dim field As String = details.SelectMany(Function(s) s.Items).FirstOrDefault(AddressOf IsField)
            Dim tableName As String = If(field Is Nothing, Nothing, FieldParts(field)(0))
            If Me.dataSource Is Nothing OrElse tableName Is Nothing OrElse Not Me.dataSource.Tables.Contains(tableName) Then
                Return New DataRow() {}
            End If
            Dim rows As IEnumerable(Of DataRow) = Me.dataSource.Tables(tableName).Select()
            Dim ordered As IOrderedEnumerable(Of DataRow) = Nothing
            For Each groupField As String In groupFields
                Dim key As Func(Of DataRow, Object) = Function(row) FieldValue(groupField, row)
                ordered = If(ordered Is Nothing, rows.OrderBy(key, Comparer(Of Object).Default), ordered.ThenBy(key, Comparer(Of Object).Default))
            Next
            Return If(ordered, rows)
        End Function

        Private Shared Function OfKind(ByVal sections As IEnumerable(Of Section), ByVal kind As String) As List(Of Section)
            Return sections.Where(Function(s) s.Kind = kind).ToList()
        End Function

        Private Shared Sub AddFooters(ByVal lines As List(Of String), ByVal groupFooters As List(Of Section), ByVal outermost As Integer)
            For level As Integer = groupFooters.Count - 1 To outermost Step -1
                AddLines(lines, {groupFooters(level)}, Nothing)
            Next
        End Sub

        ''' <summary>A section that prints nothing takes no line.</summary>
        Private Shared Sub AddLines(ByVal lines As List(Of String), ByVal sections As IEnumerable(Of Section), ByVal row As DataRow)
            For Each section As Section In sections.Where(Function(s) s.Items.Length > 0)
                lines.Add(String.Join(vbTab, section.Items.Select(Function(item) If(IsField(item), FieldText(item, row), item))))
            Next
        End Sub

        Private Shared Function IsField(ByVal item As String) As Boolean
            Return item.StartsWith("{") AndAlso item.EndsWith("}")
        End Function

        ''' <summary>{table.column} as table and column.</summary>
        Private Shared Function FieldParts(ByVal field As String) As String()
            Return field.Substring(1, field.Length - 2).Split("."c)
        End Function

        Private Shared Function FieldText(ByVal field As String, ByVal row As DataRow) As String
            Dim value As Object = FieldValue(field, row)
            If TypeOf value Is Decimal Then
                Return CDec(value).ToString("N2")
            End If
            Return If(value Is Nothing, "", value.ToString())
        End Function

        ''' <summary>
        ''' The field's value in the row, or in its parent through the DataSet's relation when the
        ''' field names another table; Nothing for DBNull or where there is no such row.
        ''' </summary>
        Private Shared Function FieldValue(ByVal field As String, ByVal row As DataRow) As Object
            Dim parts As String() = FieldParts(field)
            If row IsNot Nothing AndAlso row.Table.TableName <> parts(0) Then
                Dim relation As DataRelation = row.Table.ParentRelations.Cast(Of DataRelation)().FirstOrDefault(Function(r) r.ParentTable.TableName = parts(0))
                row = If(relation Is Nothing, Nothing, row.GetParentRow(relation))
            End If
            If row Is Nothing OrElse row.IsNull(parts(1)) Then
                Return Nothing
            End If
            Return row(parts(1))
        End Function

    End Class

    Public Class ReportClass
        Inherits ReportDocument

        Public Overridable Property ResourceName() As String

        ''' <summary>The layout embedded in the assembly of the report's own class, by the name ending in ResourceName.</summary>
        Friend Overrides Function ReadLayout() As TextReader
            Dim assembly As Reflection.Assembly = Me.GetType().Assembly
            Dim name As String = assembly.GetManifestResourceNames().FirstOrDefault(Function(n) n.EndsWith(Me.ResourceName))
            If name Is Nothing Then
                Throw New MissingManifestResourceException("The report layout " & Me.ResourceName & " is not embedded in " & assembly.GetName().Name & ".")
            End If
            Return New StreamReader(assembly.GetManifestResourceStream(name))
        End Function

    End Class

    Public Class ReportDefinition

        ''' <summary>The layout's sections by position.</summary>
        Public ReadOnly Property Sections() As ReadOnlyCollection(Of Section)

        Friend Sub New(ByVal layout As TextReader)
            Dim list As New List(Of Section)
            Using layout
                Dim line As String = layout.ReadLine()
                Do While line IsNot Nothing
                    If line.Trim() <> "" AndAlso Not line.StartsWith("'") Then
                        Dim fields As String() = line.Split(ControlChars.Tab)
                        list.Add(New Section(fields(0), fields(1), fields.Skip(2).ToArray()))
                    End If
                    line = layout.ReadLine()
                Loop
            End Using
            Me.Sections = list.AsReadOnly()
        End Sub

    End Class

    Public Class Section

        Public ReadOnly Property Name() As String

        ''' <summary>ReportHeader, PageHeader, GroupHeader, Details, GroupFooter, PageFooter or ReportFooter.</summary>
        Friend ReadOnly Kind As String

        ''' <summary>What the section prints, in order: literal text or {table.column}.</summary>
        Friend ReadOnly Items As String()

        Friend Sub New(ByVal name As String, ByVal kind As String, ByVal items As String())
            Me.Name = name
            Me.Kind = kind
            Me.Items = items
        End Sub

    End Class

End Namespace
