' Holds departments and employees in memory as a strongly typed DataSet, with typed tables, rows
' and events layered over the ordinary DataTable and DataRow machinery. Building or deserializing
' an instance first creates the schema, then InitVars caches references to the typed tables, their
' columns and the relation in fields. Every typed accessor reads those cached fields, so they are
' refreshed whenever a table or relation is removed from its collection. An employee refers to a
' department only through its DepartmentID value, which a named relation matches against the
' department ID without enforcing a foreign key. The XML paths rebuild the typed tables by
' wrapping plain tables read from XML and then merging in their columns and data.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization
Imports System.Xml

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Serializable(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.ComponentModel.ToolboxItem(true),  _
 System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 System.Xml.Serialization.XmlRootAttribute("NoveltyDataSet"),  _
 System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Public Class NoveltyDataSet
    Inherits DataSet
    
    ''' <summary>
    ''' Cached typed table. InitClass sets it for a new instance, and InitVars looks it up by name
    ''' later. It is Nothing when no table of that name exists.
    ''' </summary>
    Private tabletblDepartment As tblDepartmentDataTable
    
    Private tabletblEmployee As tblEmployeeDataTable
    
    ''' <summary>
    ''' Cached relation from the department ID column to the employee DepartmentID column. It is
    ''' built without constraints, so it is used only to navigate between rows.
    ''' </summary>
    Private relationFK_tblEmployee_tblDepartment As DataRelation
    
    ''' <summary>
    ''' Backs the SchemaSerializationMode override. IncludeSchema means serialized output carries
    ''' its own schema, and both the deserializing constructor and ReadXmlSerializable branch on the
    ''' mode they find in the input.
    ''' </summary>
    Private _schemaSerializationMode As SchemaSerializationMode = SchemaSerializationMode.IncludeSchema
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        ' BeginInit and EndInit bracket InitClass, so the tables, constraints and relation are
        ' added as a single initialization of the DataSet.
        Me.BeginInit
        Me.InitClass
        ' The handler is attached only after InitClass, so building the schema never triggers it.
        ' It reacts only to removals, which refresh the cached fields through InitVars.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        ' False asks the base not to build the schema itself, because this constructor restores it
        ' from the serialized data below.
        MyBase.New(info, context, false)
        ' In binary format the base has already restored the tables and relations. Each typed
        ' table re-caches its own column fields in its serialization constructor, so
        ' InitVars(False) only re-reads the table and relation fields here.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' The XML path stores the schema as text under the XmlSchema entry. It must be applied
        ' before GetSerializationData reads the rows.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(System.String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As DataSet = New DataSet()
            ds.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
            ' Each known table is rebuilt as its typed class from the plain table parsed from the
            ' schema. A name missing from the schema is skipped, and its field is Nothing after
            ' InitVars.
            If (Not (ds.Tables("tblDepartment")) Is Nothing) Then
                ' The typed wrapper copies only table-level settings, not columns. Merge below
                ' supplies the columns, keys and relation.
                MyBase.Tables.Add(New tblDepartmentDataTable(ds.Tables("tblDepartment")))
            End If
            If (Not (ds.Tables("tblEmployee")) Is Nothing) Then
                MyBase.Tables.Add(New tblEmployeeDataTable(ds.Tables("tblEmployee")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' MissingSchemaAction.Add fills the still-empty typed tables with the columns,
            ' constraints and relation from the parsed schema. False lets incoming values
            ' overwrite local ones rather than preserving local changes.
            Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
            ' InitVars must run after Merge, because only then do the typed tables hold the
            ' columns whose fields it caches.
            Me.InitVars
        Else
            ' Without an included schema, the schema text is read directly into this instance.
            Me.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        ' Rows are read last, once the schema they fill is in place.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        ' As in the default constructor, the handlers are attached after the schema exists, so the
        ' rebuild above does not trigger them.
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    ''' <summary>
    ''' Returns the cached field rather than searching Tables, so its value is whatever InitClass or
    ''' the most recent InitVars stored.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tblDepartment() As tblDepartmentDataTable
        Get
            Return Me.tabletblDepartment
        End Get
    End Property
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tblEmployee() As tblEmployeeDataTable
        Get
            Return Me.tabletblEmployee
        End Get
    End Property
    
    ''' <summary>
    ''' Reads and writes the private field, so the value set here is the one serialization reads and
    ''' the one Clone copies to the new instance.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.ComponentModel.BrowsableAttribute(true),  _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    ''' <summary>
    ''' Returns the base collection unchanged. The Hidden attribute keeps designers from writing
    ''' code for it, because InitClass rebuilds the tables.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    ''' <summary>
    ''' Same as Tables, but for the relation collection.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    ''' <summary>
    ''' The base calls this when it needs the typed schema built on an instance. It runs the same
    ''' InitClass as the default constructor, inside BeginInit and EndInit.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' InitVars re-reads the cached fields from the clone's own collections, so the clone's typed
    ''' properties refer to its own tables and relation rather than to this instance's. The mode is
    ''' copied by hand because it lives in a private field.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As System.Data.DataSet
        Dim cln As NoveltyDataSet = CType(MyBase.Clone,NoveltyDataSet)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    ''' <summary>
    ''' Returning False here, for Relations and for each typed table keeps designers from writing
    ''' code for them, because the constructors rebuild all of them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Reads XML into this instance. With an included schema, Reset first empties the tables and
    ''' relation that InitClass built, which raises Remove events that run InitVars. The input is
    ''' then read into a plain DataSet and copied in through typed wrappers and Merge, in the same
    ''' way as the deserializing constructor.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As DataSet = New DataSet()
            ' ReadXml here takes both schema and rows, so the Merge below brings in data as well
            ' as columns.
            ds.ReadXml(reader)
            If (Not (ds.Tables("tblDepartment")) Is Nothing) Then
                MyBase.Tables.Add(New tblDepartmentDataTable(ds.Tables("tblDepartment")))
            End If
            If (Not (ds.Tables("tblEmployee")) Is Nothing) Then
                MyBase.Tables.Add(New tblEmployeeDataTable(ds.Tables("tblEmployee")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' Without a schema, the XML rows go into the existing typed tables, and InitVars then
            ' refreshes the cached fields.
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Writes this instance's schema to a memory stream and parses it back as an XmlSchema object.
    ''' The callers are the schema provider methods.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream()
        Me.WriteXmlSchema(New XmlTextWriter(stream, Nothing))
        ' The stream must be rewound: after writing, its position is at the end, and the reader
        ' would find nothing to parse.
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New XmlTextReader(stream), Nothing)
    End Function
    
    ''' <summary>
    ''' Refreshes the table fields, each table's column fields and the relation field.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    ''' <summary>
    ''' With initTable False, only the table and relation fields are refreshed; the binary path uses
    ''' this because its tables have already cached their columns. A missing name yields Nothing,
    ''' while a table of that name that is not the typed class makes the CType fail.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tabletblDepartment = CType(MyBase.Tables("tblDepartment"),tblDepartmentDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletblDepartment) Is Nothing) Then
                Me.tabletblDepartment.InitVars
            End If
        End If
        Me.tabletblEmployee = CType(MyBase.Tables("tblEmployee"),tblEmployeeDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletblEmployee) Is Nothing) Then
                Me.tabletblEmployee.InitVars
            End If
        End If
        ' The relation is looked up by name, so if it has been removed, this field becomes
        ' Nothing.
        Me.relationFK_tblEmployee_tblDepartment = Me.Relations("FK_tblEmployee_tblDepartment")
    End Sub
    
    ''' <summary>
    ''' Builds the whole schema in code: two tables, then the relation. The order matters because
    ''' the relation takes column objects from both tables, so those tables must already exist.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "NoveltyDataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/NoveltyDataSet.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        Me.tabletblDepartment = New tblDepartmentDataTable()
        MyBase.Tables.Add(Me.tabletblDepartment)
        Me.tabletblEmployee = New tblEmployeeDataTable()
        MyBase.Tables.Add(Me.tabletblEmployee)
        ' False for createConstraints adds no foreign key. An employee with DepartmentID 7 is
        ' accepted even when there is no department 7, and deleting a department neither cascades
        ' to nor blocks its employees.
        Me.relationFK_tblEmployee_tblDepartment = New DataRelation("FK_tblEmployee_tblDepartment", New DataColumn() {Me.tabletblDepartment.IDColumn}, New DataColumn() {Me.tabletblEmployee.DepartmentIDColumn}, false)
        Me.Relations.Add(Me.relationFK_tblEmployee_tblDepartment)
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializetblDepartment() As Boolean
        Return false
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializetblEmployee() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Refreshes the cached fields when a table or relation leaves its collection. Additions are
    ''' ignored, so a table added later is not reachable through the typed properties until InitVars
    ''' runs.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Supplies the XML schema named by XmlSchemaProviderAttribute. It adds this DataSet's full
    ''' schema to the set and returns a type whose content is any element from the DataSet's
    ''' namespace. A new instance is created only to produce that schema.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        Dim ds As NoveltyDataSet = New NoveltyDataSet()
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function
    
    ''' <summary>
    ''' Handler shape for each table's typed row events. The argument carries the typed row and the
    ''' row action.
    ''' </summary>
    Public Delegate Sub tblDepartmentRowChangeEventHandler(ByVal sender As Object, ByVal e As tblDepartmentRowChangeEvent)
    
    Public Delegate Sub tblEmployeeRowChangeEventHandler(ByVal sender As Object, ByVal e As tblEmployeeRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable(),  _
     System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class tblDepartmentDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        
        ''' <summary>
        ''' Column fields are set by InitClass for a new table, or by InitVars for a table rebuilt
        ''' from a schema. The typed row properties read them.
        ''' </summary>
        Private columnID As DataColumn
        
        Private columnDepartmentName As DataColumn
        
        ''' <summary>
        ''' Builds a table with its full set of columns and its key.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "tblDepartment"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Wraps the settings of a plain table but creates no columns. The callers in this class
        ''' follow it with Merge, which adds the columns.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As DataTable)
            MyBase.New
            Me.TableName = table.TableName
            ' The source table must belong to a DataSet. A setting equal to the DataSet's is not
            ' copied, so the new table keeps inheriting it from whichever DataSet it joins.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their ToString names, not by reference.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        ''' <summary>
        ''' The base restores the columns from the serialized data, and InitVars then caches them in
        ''' the fields.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDColumn() As DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DepartmentNameColumn() As DataColumn
            Get
                Return Me.columnDepartmentName
            End Get
        End Property
        
        ''' <summary>
        ''' Equal to Rows.Count, so it includes rows marked Deleted that have not yet been accepted.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Casts the row at the given position. The cast succeeds because every row of this table
        ''' is created by NewRowFromBuilder. An index outside 0 to Count - 1 throws from Rows.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As tblDepartmentRow
            Get
                Return CType(Me.Rows(index),tblDepartmentRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Typed counterparts of the DataTable row events. The overrides below raise them after the
        ''' base events.
        ''' </summary>
        Public Event tblDepartmentRowChanging As tblDepartmentRowChangeEventHandler
        
        Public Event tblDepartmentRowChanged As tblDepartmentRowChangeEventHandler
        
        Public Event tblDepartmentRowDeleting As tblDepartmentRowChangeEventHandler
        
        Public Event tblDepartmentRowDeleted As tblDepartmentRowChangeEventHandler
        
        ''' <summary>
        ''' Adds a row created by NewtblDepartmentRow. Its ID was assigned from the auto-increment
        ''' sequence when the row was created.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddtblDepartmentRow(ByVal row As tblDepartmentRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Nothing in the ID slot keeps the auto-increment value assigned by NewRow. A Nothing name
        ''' leaves DepartmentName as DBNull, which AllowDBNull False rejects when the row is added.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddtblDepartmentRow(ByVal DepartmentName As String) As tblDepartmentRow
            Dim rowtblDepartmentRow As tblDepartmentRow = CType(Me.NewRow,tblDepartmentRow)
            rowtblDepartmentRow.ItemArray = New Object() {Nothing, DepartmentName}
            Me.Rows.Add(rowtblDepartmentRow)
            Return rowtblDepartmentRow
        End Function
        
        ''' <summary>
        ''' Searches the primary key set by Constraint1 and returns Nothing when no row has the
        ''' given ID. For example, FindByID(-1) returns the first row added locally.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByID(ByVal ID As Integer) As tblDepartmentRow
            Return CType(Me.Rows.Find(New Object() {ID}),tblDepartmentRow)
        End Function
        
        ''' <summary>
        ''' Enumerates Rows, so each item is a tblDepartmentRow, including rows marked Deleted.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' InitVars re-reads the column fields from the clone's own columns, so the clone does not
        ''' refer to this table's column objects.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As DataTable
            Dim cln As tblDepartmentDataTable = CType(MyBase.Clone,tblDepartmentDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' The base calls this to create the empty typed table when it clones or copies this table.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As DataTable
            Return New tblDepartmentDataTable()
        End Function
        
        ''' <summary>
        ''' Looks the columns up by name. A missing name leaves that field Nothing, and the typed
        ''' row properties would then fail on it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnID = Me.Columns("ID")
            Me.columnDepartmentName = Me.Columns("DepartmentName")
        End Sub
        
        ''' <summary>
        ''' The columns are created before the constraint because UniqueConstraint needs the column
        ''' objects. True makes Constraint1 the primary key that FindByID searches.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnID = New DataColumn("ID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnDepartmentName = New DataColumn("DepartmentName", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDepartmentName)
            Me.Constraints.Add(New UniqueConstraint("Constraint1", New DataColumn() {Me.columnID}, true))
            ' New rows take IDs -1, -2, -3 and so on, which no ID the database gives can meet, so
            ' saving rows never clashes with rows not yet saved.
            Me.columnID.AutoIncrement = true
            Me.columnID.AutoIncrementSeed = -1
            Me.columnID.AutoIncrementStep = -1
            Me.columnID.AllowDBNull = false
            ' ReadOnly rejects later writes to ID once the row is in the table, including writes
            ' through the typed ID setter.
            Me.columnID.ReadOnly = true
            Me.columnID.Unique = true
            ' DepartmentName is required and limited to 75 characters. A longer value is rejected
            ' when it is set.
            Me.columnDepartmentName.AllowDBNull = false
            Me.columnDepartmentName.MaxLength = 75
        End Sub
        
        ''' <summary>
        ''' Creates a detached typed row whose ID is already taken from the sequence. The row is not
        ''' in the table until it is added.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewtblDepartmentRow() As tblDepartmentRow
            Return CType(Me.NewRow,tblDepartmentRow)
        End Function
        
        ''' <summary>
        ''' NewRow calls this for every row this table creates, which is why all the CType casts to
        ''' tblDepartmentRow succeed.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New tblDepartmentRow(builder)
        End Function
        
        ''' <summary>
        ''' Lets the base build arrays of tblDepartmentRow whenever it returns rows of this table.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(tblDepartmentRow)
        End Function
        
        ''' <summary>
        ''' Each of these overrides raises the base event first, then the typed event with the same
        ''' row and action.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent tblDepartmentRowChanged(Me, New tblDepartmentRowChangeEvent(CType(e.Row,tblDepartmentRow), e.Action))
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent tblDepartmentRowChanging(Me, New tblDepartmentRowChangeEvent(CType(e.Row,tblDepartmentRow), e.Action))
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent tblDepartmentRowDeleted(Me, New tblDepartmentRowChangeEvent(CType(e.Row,tblDepartmentRow), e.Action))
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent tblDepartmentRowDeleting(Me, New tblDepartmentRowChangeEvent(CType(e.Row,tblDepartmentRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Rows.Remove takes the row out at once instead of marking it Deleted, so it leaves no
        ''' pending delete behind.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemovetblDepartmentRow(ByVal row As tblDepartmentRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Describes this table for XmlSchemaProviderAttribute. The DataSet schema is added to the
        ''' set. The returned type allows any number of schema elements followed by at least one
        ''' diffgram element, with fixed attributes that name the DataSet namespace and this table
        ''' class.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
            Dim ds As NoveltyDataSet = New NoveltyDataSet()
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "tblDepartmentDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable(),  _
     System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class tblEmployeeDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        
        ''' <summary>
        ''' Only ID, FirstName and LastName are made non-null in InitClass. DepartmentID and Salary
        ''' may hold DBNull, which is why their typed getters guard the cast.
        ''' </summary>
        Private columnID As DataColumn
        
        Private columnFirstName As DataColumn
        
        Private columnLastName As DataColumn
        
        Private columnDepartmentID As DataColumn
        
        Private columnSalary As DataColumn
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "tblEmployee"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Uses the same copying rules as the department wrapper: settings are copied only where
        ''' they differ from the owning DataSet's, and no columns are created.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        ''' <summary>
        ''' The base restores the columns, and InitVars caches them in the fields.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDColumn() As DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FirstNameColumn() As DataColumn
            Get
                Return Me.columnFirstName
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LastNameColumn() As DataColumn
            Get
                Return Me.columnLastName
            End Get
        End Property
        
        ''' <summary>
        ''' This is the child side of the relation built in NoveltyDataSet.InitClass, matched
        ''' against the department ID column.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DepartmentIDColumn() As DataColumn
            Get
                Return Me.columnDepartmentID
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SalaryColumn() As DataColumn
            Get
                Return Me.columnSalary
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As tblEmployeeRow
            Get
                Return CType(Me.Rows(index),tblEmployeeRow)
            End Get
        End Property
        
        Public Event tblEmployeeRowChanging As tblEmployeeRowChangeEventHandler
        
        Public Event tblEmployeeRowChanged As tblEmployeeRowChangeEventHandler
        
        Public Event tblEmployeeRowDeleting As tblEmployeeRowChangeEventHandler
        
        Public Event tblEmployeeRowDeleted As tblEmployeeRowChangeEventHandler
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddtblEmployeeRow(ByVal row As tblEmployeeRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' For example, with a parent whose ID is -3, the new row stores DepartmentID -3 and the
        ''' given Salary, and its own ID is the next value from this table's sequence.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddtblEmployeeRow(ByVal FirstName As String, ByVal LastName As String, ByVal parenttblDepartmentRowByFK_tblEmployee_tblDepartment As tblDepartmentRow, ByVal Salary As Decimal) As tblEmployeeRow
            Dim rowtblEmployeeRow As tblEmployeeRow = CType(Me.NewRow,tblEmployeeRow)
            ' The parent's first column, ID, is copied into DepartmentID; with no parent,
            ' DepartmentID stays DBNull. The row is not linked by reference; only the ID value is
            ' stored.
            rowtblEmployeeRow.ItemArray = New Object() {Nothing, FirstName, LastName, If(parenttblDepartmentRowByFK_tblEmployee_tblDepartment Is Nothing, Nothing, parenttblDepartmentRowByFK_tblEmployee_tblDepartment(0)), Salary}
            Me.Rows.Add(rowtblEmployeeRow)
            Return rowtblEmployeeRow
        End Function
        
        ''' <summary>
        ''' Returns Nothing when no employee has the given ID. The search uses the primary key from
        ''' Constraint1.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByID(ByVal ID As Integer) As tblEmployeeRow
            Return CType(Me.Rows.Find(New Object() {ID}),tblEmployeeRow)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' Re-reads all five column fields from the clone's own columns.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As DataTable
            Dim cln As tblEmployeeDataTable = CType(MyBase.Clone,tblEmployeeDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As DataTable
            Return New tblEmployeeDataTable()
        End Function
        
        ''' <summary>
        ''' Re-reads the five column fields by name. Any column that is absent leaves its field
        ''' Nothing.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnID = Me.Columns("ID")
            Me.columnFirstName = Me.Columns("FirstName")
            Me.columnLastName = Me.Columns("LastName")
            Me.columnDepartmentID = Me.Columns("DepartmentID")
            Me.columnSalary = Me.Columns("Salary")
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnID = New DataColumn("ID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnFirstName = New DataColumn("FirstName", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFirstName)
            Me.columnLastName = New DataColumn("LastName", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLastName)
            Me.columnDepartmentID = New DataColumn("DepartmentID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDepartmentID)
            Me.columnSalary = New DataColumn("Salary", GetType(System.Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSalary)
            ' ID is the primary key here as in the department table, starting at -1 and falling by
            ' 1.
            Me.Constraints.Add(New UniqueConstraint("Constraint1", New DataColumn() {Me.columnID}, true))
            Me.columnID.AutoIncrement = true
            Me.columnID.AutoIncrementSeed = -1
            Me.columnID.AutoIncrementStep = -1
            Me.columnID.AllowDBNull = false
            Me.columnID.ReadOnly = true
            Me.columnID.Unique = true
            ' FirstName and LastName are required, with at most 50 and 70 characters respectively.
            ' Salary and DepartmentID get no such limits.
            Me.columnFirstName.AllowDBNull = false
            Me.columnFirstName.MaxLength = 50
            Me.columnLastName.AllowDBNull = false
            Me.columnLastName.MaxLength = 70
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewtblEmployeeRow() As tblEmployeeRow
            Return CType(Me.NewRow,tblEmployeeRow)
        End Function
        
        ''' <summary>
        ''' Every row this table creates is a tblEmployeeRow, so the casts in Item, FindByID and the
        ''' event overrides succeed.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New tblEmployeeRow(builder)
        End Function
        
        ''' <summary>
        ''' GetChildRows on a department builds its array from this row type, which is why
        ''' tblDepartmentRow.GettblEmployeeRows can cast the result to tblEmployeeRow().
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(tblEmployeeRow)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent tblEmployeeRowChanged(Me, New tblEmployeeRowChangeEvent(CType(e.Row,tblEmployeeRow), e.Action))
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent tblEmployeeRowChanging(Me, New tblEmployeeRowChangeEvent(CType(e.Row,tblEmployeeRow), e.Action))
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent tblEmployeeRowDeleted(Me, New tblEmployeeRowChangeEvent(CType(e.Row,tblEmployeeRow), e.Action))
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent tblEmployeeRowDeleting(Me, New tblEmployeeRowChangeEvent(CType(e.Row,tblEmployeeRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Takes the row out at once instead of marking it Deleted.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemovetblEmployeeRow(ByVal row As tblEmployeeRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Has the same schema shape as the department table, with tableTypeName fixed to this
        ''' class.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
            Dim ds As NoveltyDataSet = New NoveltyDataSet()
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "tblEmployeeDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class tblDepartmentRow
        Inherits DataRow
        
        ''' <summary>
        ''' The owning table, cached at construction. Every property reads its column fields through
        ''' it, so InitClass or InitVars must have set them before any row exists.
        ''' </summary>
        Private tabletblDepartment As tblDepartmentDataTable
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tabletblDepartment = CType(Me.Table,tblDepartmentDataTable)
        End Sub
        
        ''' <summary>
        ''' ID is never DBNull, so the cast needs no null guard.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ID() As Integer
            Get
                Return CType(Me(Me.tabletblDepartment.IDColumn),Integer)
            End Get
            Set
                Me(Me.tabletblDepartment.IDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Required column. Setting a value longer than 75 characters throws.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DepartmentName() As String
            Get
                Return CType(Me(Me.tabletblDepartment.DepartmentNameColumn),String)
            End Get
            Set
                Me(Me.tabletblDepartment.DepartmentNameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Looks up the relation by name on each call and returns the employees whose DepartmentID
        ''' equals this row's ID, or an empty array when there are none.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GettblEmployeeRows() As tblEmployeeRow()
            Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_tblEmployee_tblDepartment")),tblEmployeeRow())
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class tblEmployeeRow
        Inherits DataRow
        
        ''' <summary>
        ''' The owning table, cached at construction and used by every property below.
        ''' </summary>
        Private tabletblEmployee As tblEmployeeDataTable
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tabletblEmployee = CType(Me.Table,tblEmployeeDataTable)
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ID() As Integer
            Get
                Return CType(Me(Me.tabletblEmployee.IDColumn),Integer)
            End Get
            Set
                Me(Me.tabletblEmployee.IDColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FirstName() As String
            Get
                Return CType(Me(Me.tabletblEmployee.FirstNameColumn),String)
            End Get
            Set
                Me(Me.tabletblEmployee.FirstNameColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LastName() As String
            Get
                Return CType(Me(Me.tabletblEmployee.LastNameColumn),String)
            End Get
            Set
                Me(Me.tabletblEmployee.LastNameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' DBNull cannot be cast to Integer, so the InvalidCastException is rethrown as a
        ''' StrongTypingException that names the column. Callers check IsDepartmentIDNull first.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DepartmentID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletblEmployee.DepartmentIDColumn),Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'DepartmentID' in table 'tblEmployee' is DBNull.", e)
                End Try
            End Get
            Set
                ' Writing a number replaces any DBNull. SetDepartmentIDNull stores no department.
                Me(Me.tabletblEmployee.DepartmentIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Guarded in the same way as DepartmentID, with IsSalaryNull as the check.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Salary() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletblEmployee.SalaryColumn),Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'Salary' in table 'tblEmployee' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblEmployee.SalaryColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Finds the department whose ID equals DepartmentID. It returns Nothing when DepartmentID
        ''' is DBNull or when no department matches, which the relation allows. Setting it copies
        ''' the parent's ID into DepartmentID, and setting Nothing makes DepartmentID DBNull.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tblDepartmentRow() As tblDepartmentRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_tblEmployee_tblDepartment")),tblDepartmentRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_tblEmployee_tblDepartment"))
            End Set
        End Property
        
        ''' <summary>
        ''' Checking this before reading DepartmentID avoids the StrongTypingException.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDepartmentIDNull() As Boolean
            Return Me.IsNull(Me.tabletblEmployee.DepartmentIDColumn)
        End Function
        
        ''' <summary>
        ''' After this call, tblDepartmentRow returns Nothing and GettblEmployeeRows on any
        ''' department no longer includes this row.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDepartmentIDNull()
            Me(Me.tabletblEmployee.DepartmentIDColumn) = System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Check before reading Salary, for the same reason as IsDepartmentIDNull.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSalaryNull() As Boolean
            Return Me.IsNull(Me.tabletblEmployee.SalaryColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSalaryNull()
            Me(Me.tabletblEmployee.SalaryColumn) = System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class tblDepartmentRowChangeEvent
        Inherits EventArgs
        
        ''' <summary>
        ''' The row and action are captured when the event is raised and exposed read-only.
        ''' </summary>
        Private eventRow As tblDepartmentRow
        
        Private eventAction As DataRowAction
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As tblDepartmentRow, ByVal action As DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As tblDepartmentRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class tblEmployeeRowChangeEvent
        Inherits EventArgs
        
        ''' <summary>
        ''' Same as the department event argument, but for employee rows.
        ''' </summary>
        Private eventRow As tblEmployeeRow
        
        Private eventAction As DataRowAction
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As tblEmployeeRow, ByVal action As DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As tblEmployeeRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
