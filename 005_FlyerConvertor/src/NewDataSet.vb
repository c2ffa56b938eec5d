'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("NewDataSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class NewDataSet
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' These fields cache the typed tables, and InitVars keeps them in step with the Tables
    ''' collection.
    ''' </summary>
    Private tableFlyer As FlyerDataTable
    
    ''' <summary>
    ''' Holds the Label table as last bound by InitClass or InitVars. LabelRow does not read this
    ''' field; each label row keeps its own reference to the table it was built in.
    ''' </summary>
    Private tableLabel As LabelDataTable
    
    ''' <summary>
    ''' Holds the Image table. The Image property returns this field without looking anything up, so
    ''' it is only as current as the last InitClass or InitVars call.
    ''' </summary>
    Private tableImage As ImageDataTable
    
    ''' <summary>
    ''' The relation fields are rebound by InitVars and may be Nothing when a loaded schema has no
    ''' such relation.
    ''' </summary>
    Private relationFlyer_Label As Global.System.Data.DataRelation
    
    ''' <summary>
    ''' Bound to the Flyer_Image relation by InitClass and InitVars. ImageRow.FlyerRow and
    ''' FlyerRow.GetImageRows look the relation up by name on each call instead of reading this
    ''' field.
    ''' </summary>
    Private relationFlyer_Image As Global.System.Data.DataRelation
    
    ''' <summary>
    ''' The mode starts as IncludeSchema, so the schema is serialized together with the rows unless
    ''' a caller changes it.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    ''' <summary>
    ''' Creates a dataset whose Flyer, Label and Image tables are empty and whose two nested
    ''' relations are already in place, ready for ReadXml or for rows added through the typed
    ''' tables.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Sub New()
        ' The base constructor leaves Tables and Relations empty. Everything this dataset defines
        ' comes from InitClass below.
        MyBase.New
        ' BeginInit and EndInit bracket InitClass, so the tables, constraints and relations are
        ' set up as one initialisation step.
        Me.BeginInit
        ' InitClass sets the cached table and relation fields as it creates each object, so this
        ' path needs no InitVars call.
        Me.InitClass
        ' Without this handler, removing a table or relation would leave tableFlyer,
        ' relationFlyer_Label and the like pointing at objects that are no longer in this dataset.
        ' SchemaChanged calls InitVars on each removal.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        ' The handlers are attached only after InitClass, so the tables and relations it adds
        ' never reach SchemaChanged.
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        ' One handler serves both collections, because SchemaChanged looks only at the action and
        ' not at which collection raised it.
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        ' After EndInit the instance holds three empty tables, one primary key, two foreign keys
        ' and two nested relations.
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' Restores a dataset from runtime serialization data. The binary form rebinds the fields and
    ''' returns early. The XML form rebuilds the schema from a string, then reads the rows, then
    ''' attaches the handlers.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        ' False tells the base constructor not to build the schema out of info. This constructor
        ' does that itself below, after deciding between the binary and the XML form.
        MyBase.New(info, context, false)
        ' A binary payload carries the typed tables themselves, and each table's serialization
        ' constructor already rebinds its own columns. Only the dataset-level fields are refreshed
        ' here, with initTable False so the per-table InitVars is not repeated.
        If (Me.IsBinarySerialized(info, context) = true) Then
            ' The table fields and relation fields are still rebound by name here. Only the column
            ' fields inside each table are left alone.
            Me.InitVars(false)
            ' The binary path attaches the same SchemaChanged handler as the XML path below, so
            ' both paths end in the same state.
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            ' Returning here skips the XmlSchema lookup and GetSerializationData, which only the
            ' XML form uses.
            Return
        End If
        ' In the XML form the schema travels as a string under the key XmlSchema. It is applied
        ' before any rows are read, because GetSerializationData needs the tables to exist.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' IncludeSchema rebuilds the typed tables from the schema carried in the stream.
        ' ExcludeSchema reads that schema straight onto this instance.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' A plain DataSet serves as scratch space, so the stream's schema can be inspected
            ' table by table before anything is added to this instance.
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ' Only the schema is read, so ds ends up with table and column definitions but no
            ' rows.
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("Flyer")) Is Nothing) Then
                ' New(table) copies only table-level settings such as name, culture and namespace;
                ' the columns come later from Merge. A table absent from the stream is skipped,
                ' and after InitVars the matching property (Flyer, Label or Image) returns
                ' Nothing.
                MyBase.Tables.Add(New FlyerDataTable(ds.Tables("Flyer")))
            End If
            ' Label is handled like Flyer: a typed table is added only when the stream's schema
            ' has a table of that name.
            If (Not (ds.Tables("Label")) Is Nothing) Then
                MyBase.Tables.Add(New LabelDataTable(ds.Tables("Label")))
            End If
            ' Image follows the same rule. A stream whose schema has only a Flyer table yields a
            ' dataset with one typed table.
            If (Not (ds.Tables("Image")) Is Nothing) Then
                MyBase.Tables.Add(New ImageDataTable(ds.Tables("Image")))
            End If
            ' Dataset-level settings are taken from the stream so that name, prefix, namespace,
            ' culture, case rules and constraint checking match what was saved.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            ' The locale governs string comparison and sorting in every table that does not set
            ' its own.
            Me.Locale = ds.Locale
            ' CaseSensitive decides whether string comparisons in sorting, filtering and unique
            ' checks tell upper case from lower case, for every table that inherits the setting.
            Me.CaseSensitive = ds.CaseSensitive
            ' This value comes from the stream rather than from InitClass, so constraint checking
            ' after a load follows what was saved.
            Me.EnforceConstraints = ds.EnforceConstraints
            ' ds holds only the schema at this point. Merge with MissingSchemaAction.Add therefore
            ' creates the columns, constraints and relations of the empty typed tables added
            ' above. The typed tables must be in place before Merge, because Merge matches tables
            ' by name; if they were missing, the stream's tables would arrive as plain DataTables
            ' and the typed properties would return Nothing. The rows arrive later, in
            ' GetSerializationData.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            ' InitVars binds tableFlyer, tableLabel, tableImage and both relation fields to what
            ' Merge produced. Before this call the typed properties return Nothing.
            Me.InitVars
        Else
            ' This branch adds no typed tables through New(table) and does not call InitVars, so
            ' the cached table and relation fields are not rebound here.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Rows are read only now, once the tables, constraints and relations exist to receive
        ' them.
        Me.GetSerializationData(info, context)
        ' SchemaChanged is attached after loading. From here on, removing a table or a relation
        ' rebinds the cached fields.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        ' Tables is reached through MyBase and Relations through Me. Both name the base
        ' collections, because the shadowing properties return them unchanged.
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    ''' <summary>
    ''' Typed access to the Flyer table. Callers reach flyer rows through its indexer, AddFlyerRow
    ''' and NewFlyerRow rather than through Tables("Flyer").
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Flyer() As FlyerDataTable
        Get
            ' Returns Nothing when the loaded schema had no Flyer table, or when a Flyer table was
            ' removed and InitVars found none.
            Return Me.tableFlyer
        End Get
    End Property
    
    ''' <summary>
    ''' Typed access to the Label table, whose rows point at their flyer through Flyer_Id.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Label() As LabelDataTable
        Get
            ' Returns Nothing when no Label table exists after loading or removal.
            Return Me.tableLabel
        End Get
    End Property
    
    ''' <summary>
    ''' Typed access to the Image table, whose rows point at their flyer through Flyer_Id in the
    ''' same way as labels.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Image() As ImageDataTable
        Get
            ' Returns Nothing if the dataset currently has no Image table.
            Return Me.tableImage
        End Get
    End Property
    
    ''' <summary>
    ''' Overrides the base property so the value is kept in _schemaSerializationMode. Unlike the
    ''' table properties, it is marked Browsable and Visible, so a designer can show it and write
    ''' it.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            ' Reports IncludeSchema unless a caller or Clone has stored another mode.
            Return Me._schemaSerializationMode
        End Get
        Set
            ' The chosen mode lives in this field; serialization reads it and Clone copies it.
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    ''' <summary>
    ''' Code inside this class uses MyBase.Tables and this property interchangeably, since both
    ''' yield the same collection.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            ' The Tables property is shadowed only to hide it from designer serialization. It
            ' returns the same collection as the base class.
            Return MyBase.Tables
        End Get
    End Property
    
    ''' <summary>
    ''' Shadowed like Tables, with Hidden designer visibility. InitClass and InitVars reach the
    ''' relations through this property, which hands back the base collection.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    ''' <summary>
    ''' An override the base DataSet calls when it needs the typed schema built on an instance that
    ''' did not run the public constructor.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        ' This builds the same fixed tables, relations and constraints as the public constructor,
        ' but attaches no SchemaChanged handlers.
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' Returns a new NewDataSet with the same tables, constraints and relations as this one but no
    ''' rows, because the base Clone copies structure only.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        ' InitVars points the clone's typed fields at its own tables and relations rather than at
        ' this instance's.
        Dim cln As NewDataSet = CType(MyBase.Clone,NewDataSet)
        cln.InitVars
        ' SchemaSerializationMode is copied explicitly, so the clone serializes in the same mode.
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        ' The clone stands on its own: its typed fields point at its own tables, and later changes
        ' here do not reach it.
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        ' False keeps designer serialization from writing the Tables collection. The Flyer, Label
        ' and Image properties are marked Content, so their contents are written through them
        ' instead.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        ' Relations are not written by the designer either; InitClass recreates them on
        ' construction.
        Return false
    End Function
    
    ''' <summary>
    ''' Reads this dataset from an XmlReader when it is read through XML serialization. Depending on
    ''' the mode found in the stream, it either replaces the schema with the stream's schema or
    ''' keeps the built-in schema and loads data into it.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        ' The branch is chosen from the content of the reader passed in.
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset clears this instance of its fixed tables and relations, so the schema read
            ' from the stream is not layered on top of them.
            Me.Reset
            ' The reader is first loaded into a scratch DataSet. Its schema and rows are then
            ' moved into typed tables by the same steps the serialization constructor uses.
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ' ReadXml on the scratch DataSet reads any inline schema, or infers one, and loads the
            ' rows in the same pass.
            ds.ReadXml(reader)
            ' Only table names are checked here. The scratch tables' columns are not compared with
            ' the typed ones.
            If (Not (ds.Tables("Flyer")) Is Nothing) Then
                MyBase.Tables.Add(New FlyerDataTable(ds.Tables("Flyer")))
            End If
            ' A stream without Label data yields no Label table here, and after InitVars the Label
            ' property returns Nothing.
            If (Not (ds.Tables("Label")) Is Nothing) Then
                MyBase.Tables.Add(New LabelDataTable(ds.Tables("Label")))
            End If
            If (Not (ds.Tables("Image")) Is Nothing) Then
                MyBase.Tables.Add(New ImageDataTable(ds.Tables("Image")))
            End If
            ' The dataset-level settings are copied in the same order as in the serialization
            ' constructor, before Merge brings in the columns and rows.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Here ds already holds the rows read from the reader, so Merge brings over both the
            ' missing schema pieces and the data. The rows go into the typed tables added just
            ' above because their names match. Any extra table in the stream is added as an
            ' ordinary DataTable.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            ' InitVars now binds tableFlyer, tableLabel and tableImage to the typed tables added
            ' above. It binds the relation fields to whatever relations Merge created, and each
            ' table's column fields to its merged columns.
            Me.InitVars
        Else
            ' In ExcludeSchema mode the schema built by InitClass is kept and the XML is read
            ' straight into it. InitVars then refreshes the cached fields.
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Produces the XmlSchema object that describes this dataset. GetTypedDataSetSchema and the
    ''' three GetTypedTableSchema methods call it on a new instance to get the schema they register.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        ' An in-memory stream holds the written schema so it can be read back without any file.
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        ' The schema is written to memory and parsed back, which yields an XmlSchema object
        ' describing this dataset.
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' Rewinding is needed so XmlSchema.Read starts at the first byte; left at the end, it
        ' would find nothing to read.
        stream.Position = 0
        ' With Nothing as the handler, a schema error raises an exception instead of being
        ' reported.
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    ''' <summary>
    ''' Full rebinding: the dataset's table and relation fields plus every typed table's column
    ''' fields. The load paths, Clone and SchemaChanged call this form.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    ''' <summary>
    ''' Rebinds every cached reference by looking names up in the current collections. It can
    ''' therefore run any number of times, and it leaves a field Nothing for whatever is absent.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' CType throws InvalidCastException if a table named "Flyer" exists but is not a
        ' FlyerDataTable, and yields Nothing when there is no such table. Label and Image below
        ' follow the same rule.
        Me.tableFlyer = CType(MyBase.Tables("Flyer"),FlyerDataTable)
        ' With initTable False, the column fields inside each table are left as they are.
        If (initTable = true) Then
            ' The Nothing check lets a schema without a Flyer table pass through without calling
            ' InitVars on a missing table.
            If (Not (Me.tableFlyer) Is Nothing) Then
                Me.tableFlyer.InitVars
            End If
        End If
        ' Label is rebound with the same cast. Its columns are rebound only when initTable is
        ' True.
        Me.tableLabel = CType(MyBase.Tables("Label"),LabelDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLabel) Is Nothing) Then
                Me.tableLabel.InitVars
            End If
        End If
        ' Image is the last table rebound. Its column fields are refreshed under the same
        ' initTable rule.
        Me.tableImage = CType(MyBase.Tables("Image"),ImageDataTable)
        If (initTable = true) Then
            If (Not (Me.tableImage) Is Nothing) Then
                Me.tableImage.InitVars
            End If
        End If
        ' Relations are looked up by name. Each field is Nothing when its relation is absent, for
        ' example after loading a schema that lacks it.
        Me.relationFlyer_Label = Me.Relations("Flyer_Label")
        ' Both relation lookups go through the shadowing Relations property, which returns the
        ' base collection.
        Me.relationFlyer_Image = Me.Relations("Flyer_Image")
    End Sub
    
    ''' <summary>
    ''' Defines the fixed schema: three tables, a primary key on Flyer.Flyer_Id, two cascading
    ''' foreign keys and two nested relations. Only the public constructor and
    ''' InitializeDerivedDataSet call it, each time inside BeginInit and EndInit.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub InitClass()
        ' The dataset name becomes the root element name of the XML that WriteXml produces.
        Me.DataSetName = "NewDataSet"
        ' An empty prefix writes elements without a namespace prefix.
        Me.Prefix = ""
        ' This namespace is the target namespace of every schema and XML document the dataset
        ' writes. Changing it changes what files it writes and what schemas GetTypedDataSetSchema
        ' compares.
        Me.Namespace = "http://tempuri.org/Flyer.xsd"
        ' With EnforceConstraints False, neither the unique key on Flyer.Flyer_Id nor the two
        ' foreign keys below is checked during edits. A label or image can therefore carry a
        ' Flyer_Id that matches no flyer. Setting the flag to True later checks every row at once
        ' and throws ConstraintException on the first violation.
        Me.EnforceConstraints = false
        ' Set through the overridden property, which stores it in _schemaSerializationMode. The
        ' field already starts with this value.
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        ' All three tables are added before the constraints, because a foreign key can link
        ' columns only between tables of the same dataset.
        Me.tableFlyer = New FlyerDataTable()
        ' Each table arrives with its columns already defined by its own InitClass, so
        ' Flyer_IdColumn exists when the constraints below refer to it.
        MyBase.Tables.Add(Me.tableFlyer)
        Me.tableLabel = New LabelDataTable()
        MyBase.Tables.Add(Me.tableLabel)
        Me.tableImage = New ImageDataTable()
        MyBase.Tables.Add(Me.tableImage)
        ' One variable is reused for both foreign keys. Each key is added to its child table
        ' first, and its rules are then set on the same object.
        Dim fkc As Global.System.Data.ForeignKeyConstraint
        ' The parent column is Flyer.Flyer_Id and the child column is Label.Flyer_Id. As with any
        ' foreign key, the constraint belongs to the child table.
        fkc = New Global.System.Data.ForeignKeyConstraint("Flyer_Label", New Global.System.Data.DataColumn() {Me.tableFlyer.Flyer_IdColumn}, New Global.System.Data.DataColumn() {Me.tableLabel.Flyer_IdColumn})
        ' The rules set on fkc after Add still take effect, because the collection holds this same
        ' constraint object.
        Me.tableLabel.Constraints.Add(fkc)
        ' AcceptRejectRule.None keeps AcceptChanges or RejectChanges on a flyer from being applied
        ' to its labels as well.
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        ' Under the Cascade delete and update rules, deleting a flyer removes its labels, and
        ' changing its Flyer_Id rewrites theirs to the new value.
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        ' The same link as for labels, with the image rows as children.
        fkc = New Global.System.Data.ForeignKeyConstraint("Flyer_Image", New Global.System.Data.DataColumn() {Me.tableFlyer.Flyer_IdColumn}, New Global.System.Data.DataColumn() {Me.tableImage.Flyer_IdColumn})
        Me.tableImage.Constraints.Add(fkc)
        ' As with labels, accepting or rejecting changes on a flyer is not applied to its images.
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        ' Deleting a flyer removes its images, and changing its Flyer_Id rewrites theirs to match.
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        ' The relation is created with createConstraints False because the foreign key and its
        ' cascade rules are already set up above.
        Me.relationFlyer_Label = New Global.System.Data.DataRelation("Flyer_Label", New Global.System.Data.DataColumn() {Me.tableFlyer.Flyer_IdColumn}, New Global.System.Data.DataColumn() {Me.tableLabel.Flyer_IdColumn}, false)
        ' Nested makes the XML output write each Label element inside its Flyer element. Flyer_Id
        ' has MappingType.Hidden and is not written as an element of its own, so the nesting is
        ' what ties a label to its flyer in the file.
        Me.relationFlyer_Label.Nested = true
        ' Once the relation is added, it can be found by the name Flyer_Label, which is how
        ' LabelRow.FlyerRow and FlyerRow.GetLabelRows reach it.
        Me.Relations.Add(Me.relationFlyer_Label)
        ' Same parent column as Flyer_Label, with Image as the child. ImageRow.FlyerRow and
        ' FlyerRow.GetImageRows look it up by the name Flyer_Image.
        Me.relationFlyer_Image = New Global.System.Data.DataRelation("Flyer_Image", New Global.System.Data.DataColumn() {Me.tableFlyer.Flyer_IdColumn}, New Global.System.Data.DataColumn() {Me.tableImage.Flyer_IdColumn}, false)
        ' Image elements are likewise written inside their Flyer element.
        Me.relationFlyer_Image.Nested = true
        ' After this, Label and Image are each linked to Flyer by both a foreign key constraint
        ' and a relation, and each pair uses the same columns.
        Me.Relations.Add(Me.relationFlyer_Image)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeFlyer() As Boolean
        ' False stops the designer from writing the Flyer property itself.
        Return false
    End Function
    
    ''' <summary>
    ''' Tells the designer not to write the Label property, as ShouldSerializeFlyer does for Flyer.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeLabel() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' The Image property is left out of designer serialization in the same way.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeImage() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Handler that the constructors attach to both the Tables and the Relations collections. It
    ''' keeps the cached fields from pointing at objects that have been taken out of this dataset.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        ' Additions are ignored. A table or relation added later is not seen by the typed
        ' properties until InitVars runs for some other reason.
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            ' The full InitVars runs, so removing a single relation also rebinds every table's
            ' column fields.
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Schema provider named by the XmlSchemaProvider attribute on the class. XML serialization
    ''' calls it to get the type that represents NewDataSet and to make sure the dataset's schema is
    ''' present in xs.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        ' A new dataset supplies the fixed schema and namespace, independent of what any existing
        ' instance has loaded.
        Dim ds As NewDataSet = New NewDataSet()
        ' The returned type is only a wrapper: a sequence that holds one wildcard element.
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        ' The returned type accepts any element in the dataset's namespace. The actual structure
        ' lives in dsSchema, which is added to xs below.
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        ' The wildcard takes its namespace from the new instance, which InitClass set, so it
        ' matches the target namespace of dsSchema.
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        ' The schema is written from a fresh instance, so it describes the three fixed tables
        ' whatever xs or any caller holds.
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' Only schemas with the same target namespace are compared. If xs has none, dsSchema is
        ' added straight away.
        If xs.Contains(dsSchema.TargetNamespace) Then
            ' s1 receives this dataset's schema as bytes and s2 each candidate's, so an equal
            ' schema already in xs is spotted and not added twice.
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                ' s1 is written once, before the loop, and serves as the reference for every
                ' comparison.
                dsSchema.Write(s1)
                ' xs.Schemas(namespace) yields only the schemas registered under this target
                ' namespace, so schemas for other namespaces are never compared.
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    ' s2 is reused for each candidate. Truncating it first stops bytes left over
                    ' from a longer earlier schema from counting.
                    s2.SetLength(0)
                    ' Write starts at the beginning of s2, because SetLength(0) also moved its
                    ' position back to zero.
                    schema.Write(s2)
                    ' A candidate whose serialized length differs is passed over without comparing
                    ' bytes.
                    If (s1.Length = s2.Length) Then
                        ' Both streams are rewound before comparing. An earlier candidate may have
                        ' read s1 to its end, and s2 was just written to its end.
                        s1.Position = 0
                        s2.Position = 0
                        
                        ' The loop compares byte by byte and stops at the first unequal pair.
                        ' AndAlso stops reading once s1 is exhausted.
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        ' Reaching the end of s1 counts as a match. The schema already in xs is
                        ' then used and no copy is added.
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                ' The Finally block closes both streams, including on the early Return.
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        ' This point is reached when xs holds no schema for the namespace, or when none of them
        ' compared equal.
        xs.Add(dsSchema)
        ' The same wrapper type is returned whether dsSchema was added here or an equal schema was
        ' found above.
        Return type
    End Function
    
    ''' <summary>
    ''' Signature of the four row events on FlyerDataTable. The handler receives the table as sender
    ''' and a FlyerRowChangeEvent holding the typed row and the action.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub FlyerRowChangeEventHandler(ByVal sender As Object, ByVal e As FlyerRowChangeEvent)
    
    ''' <summary>
    ''' Signature of the row events on LabelDataTable, carrying a LabelRow and its action.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub LabelRowChangeEventHandler(ByVal sender As Object, ByVal e As LabelRowChangeEvent)
    
    ''' <summary>
    ''' Signature of the row events on ImageDataTable, carrying an ImageRow and its action.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub ImageRowChangeEventHandler(ByVal sender As Object, ByVal e As ImageRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class FlyerDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' InitClass creates each column field and InitVars rebinds it. The ...Column properties
        ''' and every FlyerRow accessor read these fields rather than looking columns up by name.
        ''' </summary>
        Private columnSize As Global.System.Data.DataColumn
        
        Private columnZoomFactor As Global.System.Data.DataColumn
        
        Private columnBackgroundImageName As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Background image data is declared as a String column, like every Flyer field except the
        ''' key.
        ''' </summary>
        Private columnBackgroundImageData As Global.System.Data.DataColumn
        
        Private columnFlyerDPI As Global.System.Data.DataColumn
        
        Private columnBackColor As Global.System.Data.DataColumn
        
        Private columnFlyerColorType As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' FlyerThumbnail is the last text column, and Flyer_Id follows it.
        ''' </summary>
        Private columnFlyerThumbnail As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' The key column. InitClass adds it ninth, at index 8, the position AddLabelRow and
        ''' AddImageRow read from a parent flyer row.
        ''' </summary>
        Private columnFlyer_Id As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Creates an empty Flyer table with its nine columns and primary key. CreateInstance and
        ''' the dataset's InitClass both use this constructor.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' The dataset's InitVars, Merge and the relation lookups all find this table by the
            ' name Flyer.
            Me.TableName = "Flyer"
            ' BeginInit and EndInit bracket InitClass, so the columns and the key constraint are
            ' set up as one initialisation step.
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Builds a typed table that copies only table-level settings from table, for the dataset's
        ''' load paths. table must belong to a DataSet, because the comparisons below read
        ''' table.DataSet.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            ' The name is kept, so Merge and InitVars find the table under the same name.
            Me.TableName = table.TableName
            ' A table-level setting is copied only where the source table differs from its own
            ' dataset. A table that inherited its case rules, culture or namespace therefore keeps
            ' inheriting them from this dataset.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Cultures are compared by their name strings.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            ' The prefix is always copied, even when it matches the dataset's.
            Me.Prefix = table.Prefix
            ' MinimumCapacity is carried over, so the initial row allocation matches the source
            ' table.
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        ''' <summary>
        ''' Restores a Flyer table from runtime serialization data, including when the table is part
        ''' of a binary dataset payload.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            ' The base constructor restores the columns and rows; InitVars then binds the column
            ' fields to them.
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        ''' <summary>
        ''' Index 0 of the Flyer table and the Size parameter of AddFlyerRow. Like every ...Column
        ''' property, it returns the field InitVars bound, so it is Nothing when a loaded schema
        ''' lacks the column.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SizeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSize
            End Get
        End Property
        
        ''' <summary>
        ''' Index 1, filled from the ZoomFactor parameter of AddFlyerRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ZoomFactorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnZoomFactor
            End Get
        End Property
        
        ''' <summary>
        ''' Index 2, filled from the BackgroundImageName parameter of AddFlyerRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property BackgroundImageNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBackgroundImageName
            End Get
        End Property
        
        ''' <summary>
        ''' Index 3, filled from the BackgroundImageData parameter of AddFlyerRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property BackgroundImageDataColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBackgroundImageData
            End Get
        End Property
        
        ''' <summary>
        ''' Index 4, filled from the FlyerDPI parameter of AddFlyerRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FlyerDPIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFlyerDPI
            End Get
        End Property
        
        ''' <summary>
        ''' Index 5, filled from the BackColor parameter of AddFlyerRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property BackColorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBackColor
            End Get
        End Property
        
        ''' <summary>
        ''' Index 6, filled from the FlyerColorType parameter of AddFlyerRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FlyerColorTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFlyerColorType
            End Get
        End Property
        
        ''' <summary>
        ''' Index 7, the last text value that AddFlyerRow fills.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FlyerThumbnailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFlyerThumbnail
            End Get
        End Property
        
        ''' <summary>
        ''' Index 8, the Integer key. The dataset's foreign keys and relations use this column
        ''' object as their parent column.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Flyer_IdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFlyer_Id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                ' Rows.Count includes rows marked Deleted but not yet accepted, and reading the
                ' fields of such a row throws.
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As FlyerRow
            Get
                ' The index must lie between 0 and Count - 1. The cast holds because
                ' NewRowFromBuilder creates every row as a FlyerRow.
                Return CType(Me.Rows(index),FlyerRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Raised from OnRowChanging after the base RowChanging handlers, before a change to a
        ''' flyer row is applied.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event FlyerRowChanging As FlyerRowChangeEventHandler
        
        ''' <summary>
        ''' Raised from OnRowChanged once a change to a flyer row has been applied. e.Action tells
        ''' which kind of change it was.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event FlyerRowChanged As FlyerRowChangeEventHandler
        
        ''' <summary>
        ''' Raised from OnRowDeleting while the flyer row's values can still be read.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event FlyerRowDeleting As FlyerRowChangeEventHandler
        
        ''' <summary>
        ''' Raised from OnRowDeleted after the flyer row has been marked Deleted.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event FlyerRowDeleted As FlyerRowChangeEventHandler
        
        ''' <summary>
        ''' Adds a row the caller built, usually one from NewFlyerRow whose fields were set first.
        ''' Its Flyer_Id was assigned when the row was created, not when it is added.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddFlyerRow(ByVal row As FlyerRow)
            ' The row should come from NewFlyerRow on this table. A row that already belongs to a
            ' table is rejected.
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Creates, fills and adds a flyer in one call and returns it, so the caller can read its
        ''' Flyer_Id or pass it as the parent to AddLabelRow and AddImageRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddFlyerRow(ByVal Size As String, ByVal ZoomFactor As String, ByVal BackgroundImageName As String, ByVal BackgroundImageData As String, ByVal FlyerDPI As String, ByVal BackColor As String, ByVal FlyerColorType As String, ByVal FlyerThumbnail As String) As FlyerRow
            ' NewRow assigns the AutoIncrement Flyer_Id before ItemArray is applied.
            Dim rowFlyerRow As FlyerRow = CType(Me.NewRow,FlyerRow)
            ' The nine entries follow the InitClass column order. The last one, Nothing, stands
            ' for Flyer_Id.
            Dim columnValuesArray() As Object = New Object() {Size, ZoomFactor, BackgroundImageName, BackgroundImageData, FlyerDPI, BackColor, FlyerColorType, FlyerThumbnail, Nothing}
            ' An entry of Nothing leaves the column's current value, so the key that NewRow gave
            ' this row survives. Three calls on a new table yield Flyer_Id 0, 1 and 2.
            rowFlyerRow.ItemArray = columnValuesArray
            ' Rows.Add raises RowChanging and RowChanged with the Add action, and these surface as
            ' FlyerRowChanging and FlyerRowChanged.
            Me.Rows.Add(rowFlyerRow)
            ' The returned row is already attached to the table, so it can serve as a parent
            ' straight away.
            Return rowFlyerRow
        End Function
        
        ''' <summary>
        ''' Implementing IEnumerable lets a For Each loop run over the table itself instead of over
        ''' Rows.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            ' The enumerator yields the underlying rows, each one a FlyerRow, so a For Each loop
            ' can declare its variable as FlyerRow.
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' Returns a FlyerDataTable with the same columns and constraints as this one but no rows.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As FlyerDataTable = CType(MyBase.Clone,FlyerDataTable)
            ' After the base copies the schema, the clone's column fields are not yet bound.
            ' InitVars points them at the clone's own columns, not at this table's.
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' The base Clone and Copy create their new table through this method, so they return a
            ' FlyerDataTable rather than a plain DataTable.
            Return New FlyerDataTable()
        End Function
        
        ''' <summary>
        ''' Called by the dataset's InitVars, by Clone and by the serialization constructor, each
        ''' time the column objects may have been replaced.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            ' Columns are looked up by name. A column missing from a loaded schema leaves its
            ' field Nothing, and any property reading that field then fails.
            Me.columnSize = MyBase.Columns("Size")
            Me.columnZoomFactor = MyBase.Columns("ZoomFactor")
            Me.columnBackgroundImageName = MyBase.Columns("BackgroundImageName")
            Me.columnBackgroundImageData = MyBase.Columns("BackgroundImageData")
            Me.columnFlyerDPI = MyBase.Columns("FlyerDPI")
            Me.columnBackColor = MyBase.Columns("BackColor")
            Me.columnFlyerColorType = MyBase.Columns("FlyerColorType")
            Me.columnFlyerThumbnail = MyBase.Columns("FlyerThumbnail")
            ' Flyer_Id is looked up by name like the others. FlyerRow.Flyer_Id reads it through
            ' this field, while AddLabelRow and AddImageRow reach the same column by position.
            Me.columnFlyer_Id = MyBase.Columns("Flyer_Id")
        End Sub
        
        ''' <summary>
        ''' Defines the nine Flyer columns in a fixed order, then the key constraint and the key
        ''' column's flags. Code elsewhere relies on both the names and the order.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            ' Every Flyer column except Flyer_Id holds text. Size, zoom, DPI and colours are
            ' stored as strings, and turning them into numbers or colours is left to the caller.
            ' MappingType.Element writes each value as a child element.
            Me.columnSize = New Global.System.Data.DataColumn("Size", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            ' Adding a column gives it the next ordinal, so Size takes index 0.
            MyBase.Columns.Add(Me.columnSize)
            Me.columnZoomFactor = New Global.System.Data.DataColumn("ZoomFactor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZoomFactor)
            ' BackgroundImageName takes index 2, and BackgroundImageData takes index 3 below.
            Me.columnBackgroundImageName = New Global.System.Data.DataColumn("BackgroundImageName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBackgroundImageName)
            Me.columnBackgroundImageData = New Global.System.Data.DataColumn("BackgroundImageData", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBackgroundImageData)
            ' FlyerDPI takes index 4. BackColor and FlyerColorType follow at 5 and 6.
            Me.columnFlyerDPI = New Global.System.Data.DataColumn("FlyerDPI", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFlyerDPI)
            Me.columnBackColor = New Global.System.Data.DataColumn("BackColor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBackColor)
            Me.columnFlyerColorType = New Global.System.Data.DataColumn("FlyerColorType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFlyerColorType)
            ' FlyerThumbnail takes index 7, the last text column.
            Me.columnFlyerThumbnail = New Global.System.Data.DataColumn("FlyerThumbnail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFlyerThumbnail)
            ' Flyer_Id is the Integer key linking a flyer to its labels and images.
            ' MappingType.Hidden keeps it out of the XML as an element; the nested relations carry
            ' the link instead.
            Me.columnFlyer_Id = New Global.System.Data.DataColumn("Flyer_Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Hidden)
            ' Flyer_Id is added last, at index 8.
            MyBase.Columns.Add(Me.columnFlyer_Id)
            ' The True argument makes this unique constraint the primary key as well, so Rows.Find
            ' looks flyers up by Flyer_Id.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnFlyer_Id}, true))
            ' AutoIncrement with the default seed 0 and step 1 numbers flyers 0, 1, 2 in the order
            ' they are created. Deleting a row does not reuse its number: after creating three
            ' flyers and removing one, the next flyer still gets 3. AddFlyerRow depends on this to
            ' supply the key.
            Me.columnFlyer_Id.AutoIncrement = true
            ' A flyer can never hold DBNull here, which is why the FlyerRow.Flyer_Id getter has no
            ' DBNull guard.
            Me.columnFlyer_Id.AllowDBNull = false
            Me.columnFlyer_Id.Unique = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewFlyerRow() As FlyerRow
            ' The new row is detached. It already has its key, but it does not appear in Rows
            ' until AddFlyerRow is called.
            Return CType(Me.NewRow,FlyerRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' This makes every row produced by NewRow, NewFlyerRow, Merge or ReadXml a FlyerRow,
            ' which the casts in Item and NewFlyerRow rely on.
            Return New FlyerRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' GetRowType tells the base class which element type to use when it builds row arrays.
            Return GetType(FlyerRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            ' The base method runs first, so plain RowChanged handlers see the change before
            ' FlyerRowChanged handlers. Both receive the same row and action.
            RaiseEvent FlyerRowChanged(Me, New FlyerRowChangeEvent(CType(e.Row,FlyerRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            ' This fires before the change is committed; an exception thrown by a handler stops
            ' the change.
            RaiseEvent FlyerRowChanging(Me, New FlyerRowChangeEvent(CType(e.Row,FlyerRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            ' By now the row is in the Deleted state, and reading its current values throws.
            ' Handlers can read only the Original version.
            RaiseEvent FlyerRowDeleted(Me, New FlyerRowChangeEvent(CType(e.Row,FlyerRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            ' The row's fields can still be read here, before it is marked Deleted.
            RaiseEvent FlyerRowDeleting(Me, New FlyerRowChangeEvent(CType(e.Row,FlyerRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveFlyerRow(ByVal row As FlyerRow)
            ' Rows.Remove takes the row out at once rather than marking it Deleted, so it will not
            ' be written out as a pending deletion.
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Schema provider named by the XmlSchemaProvider attribute on FlyerDataTable. It returns a
        ''' wrapper type for the table and makes sure the full dataset schema is in xs.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            ' A new dataset supplies the namespace and the full schema that this table's type
            ' refers to.
            Dim ds As NewDataSet = New NewDataSet()
            ' any1 and any2 make up a two-part sequence: first the optional schema part, then the
            ' data part.
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            ' The table type begins with any number of XSD elements, processed laxly, so an inline
            ' schema may precede the data.
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            ' Then exactly one diffgram element follows; MinOccurs is 1 and MaxOccurs keeps its
            ' default of 1.
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            ' Two fixed attributes sit on the wrapper type itself, outside the sequence.
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            ' The fixed namespace attribute ties the table type to this dataset's namespace.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            ' tableTypeName names the typed class that should receive the table when it is read
            ' back.
            attribute2.FixedValue = "FlyerDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            ' The schema comes from a whole new dataset, so registering the Flyer table's type
            ' also brings in the definitions of the Label and Image tables.
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' As for the dataset schema, an equal schema already present in xs is reused instead
            ' of being added again.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    ' s1 receives this schema once. Its length is the first test applied to each
                    ' candidate.
                    dsSchema.Write(s1)
                    ' Only schemas registered under the same target namespace are compared.
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        ' Truncating s2 lets one stream serve every candidate without leftover
                        ' bytes.
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' The lengths must be equal before any byte is compared.
                        If (s1.Length = s2.Length) Then
                            ' Both positions go back to zero, because earlier writes or reads left
                            ' them at the end.
                            s1.Position = 0
                            s2.Position = 0
                            
                            ' The bytes are compared until the first mismatch or the end of s1,
                            ' and reaching the end counts as equal.
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            ' Reaching the end of s1 means every byte matched, so the schema
                            ' already in xs is kept and nothing is added.
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' The dataset schema is added only when no equal one was found under its namespace.
            xs.Add(dsSchema)
            ' The same wrapper is returned whether dsSchema was added or an equal one was already
            ' present.
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class LabelDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Column fields for the twenty-two Label columns, set by InitClass and rebound by
        ''' InitVars. LabelRow reaches every column through them.
        ''' </summary>
        Private columnControlName As Global.System.Data.DataColumn
        
        Private columnSequenceNo As Global.System.Data.DataColumn
        
        Private columnSubType As Global.System.Data.DataColumn
        
        Private columnXLoc As Global.System.Data.DataColumn
        
        Private columnYLoc As Global.System.Data.DataColumn
        
        Private columnHeight As Global.System.Data.DataColumn
        
        Private columnWidth As Global.System.Data.DataColumn
        
        Private columnOutline As Global.System.Data.DataColumn
        
        Private columnOutlineColor As Global.System.Data.DataColumn
        
        Private columnShadow As Global.System.Data.DataColumn
        
        Private columnShadowColor As Global.System.Data.DataColumn
        
        Private columnShadowDirection As Global.System.Data.DataColumn
        
        Private columnAngle As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' The Text column sits at index 13. ImageDataTable has ImageName at that position instead.
        ''' </summary>
        Private columnText As Global.System.Data.DataColumn
        
        Private columnFontName As Global.System.Data.DataColumn
        
        Private columnFontStyle As Global.System.Data.DataColumn
        
        Private columnFontSize As Global.System.Data.DataColumn
        
        Private columnTextAlign As Global.System.Data.DataColumn
        
        Private columnTextFaceColor As Global.System.Data.DataColumn
        
        Private columnAccessibleName As Global.System.Data.DataColumn
        
        Private columnSubTypeParameters As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' The foreign key column. InitClass adds it last, at index 21, the slot AddLabelRow fills
        ''' from the parent flyer.
        ''' </summary>
        Private columnFlyer_Id As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Creates an empty Label table with twenty-two columns. It defines no constraints of its
        ''' own; the dataset's InitClass adds the foreign key to Flyer.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' The dataset looks this table up by the name Label, both in InitVars and in the
            ' scratch DataSet during a load.
            Me.TableName = "Label"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Copies table-level settings by the same rules as the FlyerDataTable constructor. Columns
        ''' and rows come later from Merge.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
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
        ''' Restores a serialized Label table, then rebinds its twenty-two column fields.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        ''' <summary>
        ''' Index 0, filled from the ControlName parameter of AddLabelRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ControlNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnControlName
            End Get
        End Property
        
        ''' <summary>
        ''' Index 1, filled from the SequenceNo parameter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SequenceNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSequenceNo
            End Get
        End Property
        
        ''' <summary>
        ''' Index 2, filled from the SubType parameter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SubTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSubType
            End Get
        End Property
        
        ''' <summary>
        ''' Index 3, filled from the XLoc parameter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property XLocColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnXLoc
            End Get
        End Property
        
        ''' <summary>
        ''' Index 4, filled from the YLoc parameter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property YLocColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnYLoc
            End Get
        End Property
        
        ''' <summary>
        ''' Index 5, filled from the Height parameter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property HeightColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHeight
            End Get
        End Property
        
        ''' <summary>
        ''' Index 6, filled from the Width parameter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property WidthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWidth
            End Get
        End Property
        
        ''' <summary>
        ''' Index 7, filled from the Outline parameter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OutlineColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOutline
            End Get
        End Property
        
        ''' <summary>
        ''' Index 8 of the Label table, OutlineColor. In a Flyer row, index 8 is Flyer_Id instead.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OutlineColorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOutlineColor
            End Get
        End Property
        
        ''' <summary>
        ''' Index 9, filled from the Shadow parameter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ShadowColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShadow
            End Get
        End Property
        
        ''' <summary>
        ''' Index 10, filled from the ShadowColor parameter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ShadowColorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShadowColor
            End Get
        End Property
        
        ''' <summary>
        ''' Index 11, filled from the ShadowDirection parameter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ShadowDirectionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShadowDirection
            End Get
        End Property
        
        ''' <summary>
        ''' Index 12, Angle. Up to this index, Label and Image have the same columns in the same
        ''' positions.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AngleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAngle
            End Get
        End Property
        
        ''' <summary>
        ''' Index 13, filled from the Text parameter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TextColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnText
            End Get
        End Property
        
        ''' <summary>
        ''' Index 14, filled from the FontName parameter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FontNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFontName
            End Get
        End Property
        
        ''' <summary>
        ''' Index 15, filled from the FontStyle parameter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FontStyleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFontStyle
            End Get
        End Property
        
        ''' <summary>
        ''' Index 16, filled from the FontSize parameter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FontSizeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFontSize
            End Get
        End Property
        
        ''' <summary>
        ''' Index 17, filled from the TextAlign parameter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TextAlignColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTextAlign
            End Get
        End Property
        
        ''' <summary>
        ''' Index 18, filled from the TextFaceColor parameter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TextFaceColorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTextFaceColor
            End Get
        End Property
        
        ''' <summary>
        ''' Index 19, filled from the AccessibleName parameter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AccessibleNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccessibleName
            End Get
        End Property
        
        ''' <summary>
        ''' Index 20, SubTypeParameters, the last text column.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SubTypeParametersColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSubTypeParameters
            End Get
        End Property
        
        ''' <summary>
        ''' Index 21, the column that the Flyer_Label constraint and relation use as their child
        ''' column.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Flyer_IdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFlyer_Id
            End Get
        End Property
        
        ''' <summary>
        ''' Equal to Rows.Count. Item accepts indexes from 0 up to one less than this value.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As LabelRow
            Get
                ' The index runs from 0 to Count - 1, and rows marked Deleted still occupy slots.
                Return CType(Me.Rows(index),LabelRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Raised from OnRowChanging after the base handlers, before a change to a label is
        ''' applied.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event LabelRowChanging As LabelRowChangeEventHandler
        
        ''' <summary>
        ''' Raised from OnRowChanged once a change to a label has been applied.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event LabelRowChanged As LabelRowChangeEventHandler
        
        ''' <summary>
        ''' Raised from OnRowDeleting while the label's values can still be read.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event LabelRowDeleting As LabelRowChangeEventHandler
        
        ''' <summary>
        ''' Raised from OnRowDeleted after the label has been marked Deleted.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event LabelRowDeleted As LabelRowChangeEventHandler
        
        ''' <summary>
        ''' Adds a label the caller built, usually one from NewLabelRow whose fields were set first.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddLabelRow(ByVal row As LabelRow)
            ' The label keeps whatever Flyer_Id it already holds; adding it does not link it to a
            ' flyer.
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Creates, fills and adds a label in one call and returns the attached row. The parent
        ''' flyer, when given, supplies the label's Flyer_Id.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddLabelRow(ByVal ControlName As String, ByVal SequenceNo As String, ByVal SubType As String, ByVal XLoc As String, ByVal YLoc As String, ByVal Height As String, ByVal Width As String, ByVal Outline As String, ByVal OutlineColor As String, ByVal Shadow As String, ByVal ShadowColor As String, ByVal ShadowDirection As String, ByVal Angle As String, ByVal Text As String, ByVal FontName As String, ByVal FontStyle As String, ByVal FontSize As String, ByVal TextAlign As String, ByVal TextFaceColor As String, ByVal AccessibleName As String, ByVal SubTypeParameters As String, ByVal parentFlyerRowByFlyer_Label As FlyerRow) As LabelRow
            ' NewRow starts every column at DBNull, because no Label column has a default value or
            ' AutoIncrement.
            Dim rowLabelRow As LabelRow = CType(Me.NewRow,LabelRow)
            ' ItemArray assigns values by position, so this order must match InitClass: twenty-one
            ' text values, then Flyer_Id at index 21. An entry of Nothing leaves that column's
            ' current value in place rather than overwriting it.
            Dim columnValuesArray() As Object = New Object() {ControlName, SequenceNo, SubType, XLoc, YLoc, Height, Width, Outline, OutlineColor, Shadow, ShadowColor, ShadowDirection, Angle, Text, FontName, FontStyle, FontSize, TextAlign, TextFaceColor, AccessibleName, SubTypeParameters, Nothing}
            If (Not (parentFlyerRowByFlyer_Label) Is Nothing) Then
                ' Index 8 is the ninth column of the Flyer table, Flyer_Id, in the order
                ' FlyerDataTable.InitClass adds columns. The lookup is by position, so adding a
                ' Flyer column ahead of Flyer_Id would copy the wrong value into this label's
                ' foreign key. With no parent passed, slot 21 stays Nothing, Flyer_Id keeps the
                ' DBNull it was created with, and no flyer's GetLabelRows will return the label.
                columnValuesArray(21) = parentFlyerRowByFlyer_Label(8)
            End If
            ' Assigning ItemArray converts each value to its column's type. The Integer taken from
            ' the parent fits index 21 directly.
            rowLabelRow.ItemArray = columnValuesArray
            ' Adding the row raises LabelRowChanging and LabelRowChanged with the Add action.
            Me.Rows.Add(rowLabelRow)
            Return rowLabelRow
        End Function
        
        ''' <summary>
        ''' Enumerates Rows, so each item can be taken as a LabelRow in a For Each loop.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' The base Clone builds its new table through CreateInstance, which is why this cast
            ' holds.
            Dim cln As LabelDataTable = CType(MyBase.Clone,LabelDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' Supplies a fresh LabelDataTable for the base Clone and Copy to fill.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New LabelDataTable()
        End Function
        
        ''' <summary>
        ''' Called by the dataset's InitVars, by Clone and by the serialization constructor.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            ' Each field is rebound by name. A column absent after a load leaves its field
            ' Nothing, and the matching LabelRow property then fails.
            Me.columnControlName = MyBase.Columns("ControlName")
            Me.columnSequenceNo = MyBase.Columns("SequenceNo")
            Me.columnSubType = MyBase.Columns("SubType")
            Me.columnXLoc = MyBase.Columns("XLoc")
            Me.columnYLoc = MyBase.Columns("YLoc")
            Me.columnHeight = MyBase.Columns("Height")
            Me.columnWidth = MyBase.Columns("Width")
            Me.columnOutline = MyBase.Columns("Outline")
            Me.columnOutlineColor = MyBase.Columns("OutlineColor")
            Me.columnShadow = MyBase.Columns("Shadow")
            Me.columnShadowColor = MyBase.Columns("ShadowColor")
            Me.columnShadowDirection = MyBase.Columns("ShadowDirection")
            Me.columnAngle = MyBase.Columns("Angle")
            Me.columnText = MyBase.Columns("Text")
            Me.columnFontName = MyBase.Columns("FontName")
            Me.columnFontStyle = MyBase.Columns("FontStyle")
            Me.columnFontSize = MyBase.Columns("FontSize")
            Me.columnTextAlign = MyBase.Columns("TextAlign")
            Me.columnTextFaceColor = MyBase.Columns("TextFaceColor")
            Me.columnAccessibleName = MyBase.Columns("AccessibleName")
            Me.columnSubTypeParameters = MyBase.Columns("SubTypeParameters")
            Me.columnFlyer_Id = MyBase.Columns("Flyer_Id")
        End Sub
        
        ''' <summary>
        ''' Defines the twenty-two Label columns: all text except the Integer Flyer_Id, with no key
        ''' or constraint of their own.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            ' Label columns are added in the order that AddLabelRow's value array follows.
            ' Flyer_Id must remain last, at index 21, for that array to line up.
            Me.columnControlName = New Global.System.Data.DataColumn("ControlName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            ' ControlName takes index 0. Each column added after it takes the next index, in the
            ' order of this method.
            MyBase.Columns.Add(Me.columnControlName)
            Me.columnSequenceNo = New Global.System.Data.DataColumn("SequenceNo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSequenceNo)
            Me.columnSubType = New Global.System.Data.DataColumn("SubType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSubType)
            Me.columnXLoc = New Global.System.Data.DataColumn("XLoc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnXLoc)
            Me.columnYLoc = New Global.System.Data.DataColumn("YLoc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnYLoc)
            Me.columnHeight = New Global.System.Data.DataColumn("Height", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHeight)
            Me.columnWidth = New Global.System.Data.DataColumn("Width", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWidth)
            Me.columnOutline = New Global.System.Data.DataColumn("Outline", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutline)
            Me.columnOutlineColor = New Global.System.Data.DataColumn("OutlineColor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutlineColor)
            Me.columnShadow = New Global.System.Data.DataColumn("Shadow", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShadow)
            Me.columnShadowColor = New Global.System.Data.DataColumn("ShadowColor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShadowColor)
            Me.columnShadowDirection = New Global.System.Data.DataColumn("ShadowDirection", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShadowDirection)
            Me.columnAngle = New Global.System.Data.DataColumn("Angle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAngle)
            Me.columnText = New Global.System.Data.DataColumn("Text", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            ' Text takes index 13, between Angle and FontName.
            MyBase.Columns.Add(Me.columnText)
            Me.columnFontName = New Global.System.Data.DataColumn("FontName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFontName)
            Me.columnFontStyle = New Global.System.Data.DataColumn("FontStyle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFontStyle)
            Me.columnFontSize = New Global.System.Data.DataColumn("FontSize", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFontSize)
            Me.columnTextAlign = New Global.System.Data.DataColumn("TextAlign", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTextAlign)
            Me.columnTextFaceColor = New Global.System.Data.DataColumn("TextFaceColor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTextFaceColor)
            Me.columnAccessibleName = New Global.System.Data.DataColumn("AccessibleName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAccessibleName)
            Me.columnSubTypeParameters = New Global.System.Data.DataColumn("SubTypeParameters", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            ' SubTypeParameters takes index 20, the last text column.
            MyBase.Columns.Add(Me.columnSubTypeParameters)
            ' Unlike Flyer.Flyer_Id, this column has no AutoIncrement and allows DBNull. It is
            ' filled from the parent flyer by AddLabelRow or the FlyerRow setter. A label holding
            ' DBNull here belongs to no flyer.
            Me.columnFlyer_Id = New Global.System.Data.DataColumn("Flyer_Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Hidden)
            MyBase.Columns.Add(Me.columnFlyer_Id)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewLabelRow() As LabelRow
            ' The new label is detached and its Flyer_Id is DBNull until a parent is set.
            Return CType(Me.NewRow,LabelRow)
        End Function
        
        ''' <summary>
        ''' Every label row the table creates, whether through NewRow, Merge or ReadXml, is built
        ''' here as a LabelRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New LabelRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' GetLabelRows casts GetChildRows to LabelRow() and works only because this returns
            ' LabelRow.
            Return GetType(LabelRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            ' Base RowChanged handlers run first, then the typed LabelRowChanged handlers.
            RaiseEvent LabelRowChanged(Me, New LabelRowChangeEvent(CType(e.Row,LabelRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' If a base RowChanging handler throws, LabelRowChanging is not raised and the change is
        ''' not applied.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent LabelRowChanging(Me, New LabelRowChangeEvent(CType(e.Row,LabelRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            ' The label is already Deleted here, so handlers can read only its Original values.
            RaiseEvent LabelRowDeleted(Me, New LabelRowChangeEvent(CType(e.Row,LabelRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Fires while the label still holds its current values, so a handler can read its Flyer_Id
        ''' before the row is deleted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent LabelRowDeleting(Me, New LabelRowChangeEvent(CType(e.Row,LabelRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveLabelRow(ByVal row As LabelRow)
            ' The label leaves the table immediately instead of staying as a Deleted row.
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Schema provider named by the XmlSchemaProvider attribute on LabelDataTable. It builds
        ''' the table's wrapper type and registers the dataset schema in xs.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            ' The label table's type is described with the schema of a new dataset, in the same
            ' way as the flyer table's.
            Dim ds As NewDataSet = New NewDataSet()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            ' The namespace attribute is fixed to the new dataset's namespace, the same value that
            ' the Flyer and Image wrappers use.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            ' This marks the wrapper as describing LabelDataTable, with the same any-schema and
            ' diffgram layout as the flyer table.
            attribute2.FixedValue = "LabelDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            ' As for Flyer, the schema of the whole dataset is registered, not a schema for Label
            ' alone.
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    ' s1 holds this schema's bytes for the comparisons below.
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        ' s2 is emptied before each candidate is written into it.
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' A candidate of a different length is skipped without reading any bytes.
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            ' The same byte comparison as for the flyer table: stop at the first
                            ' mismatch and treat reaching the end of s1 as a match.
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            ' A full match returns early, and Finally still closes both streams.
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' Reached when no registered schema for the namespace matched byte for byte.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class ImageDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Column fields for the twenty-one Image columns. The first thirteen share names and
        ''' positions with the Label columns; the image columns start at index 13.
        ''' </summary>
        Private columnControlName As Global.System.Data.DataColumn
        
        Private columnSequenceNo As Global.System.Data.DataColumn
        
        Private columnSubType As Global.System.Data.DataColumn
        
        Private columnXLoc As Global.System.Data.DataColumn
        
        Private columnYLoc As Global.System.Data.DataColumn
        
        Private columnHeight As Global.System.Data.DataColumn
        
        Private columnWidth As Global.System.Data.DataColumn
        
        Private columnOutline As Global.System.Data.DataColumn
        
        Private columnOutlineColor As Global.System.Data.DataColumn
        
        Private columnShadow As Global.System.Data.DataColumn
        
        Private columnShadowColor As Global.System.Data.DataColumn
        
        Private columnShadowDirection As Global.System.Data.DataColumn
        
        Private columnAngle As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' The ImageName column, index 13.
        ''' </summary>
        Private columnImageName As Global.System.Data.DataColumn
        
        Private columnImageSourcePath As Global.System.Data.DataColumn
        
        Private columnImageData As Global.System.Data.DataColumn
        
        Private columnMaskPath As Global.System.Data.DataColumn
        
        Private columnMaskData As Global.System.Data.DataColumn
        
        Private columnAccessibleName As Global.System.Data.DataColumn
        
        Private columnSubTypeParameters As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' The foreign key column. InitClass adds it last, at index 20, one position earlier than
        ''' in Label.
        ''' </summary>
        Private columnFlyer_Id As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Creates an empty Image table with twenty-one columns and no constraints of its own. The
        ''' dataset's InitClass adds the foreign key to Flyer.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' The dataset looks this table up by the name Image, both in InitVars and in the
            ' scratch DataSet during a load.
            Me.TableName = "Image"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Copies only table-level settings from table, by the same rules as the other two typed
        ''' tables. Columns and rows arrive later through Merge.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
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
        ''' Restores a serialized Image table, then rebinds its column fields.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        ''' <summary>
        ''' Index 0, filled from the ControlName parameter of AddImageRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ControlNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnControlName
            End Get
        End Property
        
        ''' <summary>
        ''' Index 1, filled from the SequenceNo parameter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SequenceNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSequenceNo
            End Get
        End Property
        
        ''' <summary>
        ''' Index 2, filled from the SubType parameter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SubTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSubType
            End Get
        End Property
        
        ''' <summary>
        ''' Index 3, filled from the XLoc parameter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property XLocColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnXLoc
            End Get
        End Property
        
        ''' <summary>
        ''' Index 4, filled from the YLoc parameter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property YLocColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnYLoc
            End Get
        End Property
        
        ''' <summary>
        ''' Index 5, filled from the Height parameter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property HeightColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHeight
            End Get
        End Property
        
        ''' <summary>
        ''' Index 6, filled from the Width parameter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property WidthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWidth
            End Get
        End Property
        
        ''' <summary>
        ''' Index 7, filled from the Outline parameter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OutlineColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOutline
            End Get
        End Property
        
        ''' <summary>
        ''' Index 8, filled from the OutlineColor parameter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OutlineColorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOutlineColor
            End Get
        End Property
        
        ''' <summary>
        ''' Index 9, filled from the Shadow parameter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ShadowColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShadow
            End Get
        End Property
        
        ''' <summary>
        ''' Index 10, filled from the ShadowColor parameter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ShadowColorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShadowColor
            End Get
        End Property
        
        ''' <summary>
        ''' Index 11, filled from the ShadowDirection parameter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ShadowDirectionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShadowDirection
            End Get
        End Property
        
        ''' <summary>
        ''' Index 12, Angle, the last column shared position for position with Label.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AngleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAngle
            End Get
        End Property
        
        ''' <summary>
        ''' Index 13, filled from the ImageName parameter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImageNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImageName
            End Get
        End Property
        
        ''' <summary>
        ''' Index 14, filled from the ImageSourcePath parameter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImageSourcePathColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImageSourcePath
            End Get
        End Property
        
        ''' <summary>
        ''' Index 15, filled from the ImageData parameter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImageDataColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImageData
            End Get
        End Property
        
        ''' <summary>
        ''' Index 16, filled from the MaskPath parameter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MaskPathColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMaskPath
            End Get
        End Property
        
        ''' <summary>
        ''' Index 17, filled from the MaskData parameter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MaskDataColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMaskData
            End Get
        End Property
        
        ''' <summary>
        ''' Index 18, AccessibleName, one position earlier than in Label.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AccessibleNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccessibleName
            End Get
        End Property
        
        ''' <summary>
        ''' Index 19, SubTypeParameters, the last text column.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SubTypeParametersColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSubTypeParameters
            End Get
        End Property
        
        ''' <summary>
        ''' Index 20, the column that the Flyer_Image constraint and relation use as their child
        ''' column.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Flyer_IdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFlyer_Id
            End Get
        End Property
        
        ''' <summary>
        ''' Equal to Rows.Count, counting every row in the collection whatever its state.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As ImageRow
            Get
                ' Every row of this table is an ImageRow, because NewRowFromBuilder builds it as
                ' one.
                Return CType(Me.Rows(index),ImageRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Raised from OnRowChanging after the base handlers, before a change to an image row is
        ''' applied.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ImageRowChanging As ImageRowChangeEventHandler
        
        ''' <summary>
        ''' Raised from OnRowChanged once a change to an image row has been applied.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ImageRowChanged As ImageRowChangeEventHandler
        
        ''' <summary>
        ''' Raised from OnRowDeleting while the image row's values can still be read.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ImageRowDeleting As ImageRowChangeEventHandler
        
        ''' <summary>
        ''' Raised from OnRowDeleted after the image row has been marked Deleted.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ImageRowDeleted As ImageRowChangeEventHandler
        
        ''' <summary>
        ''' Adds an image row the caller built, usually one from NewImageRow whose fields were set
        ''' first.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddImageRow(ByVal row As ImageRow)
            ' The image's Flyer_Id is taken as it stands. Set FlyerRow or Flyer_Id first if it
            ' should belong to a flyer.
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Creates, fills and adds an image in one call and returns the attached row. The parent
        ''' flyer, when given, supplies the image's Flyer_Id.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddImageRow(ByVal ControlName As String, ByVal SequenceNo As String, ByVal SubType As String, ByVal XLoc As String, ByVal YLoc As String, ByVal Height As String, ByVal Width As String, ByVal Outline As String, ByVal OutlineColor As String, ByVal Shadow As String, ByVal ShadowColor As String, ByVal ShadowDirection As String, ByVal Angle As String, ByVal ImageName As String, ByVal ImageSourcePath As String, ByVal ImageData As String, ByVal MaskPath As String, ByVal MaskData As String, ByVal AccessibleName As String, ByVal SubTypeParameters As String, ByVal parentFlyerRowByFlyer_Image As FlyerRow) As ImageRow
            ' Every column starts at DBNull here, because no Image column has a default value or
            ' AutoIncrement.
            Dim rowImageRow As ImageRow = CType(Me.NewRow,ImageRow)
            ' The values go in by position: twenty text values, then Flyer_Id at index 20, in the
            ' column order of InitClass.
            Dim columnValuesArray() As Object = New Object() {ControlName, SequenceNo, SubType, XLoc, YLoc, Height, Width, Outline, OutlineColor, Shadow, ShadowColor, ShadowDirection, Angle, ImageName, ImageSourcePath, ImageData, MaskPath, MaskData, AccessibleName, SubTypeParameters, Nothing}
            If (Not (parentFlyerRowByFlyer_Image) Is Nothing) Then
                ' Index 8 is Flyer.Flyer_Id by position, exactly as in AddLabelRow. Inserting a
                ' Flyer column before it would link the image to the wrong value. Without a
                ' parent, slot 20 stays Nothing and the image belongs to no flyer.
                columnValuesArray(20) = parentFlyerRowByFlyer_Image(8)
            End If
            ' Assigning ItemArray converts each value to its column's type. Index 20 receives the
            ' parent's Integer key unchanged.
            rowImageRow.ItemArray = columnValuesArray
            ' Adding the row raises ImageRowChanging and then ImageRowChanged.
            Me.Rows.Add(rowImageRow)
            Return rowImageRow
        End Function
        
        ''' <summary>
        ''' Enumerates Rows, so each item can be taken as an ImageRow in a For Each loop.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' The base Clone builds its new table through CreateInstance, so this cast to
            ' ImageDataTable holds.
            Dim cln As ImageDataTable = CType(MyBase.Clone,ImageDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' Supplies a fresh ImageDataTable for the base Clone and Copy to fill.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ImageDataTable()
        End Function
        
        ''' <summary>
        ''' Called by the dataset's InitVars, by Clone and by the serialization constructor.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            ' The image column fields are bound by name. A missing column leaves Nothing and
            ' breaks the property that uses it.
            Me.columnControlName = MyBase.Columns("ControlName")
            Me.columnSequenceNo = MyBase.Columns("SequenceNo")
            Me.columnSubType = MyBase.Columns("SubType")
            Me.columnXLoc = MyBase.Columns("XLoc")
            Me.columnYLoc = MyBase.Columns("YLoc")
            Me.columnHeight = MyBase.Columns("Height")
            Me.columnWidth = MyBase.Columns("Width")
            Me.columnOutline = MyBase.Columns("Outline")
            Me.columnOutlineColor = MyBase.Columns("OutlineColor")
            Me.columnShadow = MyBase.Columns("Shadow")
            Me.columnShadowColor = MyBase.Columns("ShadowColor")
            Me.columnShadowDirection = MyBase.Columns("ShadowDirection")
            Me.columnAngle = MyBase.Columns("Angle")
            Me.columnImageName = MyBase.Columns("ImageName")
            Me.columnImageSourcePath = MyBase.Columns("ImageSourcePath")
            Me.columnImageData = MyBase.Columns("ImageData")
            Me.columnMaskPath = MyBase.Columns("MaskPath")
            Me.columnMaskData = MyBase.Columns("MaskData")
            Me.columnAccessibleName = MyBase.Columns("AccessibleName")
            Me.columnSubTypeParameters = MyBase.Columns("SubTypeParameters")
            Me.columnFlyer_Id = MyBase.Columns("Flyer_Id")
        End Sub
        
        ''' <summary>
        ''' Defines the twenty-one Image columns: all text except the Integer Flyer_Id, with no key
        ''' or constraint of their own.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            ' Image columns follow the order of AddImageRow's value array. Flyer_Id sits last, at
            ' index 20.
            Me.columnControlName = New Global.System.Data.DataColumn("ControlName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            ' ControlName takes index 0. Each column added after it takes the next index, in the
            ' order of this method.
            MyBase.Columns.Add(Me.columnControlName)
            Me.columnSequenceNo = New Global.System.Data.DataColumn("SequenceNo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSequenceNo)
            Me.columnSubType = New Global.System.Data.DataColumn("SubType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSubType)
            Me.columnXLoc = New Global.System.Data.DataColumn("XLoc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnXLoc)
            Me.columnYLoc = New Global.System.Data.DataColumn("YLoc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnYLoc)
            Me.columnHeight = New Global.System.Data.DataColumn("Height", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHeight)
            Me.columnWidth = New Global.System.Data.DataColumn("Width", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWidth)
            Me.columnOutline = New Global.System.Data.DataColumn("Outline", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutline)
            Me.columnOutlineColor = New Global.System.Data.DataColumn("OutlineColor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutlineColor)
            Me.columnShadow = New Global.System.Data.DataColumn("Shadow", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShadow)
            Me.columnShadowColor = New Global.System.Data.DataColumn("ShadowColor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShadowColor)
            Me.columnShadowDirection = New Global.System.Data.DataColumn("ShadowDirection", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShadowDirection)
            Me.columnAngle = New Global.System.Data.DataColumn("Angle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAngle)
            Me.columnImageName = New Global.System.Data.DataColumn("ImageName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            ' ImageName takes index 13, where Label has Text.
            MyBase.Columns.Add(Me.columnImageName)
            Me.columnImageSourcePath = New Global.System.Data.DataColumn("ImageSourcePath", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImageSourcePath)
            Me.columnImageData = New Global.System.Data.DataColumn("ImageData", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImageData)
            Me.columnMaskPath = New Global.System.Data.DataColumn("MaskPath", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMaskPath)
            Me.columnMaskData = New Global.System.Data.DataColumn("MaskData", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            ' MaskData takes index 17, directly after MaskPath.
            MyBase.Columns.Add(Me.columnMaskData)
            Me.columnAccessibleName = New Global.System.Data.DataColumn("AccessibleName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAccessibleName)
            Me.columnSubTypeParameters = New Global.System.Data.DataColumn("SubTypeParameters", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            ' SubTypeParameters takes index 19, the last text column.
            MyBase.Columns.Add(Me.columnSubTypeParameters)
            ' As with labels, this foreign key is neither generated nor required. A DBNull value
            ' leaves the image unattached to any flyer.
            Me.columnFlyer_Id = New Global.System.Data.DataColumn("Flyer_Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Hidden)
            MyBase.Columns.Add(Me.columnFlyer_Id)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewImageRow() As ImageRow
            ' The new image row is not in the table until AddImageRow, and it has no flyer until
            ' FlyerRow or Flyer_Id is set.
            Return CType(Me.NewRow,ImageRow)
        End Function
        
        ''' <summary>
        ''' Every image row the table creates, whether through NewRow, Merge or ReadXml, is built
        ''' here as an ImageRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ImageRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' GetImageRows casts its child-row array to ImageRow(), which depends on this type.
            Return GetType(ImageRow)
        End Function
        
        ''' <summary>
        ''' Base RowChanged handlers run before ImageRowChanged handlers, and both see the same row
        ''' and action.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ImageRowChanged(Me, New ImageRowChangeEvent(CType(e.Row,ImageRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' If a base RowChanging handler throws, ImageRowChanging is not raised and the change is
        ''' not applied.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ImageRowChanging(Me, New ImageRowChangeEvent(CType(e.Row,ImageRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            ' The image row is already Deleted when this event fires, and its current values
            ' cannot be read.
            RaiseEvent ImageRowDeleted(Me, New ImageRowChangeEvent(CType(e.Row,ImageRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' The image row can still be read here, before it is marked Deleted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ImageRowDeleting(Me, New ImageRowChangeEvent(CType(e.Row,ImageRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveImageRow(ByVal row As ImageRow)
            ' The image row is removed outright instead of being marked Deleted.
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Schema provider named by the XmlSchemaProvider attribute on ImageDataTable. It builds
        ''' the table's wrapper type and registers the dataset schema in xs.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            ' The image table's type is built from a new dataset, like the other two tables.
            Dim ds As NewDataSet = New NewDataSet()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            ' The namespace attribute carries the dataset namespace, as in the Flyer and Label
            ' wrappers.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            ' This names ImageDataTable as the class that the serialized table maps back to.
            attribute2.FixedValue = "ImageDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            ' The registered schema describes all three tables, not the Image table alone.
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    ' s1 is written once and compared against each candidate below.
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        ' s2 is emptied before each candidate is written into it.
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' A candidate of a different length is passed over without reading any
                        ' bytes.
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            ' The byte comparison ends at the first unequal byte or at the end of
                            ' s1, and reaching the end is taken as equal.
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                ' A full match returns early, and Finally still closes both
                                ' streams.
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' Reached when no registered schema under the namespace matched byte for byte.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class FlyerRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' This is set once, in the constructor, and every typed accessor uses it to find its
        ''' column.
        ''' </summary>
        Private tableFlyer As FlyerDataTable
        
        ''' <summary>
        ''' Built only by FlyerDataTable.NewRowFromBuilder. The constructor is Friend, so outside
        ''' code gets flyer rows through NewFlyerRow or AddFlyerRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Rows created through FlyerDataTable.NewRowFromBuilder have a FlyerDataTable as their
            ' Table. The typed getters read their column objects through this field, so they rely
            ' on that table's InitVars having run.
            Me.tableFlyer = CType(Me.Table,FlyerDataTable)
        End Sub
        
        ''' <summary>
        ''' The flyer's size as text, column index 0.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Size() As String
            Get
                Try 
                    ' A column that was never set, or whose element was missing from loaded XML,
                    ' holds DBNull. Casting that to String fails, and the failure is rethrown as
                    ' StrongTypingException, so test IsSizeNull before reading optional values.
                    Return CType(Me(Me.tableFlyer.SizeColumn),String)
                Catch e As Global.System.InvalidCastException
                    ' The original InvalidCastException stays attached as the inner exception.
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Size' in table 'Flyer' is DBNull.", e)
                End Try
            End Get
            Set
                ' The value is stored as given, without any check of its format.
                Me(Me.tableFlyer.SizeColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The zoom factor as text, column index 1.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ZoomFactor() As String
            Get
                Try 
                    ' ZoomFactor is stored as text. Reading it throws StrongTypingException when
                    ' the column holds DBNull.
                    Return CType(Me(Me.tableFlyer.ZoomFactorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ZoomFactor' in table 'Flyer' is DBNull.", e)
                End Try
            End Get
            Set
                ' Writing through the indexer raises FlyerRowChanging and FlyerRowChanged when the
                ' row is attached and not inside an edit.
                Me(Me.tableFlyer.ZoomFactorColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The background image name as text, column index 2.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property BackgroundImageName() As String
            Get
                Try 
                    ' Throws StrongTypingException when the flyer has no background image name.
                    ' IsBackgroundImageNameNull tests for that case.
                    Return CType(Me(Me.tableFlyer.BackgroundImageNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BackgroundImageName' in table 'Flyer' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlyer.BackgroundImageNameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The background image data as text, column index 3.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property BackgroundImageData() As String
            Get
                Try 
                    ' The background image data is held as text in a String column. It throws when
                    ' unset, so test IsBackgroundImageDataNull first.
                    Return CType(Me(Me.tableFlyer.BackgroundImageDataColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BackgroundImageData' in table 'Flyer' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlyer.BackgroundImageDataColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The flyer's DPI as text, column index 4.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FlyerDPI() As String
            Get
                Try 
                    ' FlyerDPI is kept as text like every other flyer setting. Any numeric parsing
                    ' happens outside this class.
                    Return CType(Me(Me.tableFlyer.FlyerDPIColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FlyerDPI' in table 'Flyer' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlyer.FlyerDPIColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The background colour as text, column index 5.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property BackColor() As String
            Get
                Try 
                    ' The colour text is returned exactly as stored. IsBackColorNull tells whether
                    ' any colour was stored.
                    Return CType(Me(Me.tableFlyer.BackColorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BackColor' in table 'Flyer' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlyer.BackColorColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The colour type as text, column index 6.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FlyerColorType() As String
            Get
                Try 
                    ' Returns the stored text unchanged, or throws StrongTypingException when the
                    ' column holds DBNull.
                    Return CType(Me(Me.tableFlyer.FlyerColorTypeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FlyerColorType' in table 'Flyer' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlyer.FlyerColorTypeColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The thumbnail as text, column index 7.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FlyerThumbnail() As String
            Get
                Try 
                    ' The thumbnail is a String column. It throws when DBNull, so test
                    ' IsFlyerThumbnailNull for flyers saved without one.
                    Return CType(Me(Me.tableFlyer.FlyerThumbnailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FlyerThumbnail' in table 'Flyer' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlyer.FlyerThumbnailColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The flyer's key, column index 8. Labels and images refer to a flyer by this value.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Flyer_Id() As Integer
            Get
                ' There is no DBNull guard here, because the Flyer column disallows DBNull and
                ' AutoIncrement fills it when the row is created.
                Return CType(Me(Me.tableFlyer.Flyer_IdColumn),Integer)
            End Get
            Set
                ' Under the Cascade update rule, the labels and images that carry the old value
                ' are rewritten to the new one.
                Me(Me.tableFlyer.Flyer_IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSizeNull() As Boolean
            ' Test this before reading Size, because the getter throws on DBNull instead of
            ' returning Nothing.
            Return Me.IsNull(Me.tableFlyer.SizeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSizeNull()
            ' After this call, reading Size throws until a new value is assigned, and IsSizeNull
            ' returns True.
            Me(Me.tableFlyer.SizeColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when ZoomFactor holds DBNull, which is exactly when the ZoomFactor getter would
        ''' throw.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsZoomFactorNull() As Boolean
            Return Me.IsNull(Me.tableFlyer.ZoomFactorColumn)
        End Function
        
        ''' <summary>
        ''' Clears ZoomFactor to DBNull. WriteXml then writes no ZoomFactor element for this flyer.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetZoomFactorNull()
            Me(Me.tableFlyer.ZoomFactorColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when the flyer has no background image name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsBackgroundImageNameNull() As Boolean
            Return Me.IsNull(Me.tableFlyer.BackgroundImageNameColumn)
        End Function
        
        ''' <summary>
        ''' Clears the background image name to DBNull, after which the getter throws until a new
        ''' name is set.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetBackgroundImageNameNull()
            Me(Me.tableFlyer.BackgroundImageNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when the flyer holds no background image data.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsBackgroundImageDataNull() As Boolean
            Return Me.IsNull(Me.tableFlyer.BackgroundImageDataColumn)
        End Function
        
        ''' <summary>
        ''' Clears the background image data to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetBackgroundImageDataNull()
            Me(Me.tableFlyer.BackgroundImageDataColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when no DPI value is stored for the flyer.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsFlyerDPINull() As Boolean
            Return Me.IsNull(Me.tableFlyer.FlyerDPIColumn)
        End Function
        
        ''' <summary>
        ''' Clears the DPI to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetFlyerDPINull()
            Me(Me.tableFlyer.FlyerDPIColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when no background colour is stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsBackColorNull() As Boolean
            Return Me.IsNull(Me.tableFlyer.BackColorColumn)
        End Function
        
        ''' <summary>
        ''' Clears the background colour to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetBackColorNull()
            Me(Me.tableFlyer.BackColorColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when no colour type is stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsFlyerColorTypeNull() As Boolean
            Return Me.IsNull(Me.tableFlyer.FlyerColorTypeColumn)
        End Function
        
        ''' <summary>
        ''' Clears the colour type to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetFlyerColorTypeNull()
            Me(Me.tableFlyer.FlyerColorTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when the flyer has no thumbnail.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsFlyerThumbnailNull() As Boolean
            Return Me.IsNull(Me.tableFlyer.FlyerThumbnailColumn)
        End Function
        
        ''' <summary>
        ''' Clears the thumbnail to DBNull, so the flyer is written without a thumbnail element.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetFlyerThumbnailNull()
            Me(Me.tableFlyer.FlyerThumbnailColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Returns the labels whose Flyer_Id equals this flyer's, through the Flyer_Label relation.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetLabelRows() As LabelRow()
            ' If the table was loaded without the Flyer_Label relation, the result is an empty
            ' array instead of an exception.
            If (Me.Table.ChildRelations("Flyer_Label") Is Nothing) Then
                ' LabelRow(-1) declares a zero-length array.
                Return New LabelRow(-1) {}
            Else
                ' The cast to LabelRow() holds because LabelDataTable.GetRowType reports LabelRow,
                ' so the child-row array is built with that element type. Children are matched on
                ' an equal Flyer_Id, so labels holding DBNull are never returned.
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("Flyer_Label")),LabelRow())
            End If
        End Function
        
        ''' <summary>
        ''' Returns the images whose Flyer_Id equals this flyer's, through the Flyer_Image relation.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetImageRows() As ImageRow()
            ' When the Flyer_Image relation is absent, an empty array is returned instead.
            If (Me.Table.ChildRelations("Flyer_Image") Is Nothing) Then
                ' An empty array rather than Nothing, so callers can loop over the result
                ' directly.
                Return New ImageRow(-1) {}
            Else
                ' The cast holds because ImageDataTable.GetRowType reports ImageRow. Images whose
                ' Flyer_Id is DBNull or matches no flyer are left out.
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("Flyer_Image")),ImageRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class LabelRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' The LabelDataTable this row was created in, set once by the constructor and used by
        ''' every accessor.
        ''' </summary>
        Private tableLabel As LabelDataTable
        
        ''' <summary>
        ''' Built only by LabelDataTable.NewRowFromBuilder. Outside code gets label rows through
        ''' NewLabelRow or AddLabelRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cached table supplies every column object used by the properties below. A column
            ' field left Nothing by InitVars makes the matching property fail.
            Me.tableLabel = CType(Me.Table,LabelDataTable)
        End Sub
        
        ''' <summary>
        ''' The control name as text, column index 0.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ControlName() As String
            Get
                Try 
                    ' A label loaded from XML without a ControlName element holds DBNull, and this
                    ' getter then throws instead of returning Nothing.
                    Return CType(Me(Me.tableLabel.ControlNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ControlName' in table 'Label' is DBNull.", e)
                End Try
            End Get
            Set
                ' Writing raises LabelRowChanging and LabelRowChanged when the row is attached and
                ' not inside an edit.
                Me(Me.tableLabel.ControlNameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The sequence number as text, column index 1.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SequenceNo() As String
            Get
                Try 
                    ' SequenceNo is text, so sorting on it is textual: "10" comes before "2".
                    Return CType(Me(Me.tableLabel.SequenceNoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SequenceNo' in table 'Label' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLabel.SequenceNoColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The subtype as text, column index 2.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SubType() As String
            Get
                Try 
                    ' Throws StrongTypingException when no subtype is stored. IsSubTypeNull tests
                    ' for that case.
                    Return CType(Me(Me.tableLabel.SubTypeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SubType' in table 'Label' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLabel.SubTypeColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The horizontal position as text, column index 3.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property XLoc() As String
            Get
                Try 
                    ' The label's position is stored as text. Converting it to a coordinate is
                    ' left to the caller.
                    Return CType(Me(Me.tableLabel.XLocColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'XLoc' in table 'Label' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLabel.XLocColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The vertical position as text, column index 4.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property YLoc() As String
            Get
                Try 
                    ' Like XLoc, the value comes back as stored text, and DBNull raises
                    ' StrongTypingException.
                    Return CType(Me(Me.tableLabel.YLocColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'YLoc' in table 'Label' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLabel.YLocColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The height as text, column index 5.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Height() As String
            Get
                Try 
                    Return CType(Me(Me.tableLabel.HeightColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Height' in table 'Label' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLabel.HeightColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The width as text, column index 6.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Width() As String
            Get
                Try 
                    Return CType(Me(Me.tableLabel.WidthColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Width' in table 'Label' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLabel.WidthColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The outline setting as text, column index 7.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Outline() As String
            Get
                Try 
                    Return CType(Me(Me.tableLabel.OutlineColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Outline' in table 'Label' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLabel.OutlineColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The outline colour as text, column index 8.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutlineColor() As String
            Get
                Try 
                    Return CType(Me(Me.tableLabel.OutlineColorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutlineColor' in table 'Label' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLabel.OutlineColorColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The shadow setting as text, column index 9.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Shadow() As String
            Get
                Try 
                    Return CType(Me(Me.tableLabel.ShadowColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Shadow' in table 'Label' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLabel.ShadowColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The shadow colour as text, column index 10.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ShadowColor() As String
            Get
                Try 
                    Return CType(Me(Me.tableLabel.ShadowColorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ShadowColor' in table 'Label' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLabel.ShadowColorColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The shadow direction as text, column index 11.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ShadowDirection() As String
            Get
                Try 
                    Return CType(Me(Me.tableLabel.ShadowDirectionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ShadowDirection' in table 'Label' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLabel.ShadowDirectionColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The angle as text, column index 12.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Angle() As String
            Get
                Try 
                    ' The angle is kept as a string. The getter throws when no angle was stored.
                    Return CType(Me(Me.tableLabel.AngleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Angle' in table 'Label' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLabel.AngleColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The label's text, column index 13.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Text() As String
            Get
                Try 
                    ' A label stored without text holds DBNull here, and this getter then throws.
                    ' It does not return an empty string.
                    Return CType(Me(Me.tableLabel.TextColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Text' in table 'Label' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLabel.TextColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The font name as text, column index 14.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FontName() As String
            Get
                Try 
                    ' FontName, FontStyle and FontSize are stored separately as text, and each can
                    ' be DBNull on its own.
                    Return CType(Me(Me.tableLabel.FontNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FontName' in table 'Label' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLabel.FontNameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The font style as text, column index 15.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FontStyle() As String
            Get
                Try 
                    Return CType(Me(Me.tableLabel.FontStyleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FontStyle' in table 'Label' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLabel.FontStyleColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The font size as text, column index 16.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FontSize() As String
            Get
                Try 
                    Return CType(Me(Me.tableLabel.FontSizeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FontSize' in table 'Label' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLabel.FontSizeColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The text alignment as text, column index 17.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TextAlign() As String
            Get
                Try 
                    Return CType(Me(Me.tableLabel.TextAlignColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TextAlign' in table 'Label' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLabel.TextAlignColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The text face colour as text, column index 18.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TextFaceColor() As String
            Get
                Try 
                    Return CType(Me(Me.tableLabel.TextFaceColorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TextFaceColor' in table 'Label' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLabel.TextFaceColorColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The accessible name, column index 19.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AccessibleName() As String
            Get
                Try 
                    ' AccessibleName is optional like every text column; test IsAccessibleNameNull
                    ' before reading.
                    Return CType(Me(Me.tableLabel.AccessibleNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AccessibleName' in table 'Label' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLabel.AccessibleNameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The subtype parameters as text, column index 20.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SubTypeParameters() As String
            Get
                Try 
                    ' This is free text with no format enforced, and it is DBNull when absent.
                    Return CType(Me(Me.tableLabel.SubTypeParametersColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SubTypeParameters' in table 'Label' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLabel.SubTypeParametersColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The parent flyer's key, column index 21.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Flyer_Id() As Integer
            Get
                Try 
                    ' Unlike the flyer's own key, this value can be DBNull for an unlinked label,
                    ' so call IsFlyer_IdNull before reading it.
                    Return CType(Me(Me.tableLabel.Flyer_IdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Flyer_Id' in table 'Label' is DBNull.", e)
                End Try
            End Get
            Set
                ' Setting the key directly links the label to whichever flyer holds that value, as
                ' assigning FlyerRow would, but it takes a number instead of a row.
                Me(Me.tableLabel.Flyer_IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FlyerRow() As FlyerRow
            Get
                ' Returns Nothing when this label's Flyer_Id is DBNull or matches no flyer.
                ' EnforceConstraints False allows both states.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Flyer_Label")),FlyerRow)
            End Get
            Set
                ' SetParentRow copies the flyer's Flyer_Id into this label. Passing Nothing sets
                ' it to DBNull and detaches the label.
                Me.SetParentRow(value, Me.Table.ParentRelations("Flyer_Label"))
            End Set
        End Property
        
        ''' <summary>
        ''' True when the label holds no control name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsControlNameNull() As Boolean
            Return Me.IsNull(Me.tableLabel.ControlNameColumn)
        End Function
        
        ''' <summary>
        ''' Clears the control name to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetControlNameNull()
            Me(Me.tableLabel.ControlNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when no sequence number is stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSequenceNoNull() As Boolean
            Return Me.IsNull(Me.tableLabel.SequenceNoColumn)
        End Function
        
        ''' <summary>
        ''' Clears the sequence number to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSequenceNoNull()
            Me(Me.tableLabel.SequenceNoColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when no subtype is stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSubTypeNull() As Boolean
            Return Me.IsNull(Me.tableLabel.SubTypeColumn)
        End Function
        
        ''' <summary>
        ''' Clears the subtype to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSubTypeNull()
            Me(Me.tableLabel.SubTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when no horizontal position is stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsXLocNull() As Boolean
            Return Me.IsNull(Me.tableLabel.XLocColumn)
        End Function
        
        ''' <summary>
        ''' Clears XLoc to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetXLocNull()
            Me(Me.tableLabel.XLocColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when no vertical position is stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsYLocNull() As Boolean
            Return Me.IsNull(Me.tableLabel.YLocColumn)
        End Function
        
        ''' <summary>
        ''' Clears YLoc to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetYLocNull()
            Me(Me.tableLabel.YLocColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when no height is stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsHeightNull() As Boolean
            Return Me.IsNull(Me.tableLabel.HeightColumn)
        End Function
        
        ''' <summary>
        ''' Clears Height to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetHeightNull()
            Me(Me.tableLabel.HeightColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when no width is stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsWidthNull() As Boolean
            Return Me.IsNull(Me.tableLabel.WidthColumn)
        End Function
        
        ''' <summary>
        ''' Clears Width to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetWidthNull()
            Me(Me.tableLabel.WidthColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when no outline setting is stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsOutlineNull() As Boolean
            Return Me.IsNull(Me.tableLabel.OutlineColumn)
        End Function
        
        ''' <summary>
        ''' Clears Outline to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetOutlineNull()
            Me(Me.tableLabel.OutlineColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when no outline colour is stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsOutlineColorNull() As Boolean
            Return Me.IsNull(Me.tableLabel.OutlineColorColumn)
        End Function
        
        ''' <summary>
        ''' Clears OutlineColor to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetOutlineColorNull()
            Me(Me.tableLabel.OutlineColorColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when no shadow setting is stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsShadowNull() As Boolean
            Return Me.IsNull(Me.tableLabel.ShadowColumn)
        End Function
        
        ''' <summary>
        ''' Clears Shadow to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetShadowNull()
            Me(Me.tableLabel.ShadowColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when no shadow colour is stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsShadowColorNull() As Boolean
            Return Me.IsNull(Me.tableLabel.ShadowColorColumn)
        End Function
        
        ''' <summary>
        ''' Clears ShadowColor to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetShadowColorNull()
            Me(Me.tableLabel.ShadowColorColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when no shadow direction is stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsShadowDirectionNull() As Boolean
            Return Me.IsNull(Me.tableLabel.ShadowDirectionColumn)
        End Function
        
        ''' <summary>
        ''' Clears ShadowDirection to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetShadowDirectionNull()
            Me(Me.tableLabel.ShadowDirectionColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when no angle is stored, which is when the Angle getter would throw.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAngleNull() As Boolean
            Return Me.IsNull(Me.tableLabel.AngleColumn)
        End Function
        
        ''' <summary>
        ''' Clears Angle to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAngleNull()
            Me(Me.tableLabel.AngleColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when the label has no text.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsTextNull() As Boolean
            Return Me.IsNull(Me.tableLabel.TextColumn)
        End Function
        
        ''' <summary>
        ''' Clears Text to DBNull, so WriteXml writes no Text element for this label.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetTextNull()
            Me(Me.tableLabel.TextColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when no font name is stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsFontNameNull() As Boolean
            Return Me.IsNull(Me.tableLabel.FontNameColumn)
        End Function
        
        ''' <summary>
        ''' Clears FontName to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetFontNameNull()
            Me(Me.tableLabel.FontNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when no font style is stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsFontStyleNull() As Boolean
            Return Me.IsNull(Me.tableLabel.FontStyleColumn)
        End Function
        
        ''' <summary>
        ''' Clears FontStyle to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetFontStyleNull()
            Me(Me.tableLabel.FontStyleColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when no font size is stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsFontSizeNull() As Boolean
            Return Me.IsNull(Me.tableLabel.FontSizeColumn)
        End Function
        
        ''' <summary>
        ''' Clears FontSize to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetFontSizeNull()
            Me(Me.tableLabel.FontSizeColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when no text alignment is stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsTextAlignNull() As Boolean
            Return Me.IsNull(Me.tableLabel.TextAlignColumn)
        End Function
        
        ''' <summary>
        ''' Clears TextAlign to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetTextAlignNull()
            Me(Me.tableLabel.TextAlignColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when no text face colour is stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsTextFaceColorNull() As Boolean
            Return Me.IsNull(Me.tableLabel.TextFaceColorColumn)
        End Function
        
        ''' <summary>
        ''' Clears TextFaceColor to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetTextFaceColorNull()
            Me(Me.tableLabel.TextFaceColorColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when no accessible name is stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAccessibleNameNull() As Boolean
            Return Me.IsNull(Me.tableLabel.AccessibleNameColumn)
        End Function
        
        ''' <summary>
        ''' Clears AccessibleName to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAccessibleNameNull()
            Me(Me.tableLabel.AccessibleNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when no subtype parameters are stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSubTypeParametersNull() As Boolean
            Return Me.IsNull(Me.tableLabel.SubTypeParametersColumn)
        End Function
        
        ''' <summary>
        ''' Clears SubTypeParameters to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSubTypeParametersNull()
            Me(Me.tableLabel.SubTypeParametersColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True for a label attached to no flyer. Test it before reading Flyer_Id.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsFlyer_IdNull() As Boolean
            Return Me.IsNull(Me.tableLabel.Flyer_IdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetFlyer_IdNull()
            ' With DBNull here the label drops out of GetLabelRows for every flyer, and its
            ' FlyerRow property returns Nothing.
            Me(Me.tableLabel.Flyer_IdColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class ImageRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' The ImageDataTable this row was created in, set once by the constructor and used by
        ''' every accessor.
        ''' </summary>
        Private tableImage As ImageDataTable
        
        ''' <summary>
        ''' Built only by ImageDataTable.NewRowFromBuilder. Outside code gets image rows through
        ''' NewImageRow or AddImageRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Image properties reach their columns through this cached table. Its InitVars must
            ' have bound every column name that is read.
            Me.tableImage = CType(Me.Table,ImageDataTable)
        End Sub
        
        ''' <summary>
        ''' The control name as text, column index 0.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ControlName() As String
            Get
                Try 
                    ' This throws StrongTypingException when the image row holds no ControlName.
                    Return CType(Me(Me.tableImage.ControlNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ControlName' in table 'Image' is DBNull.", e)
                End Try
            End Get
            Set
                ' Writing raises ImageRowChanging and ImageRowChanged when the row is attached and
                ' not inside an edit.
                Me(Me.tableImage.ControlNameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The sequence number as text, column index 1.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SequenceNo() As String
            Get
                Try 
                    ' SequenceNo is a string here too, so textual ordering puts "10" before "2".
                    Return CType(Me(Me.tableImage.SequenceNoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SequenceNo' in table 'Image' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableImage.SequenceNoColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The subtype as text, column index 2.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SubType() As String
            Get
                Try 
                    Return CType(Me(Me.tableImage.SubTypeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SubType' in table 'Image' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableImage.SubTypeColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The horizontal position as text, column index 3.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property XLoc() As String
            Get
                Try 
                    Return CType(Me(Me.tableImage.XLocColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'XLoc' in table 'Image' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableImage.XLocColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The vertical position as text, column index 4.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property YLoc() As String
            Get
                Try 
                    Return CType(Me(Me.tableImage.YLocColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'YLoc' in table 'Image' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableImage.YLocColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The height as text, column index 5.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Height() As String
            Get
                Try 
                    Return CType(Me(Me.tableImage.HeightColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Height' in table 'Image' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableImage.HeightColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The width as text, column index 6.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Width() As String
            Get
                Try 
                    Return CType(Me(Me.tableImage.WidthColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Width' in table 'Image' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableImage.WidthColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The outline setting as text, column index 7.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Outline() As String
            Get
                Try 
                    Return CType(Me(Me.tableImage.OutlineColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Outline' in table 'Image' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableImage.OutlineColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The outline colour as text, column index 8.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutlineColor() As String
            Get
                Try 
                    Return CType(Me(Me.tableImage.OutlineColorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutlineColor' in table 'Image' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableImage.OutlineColorColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The shadow setting as text, column index 9.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Shadow() As String
            Get
                Try 
                    Return CType(Me(Me.tableImage.ShadowColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Shadow' in table 'Image' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableImage.ShadowColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The shadow colour as text, column index 10.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ShadowColor() As String
            Get
                Try 
                    Return CType(Me(Me.tableImage.ShadowColorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ShadowColor' in table 'Image' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableImage.ShadowColorColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The shadow direction as text, column index 11.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ShadowDirection() As String
            Get
                Try 
                    Return CType(Me(Me.tableImage.ShadowDirectionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ShadowDirection' in table 'Image' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableImage.ShadowDirectionColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The angle as text, column index 12.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Angle() As String
            Get
                Try 
                    Return CType(Me(Me.tableImage.AngleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Angle' in table 'Image' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableImage.AngleColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The image name as text, column index 13.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImageName() As String
            Get
                Try 
                    ' Throws StrongTypingException when no image name is stored. IsImageNameNull
                    ' tests for that case.
                    Return CType(Me(Me.tableImage.ImageNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImageName' in table 'Image' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableImage.ImageNameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The image source path as text, column index 14.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImageSourcePath() As String
            Get
                Try 
                    ' The path is returned as stored. Nothing here checks that it exists or is
                    ' well formed.
                    Return CType(Me(Me.tableImage.ImageSourcePathColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImageSourcePath' in table 'Image' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableImage.ImageSourcePathColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The image data as text, column index 15.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImageData() As String
            Get
                Try 
                    ' The image data is held as text in a String column. It throws when unset, so
                    ' test IsImageDataNull first.
                    Return CType(Me(Me.tableImage.ImageDataColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImageData' in table 'Image' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableImage.ImageDataColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The mask path as text, column index 16.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MaskPath() As String
            Get
                Try 
                    ' Mask path and mask data are separate columns, and either one can be DBNull
                    ' without the other.
                    Return CType(Me(Me.tableImage.MaskPathColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MaskPath' in table 'Image' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableImage.MaskPathColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The mask data as text, column index 17.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MaskData() As String
            Get
                Try 
                    ' The mask data is stored like ImageData, as text, and it may be DBNull when
                    ' the image has no mask.
                    Return CType(Me(Me.tableImage.MaskDataColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MaskData' in table 'Image' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableImage.MaskDataColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The accessible name, column index 18.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AccessibleName() As String
            Get
                Try 
                    Return CType(Me(Me.tableImage.AccessibleNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AccessibleName' in table 'Image' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableImage.AccessibleNameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The subtype parameters as text, column index 19.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SubTypeParameters() As String
            Get
                Try 
                    ' SubTypeParameters is unconstrained text and is DBNull when it was never
                    ' stored.
                    Return CType(Me(Me.tableImage.SubTypeParametersColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SubTypeParameters' in table 'Image' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableImage.SubTypeParametersColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The parent flyer's key, column index 20.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Flyer_Id() As Integer
            Get
                Try 
                    ' This can be DBNull for an image with no flyer, and reading it then throws
                    ' StrongTypingException.
                    Return CType(Me(Me.tableImage.Flyer_IdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Flyer_Id' in table 'Image' is DBNull.", e)
                End Try
            End Get
            Set
                ' Setting the key directly links the image to whichever flyer holds that value, as
                ' assigning FlyerRow would.
                Me(Me.tableImage.Flyer_IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FlyerRow() As FlyerRow
            Get
                ' Returns Nothing for an image whose Flyer_Id is DBNull or matches no flyer.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Flyer_Image")),FlyerRow)
            End Get
            Set
                ' Copies the given flyer's Flyer_Id into this image. Nothing clears the link.
                Me.SetParentRow(value, Me.Table.ParentRelations("Flyer_Image"))
            End Set
        End Property
        
        ''' <summary>
        ''' True when the image holds no control name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsControlNameNull() As Boolean
            Return Me.IsNull(Me.tableImage.ControlNameColumn)
        End Function
        
        ''' <summary>
        ''' Clears the control name to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetControlNameNull()
            Me(Me.tableImage.ControlNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when no sequence number is stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSequenceNoNull() As Boolean
            Return Me.IsNull(Me.tableImage.SequenceNoColumn)
        End Function
        
        ''' <summary>
        ''' Clears the sequence number to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSequenceNoNull()
            Me(Me.tableImage.SequenceNoColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when no subtype is stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSubTypeNull() As Boolean
            Return Me.IsNull(Me.tableImage.SubTypeColumn)
        End Function
        
        ''' <summary>
        ''' Clears the subtype to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSubTypeNull()
            Me(Me.tableImage.SubTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when no horizontal position is stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsXLocNull() As Boolean
            Return Me.IsNull(Me.tableImage.XLocColumn)
        End Function
        
        ''' <summary>
        ''' Clears XLoc to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetXLocNull()
            Me(Me.tableImage.XLocColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when no vertical position is stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsYLocNull() As Boolean
            Return Me.IsNull(Me.tableImage.YLocColumn)
        End Function
        
        ''' <summary>
        ''' Clears YLoc to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetYLocNull()
            Me(Me.tableImage.YLocColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when no height is stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsHeightNull() As Boolean
            Return Me.IsNull(Me.tableImage.HeightColumn)
        End Function
        
        ''' <summary>
        ''' Clears Height to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetHeightNull()
            Me(Me.tableImage.HeightColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when no width is stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsWidthNull() As Boolean
            Return Me.IsNull(Me.tableImage.WidthColumn)
        End Function
        
        ''' <summary>
        ''' Clears Width to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetWidthNull()
            Me(Me.tableImage.WidthColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when no outline setting is stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsOutlineNull() As Boolean
            Return Me.IsNull(Me.tableImage.OutlineColumn)
        End Function
        
        ''' <summary>
        ''' Clears Outline to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetOutlineNull()
            Me(Me.tableImage.OutlineColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when no outline colour is stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsOutlineColorNull() As Boolean
            Return Me.IsNull(Me.tableImage.OutlineColorColumn)
        End Function
        
        ''' <summary>
        ''' Clears OutlineColor to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetOutlineColorNull()
            Me(Me.tableImage.OutlineColorColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when no shadow setting is stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsShadowNull() As Boolean
            Return Me.IsNull(Me.tableImage.ShadowColumn)
        End Function
        
        ''' <summary>
        ''' Clears Shadow to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetShadowNull()
            Me(Me.tableImage.ShadowColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when no shadow colour is stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsShadowColorNull() As Boolean
            Return Me.IsNull(Me.tableImage.ShadowColorColumn)
        End Function
        
        ''' <summary>
        ''' Clears ShadowColor to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetShadowColorNull()
            Me(Me.tableImage.ShadowColorColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when no shadow direction is stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsShadowDirectionNull() As Boolean
            Return Me.IsNull(Me.tableImage.ShadowDirectionColumn)
        End Function
        
        ''' <summary>
        ''' Clears ShadowDirection to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetShadowDirectionNull()
            Me(Me.tableImage.ShadowDirectionColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when no angle is stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAngleNull() As Boolean
            Return Me.IsNull(Me.tableImage.AngleColumn)
        End Function
        
        ''' <summary>
        ''' Clears Angle to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAngleNull()
            Me(Me.tableImage.AngleColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when the image has no name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImageNameNull() As Boolean
            Return Me.IsNull(Me.tableImage.ImageNameColumn)
        End Function
        
        ''' <summary>
        ''' Clears ImageName to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImageNameNull()
            Me(Me.tableImage.ImageNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when no source path is stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImageSourcePathNull() As Boolean
            Return Me.IsNull(Me.tableImage.ImageSourcePathColumn)
        End Function
        
        ''' <summary>
        ''' Clears ImageSourcePath to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImageSourcePathNull()
            Me(Me.tableImage.ImageSourcePathColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when no image data is stored, which is when the ImageData getter would throw.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImageDataNull() As Boolean
            Return Me.IsNull(Me.tableImage.ImageDataColumn)
        End Function
        
        ''' <summary>
        ''' Clears ImageData to DBNull, so WriteXml writes no ImageData element for this image.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImageDataNull()
            Me(Me.tableImage.ImageDataColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when no mask path is stored. MaskData is tested separately by IsMaskDataNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMaskPathNull() As Boolean
            Return Me.IsNull(Me.tableImage.MaskPathColumn)
        End Function
        
        ''' <summary>
        ''' Clears MaskPath to DBNull and leaves MaskData as it is.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMaskPathNull()
            Me(Me.tableImage.MaskPathColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when no mask data is stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMaskDataNull() As Boolean
            Return Me.IsNull(Me.tableImage.MaskDataColumn)
        End Function
        
        ''' <summary>
        ''' Clears MaskData to DBNull and leaves MaskPath as it is.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMaskDataNull()
            Me(Me.tableImage.MaskDataColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when no accessible name is stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAccessibleNameNull() As Boolean
            Return Me.IsNull(Me.tableImage.AccessibleNameColumn)
        End Function
        
        ''' <summary>
        ''' Clears AccessibleName to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAccessibleNameNull()
            Me(Me.tableImage.AccessibleNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when no subtype parameters are stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSubTypeParametersNull() As Boolean
            Return Me.IsNull(Me.tableImage.SubTypeParametersColumn)
        End Function
        
        ''' <summary>
        ''' Clears SubTypeParameters to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSubTypeParametersNull()
            Me(Me.tableImage.SubTypeParametersColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True for an image attached to no flyer. Test it before reading Flyer_Id.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsFlyer_IdNull() As Boolean
            Return Me.IsNull(Me.tableImage.Flyer_IdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetFlyer_IdNull()
            ' With DBNull here the image is attached to no flyer and drops out of every
            ' GetImageRows result.
            Me(Me.tableImage.Flyer_IdColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Class FlyerRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The typed row the event concerns, as handed over by FlyerDataTable's row event
        ''' overrides.
        ''' </summary>
        Private eventRow As FlyerRow
        
        ''' <summary>
        ''' What happened to the row, as the DataRowAction the table reported, for example Add,
        ''' Change or Delete.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Built by FlyerDataTable each time it raises one of its four row events.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New(ByVal row As FlyerRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            ' The event holds a reference to the live row, not a snapshot, so later edits to the
            ' row show through e.Row.
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' The row as it is now, not a copy taken when the event fired.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Row() As FlyerRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The action lets a single handler attached to several events tell the cases apart.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Class LabelRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The typed label row the event concerns.
        ''' </summary>
        Private eventRow As LabelRow
        
        ''' <summary>
        ''' The DataRowAction reported by LabelDataTable for this change.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Built by LabelDataTable each time it raises one of its four row events.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New(ByVal row As LabelRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            ' The argument keeps the live LabelRow, so later edits to it are visible through
            ' e.Row.
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' The label as it is now. Inside a Deleted event only its Original values can be read.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Row() As LabelRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The kind of change the table reported for this label.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Class ImageRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The typed image row the event concerns.
        ''' </summary>
        Private eventRow As ImageRow
        
        ''' <summary>
        ''' The DataRowAction reported by ImageDataTable for this change.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Built by ImageDataTable each time it raises one of its four row events.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New(ByVal row As ImageRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            ' The live ImageRow is kept rather than copied.
            Me.eventRow = row
            ' The action is stored as received, with no translation.
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' The image row as it is now. Inside a Deleted event only its Original values can be read.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Row() As ImageRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The kind of change the table reported for this image row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
