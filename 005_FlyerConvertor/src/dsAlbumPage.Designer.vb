'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsAlbumPage"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class dsAlbumPage
    Inherits Global.System.Data.DataSet
    
    Private tabletblAlbumPage As tblAlbumPageDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("tblAlbumPage")) Is Nothing) Then
                MyBase.Tables.Add(New tblAlbumPageDataTable(ds.Tables("tblAlbumPage")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tblAlbumPage() As tblAlbumPageDataTable
        Get
            Return Me.tabletblAlbumPage
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dsAlbumPage = CType(MyBase.Clone,dsAlbumPage)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("tblAlbumPage")) Is Nothing) Then
                MyBase.Tables.Add(New tblAlbumPageDataTable(ds.Tables("tblAlbumPage")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tabletblAlbumPage = CType(MyBase.Tables("tblAlbumPage"),tblAlbumPageDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletblAlbumPage) Is Nothing) Then
                Me.tabletblAlbumPage.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "dsAlbumPage"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsAlbumPage.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tabletblAlbumPage = New tblAlbumPageDataTable()
        MyBase.Tables.Add(Me.tabletblAlbumPage)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetblAlbumPage() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As dsAlbumPage = New dsAlbumPage()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    s2.SetLength(0)
                    schema.Write(s2)
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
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
        xs.Add(dsSchema)
        Return type
    End Function
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub tblAlbumPageRowChangeEventHandler(ByVal sender As Object, ByVal e As tblAlbumPageRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class tblAlbumPageDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnobjName As Global.System.Data.DataColumn
        
        Private columnobjSequenceNo As Global.System.Data.DataColumn
        
        Private columnobjType As Global.System.Data.DataColumn
        
        Private columnobjText As Global.System.Data.DataColumn
        
        Private columnobjImagePath As Global.System.Data.DataColumn
        
        Private columnobjXLoc As Global.System.Data.DataColumn
        
        Private columnobjYLoc As Global.System.Data.DataColumn
        
        Private columnobjHeight As Global.System.Data.DataColumn
        
        Private columnobjWidth As Global.System.Data.DataColumn
        
        Private columnobjAngle As Global.System.Data.DataColumn
        
        Private columnobjOutline As Global.System.Data.DataColumn
        
        Private columnobjShadow As Global.System.Data.DataColumn
        
        Private columnobjShadowDirection As Global.System.Data.DataColumn
        
        Private columnobjColor As Global.System.Data.DataColumn
        
        Private columnobjOutlineColor As Global.System.Data.DataColumn
        
        Private columnobjShadowColor As Global.System.Data.DataColumn
        
        Private columnobjShapeFillColor As Global.System.Data.DataColumn
        
        Private columnobjXRotAngle As Global.System.Data.DataColumn
        
        Private columnobjYRotAngle As Global.System.Data.DataColumn
        
        Private columnobjFontSize As Global.System.Data.DataColumn
        
        Private columnobjFontName As Global.System.Data.DataColumn
        
        Private columnobjFontStyle As Global.System.Data.DataColumn
        
        Private columnobjTextAlign As Global.System.Data.DataColumn
        
        Private columnobjBrightness As Global.System.Data.DataColumn
        
        Private columnobjContrast As Global.System.Data.DataColumn
        
        Private columnobjSaturation As Global.System.Data.DataColumn
        
        Private columnobjRedFilter As Global.System.Data.DataColumn
        
        Private columnobjGreenFilter As Global.System.Data.DataColumn
        
        Private columnobjBlueFilter As Global.System.Data.DataColumn
        
        Private columnobjImageFrameFile As Global.System.Data.DataColumn
        
        Private columnobjFlipX As Global.System.Data.DataColumn
        
        Private columnobjFlipY As Global.System.Data.DataColumn
        
        Private columnobjTemplateSize As Global.System.Data.DataColumn
        
        Private columnobjTemplateZoomFactor As Global.System.Data.DataColumn
        
        Private columnCropXPoint As Global.System.Data.DataColumn
        
        Private columnCropYPoint As Global.System.Data.DataColumn
        
        Private columnCropWidth As Global.System.Data.DataColumn
        
        Private columnCropHeight As Global.System.Data.DataColumn
        
        Private columnobjTranspancyValue As Global.System.Data.DataColumn
        
        Private columnobjMaskPath As Global.System.Data.DataColumn
        
        Private columnobjImageSourcePath As Global.System.Data.DataColumn
        
        Private columnobjCtrlCaption As Global.System.Data.DataColumn
        
        Private columnobjTextShadowDirection As Global.System.Data.DataColumn
        
        Private columnobjExtendedProperties As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "tblAlbumPage"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property objNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property objSequenceNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjSequenceNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property objTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property objTextColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjText
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property objImagePathColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjImagePath
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property objXLocColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjXLoc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property objYLocColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjYLoc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property objHeightColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjHeight
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property objWidthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjWidth
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property objAngleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjAngle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property objOutlineColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjOutline
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property objShadowColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjShadow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property objShadowDirectionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjShadowDirection
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property objColorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjColor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property objOutlineColorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjOutlineColor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property objShadowColorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjShadowColor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property objShapeFillColorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjShapeFillColor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property objXRotAngleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjXRotAngle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property objYRotAngleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjYRotAngle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property objFontSizeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjFontSize
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property objFontNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjFontName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property objFontStyleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjFontStyle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property objTextAlignColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjTextAlign
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property objBrightnessColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjBrightness
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property objContrastColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjContrast
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property objSaturationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjSaturation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property objRedFilterColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjRedFilter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property objGreenFilterColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjGreenFilter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property objBlueFilterColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjBlueFilter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property objImageFrameFileColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjImageFrameFile
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property objFlipXColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjFlipX
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property objFlipYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjFlipY
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property objTemplateSizeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjTemplateSize
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property objTemplateZoomFactorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjTemplateZoomFactor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CropXPointColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCropXPoint
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CropYPointColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCropYPoint
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CropWidthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCropWidth
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CropHeightColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCropHeight
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property objTranspancyValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjTranspancyValue
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property objMaskPathColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjMaskPath
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property objImageSourcePathColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjImageSourcePath
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property objCtrlCaptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjCtrlCaption
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property objTextShadowDirectionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjTextShadowDirection
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property objExtendedPropertiesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjExtendedProperties
            End Get
        End Property
        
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As tblAlbumPageRow
            Get
                Return CType(Me.Rows(index),tblAlbumPageRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tblAlbumPageRowChanging As tblAlbumPageRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tblAlbumPageRowChanged As tblAlbumPageRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tblAlbumPageRowDeleting As tblAlbumPageRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tblAlbumPageRowDeleted As tblAlbumPageRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddtblAlbumPageRow(ByVal row As tblAlbumPageRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddtblAlbumPageRow(ByVal objName As String, ByVal objSequenceNo As String, ByVal objType As String, ByVal objText As String, ByVal objImagePath As String, ByVal objXLoc As String, ByVal objYLoc As String, ByVal objHeight As String, ByVal objWidth As String, ByVal objAngle As String, ByVal objOutline As String, ByVal objShadow As String, ByVal objShadowDirection As String, ByVal objColor As String, ByVal objOutlineColor As String, ByVal objShadowColor As String, ByVal objShapeFillColor As String, ByVal objXRotAngle As String, ByVal objYRotAngle As String, ByVal objFontSize As String, ByVal objFontName As String, ByVal objFontStyle As String, ByVal objTextAlign As String, ByVal objBrightness As String, ByVal objContrast As String, ByVal objSaturation As String, ByVal objRedFilter As String, ByVal objGreenFilter As String, ByVal objBlueFilter As String, ByVal objImageFrameFile As String, ByVal objFlipX As String, ByVal objFlipY As String, ByVal objTemplateSize As String, ByVal objTemplateZoomFactor As String, ByVal CropXPoint As String, ByVal CropYPoint As String, ByVal CropWidth As String, ByVal CropHeight As String, ByVal objTranspancyValue As String, ByVal objMaskPath As String, ByVal objImageSourcePath As String, ByVal objCtrlCaption As String, ByVal objTextShadowDirection As String, ByVal objExtendedProperties As String) As tblAlbumPageRow
            Dim rowtblAlbumPageRow As tblAlbumPageRow = CType(Me.NewRow,tblAlbumPageRow)
            Dim columnValuesArray() As Object = New Object() {objName, objSequenceNo, objType, objText, objImagePath, objXLoc, objYLoc, objHeight, objWidth, objAngle, objOutline, objShadow, objShadowDirection, objColor, objOutlineColor, objShadowColor, objShapeFillColor, objXRotAngle, objYRotAngle, objFontSize, objFontName, objFontStyle, objTextAlign, objBrightness, objContrast, objSaturation, objRedFilter, objGreenFilter, objBlueFilter, objImageFrameFile, objFlipX, objFlipY, objTemplateSize, objTemplateZoomFactor, CropXPoint, CropYPoint, CropWidth, CropHeight, objTranspancyValue, objMaskPath, objImageSourcePath, objCtrlCaption, objTextShadowDirection, objExtendedProperties}
            rowtblAlbumPageRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowtblAlbumPageRow)
            Return rowtblAlbumPageRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As tblAlbumPageDataTable = CType(MyBase.Clone,tblAlbumPageDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New tblAlbumPageDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnobjName = MyBase.Columns("objName")
            Me.columnobjSequenceNo = MyBase.Columns("objSequenceNo")
            Me.columnobjType = MyBase.Columns("objType")
            Me.columnobjText = MyBase.Columns("objText")
            Me.columnobjImagePath = MyBase.Columns("objImagePath")
            Me.columnobjXLoc = MyBase.Columns("objXLoc")
            Me.columnobjYLoc = MyBase.Columns("objYLoc")
            Me.columnobjHeight = MyBase.Columns("objHeight")
            Me.columnobjWidth = MyBase.Columns("objWidth")
            Me.columnobjAngle = MyBase.Columns("objAngle")
            Me.columnobjOutline = MyBase.Columns("objOutline")
            Me.columnobjShadow = MyBase.Columns("objShadow")
            Me.columnobjShadowDirection = MyBase.Columns("objShadowDirection")
            Me.columnobjColor = MyBase.Columns("objColor")
            Me.columnobjOutlineColor = MyBase.Columns("objOutlineColor")
            Me.columnobjShadowColor = MyBase.Columns("objShadowColor")
            Me.columnobjShapeFillColor = MyBase.Columns("objShapeFillColor")
            Me.columnobjXRotAngle = MyBase.Columns("objXRotAngle")
            Me.columnobjYRotAngle = MyBase.Columns("objYRotAngle")
            Me.columnobjFontSize = MyBase.Columns("objFontSize")
            Me.columnobjFontName = MyBase.Columns("objFontName")
            Me.columnobjFontStyle = MyBase.Columns("objFontStyle")
            Me.columnobjTextAlign = MyBase.Columns("objTextAlign")
            Me.columnobjBrightness = MyBase.Columns("objBrightness")
            Me.columnobjContrast = MyBase.Columns("objContrast")
            Me.columnobjSaturation = MyBase.Columns("objSaturation")
            Me.columnobjRedFilter = MyBase.Columns("objRedFilter")
            Me.columnobjGreenFilter = MyBase.Columns("objGreenFilter")
            Me.columnobjBlueFilter = MyBase.Columns("objBlueFilter")
            Me.columnobjImageFrameFile = MyBase.Columns("objImageFrameFile")
            Me.columnobjFlipX = MyBase.Columns("objFlipX")
            Me.columnobjFlipY = MyBase.Columns("objFlipY")
            Me.columnobjTemplateSize = MyBase.Columns("objTemplateSize")
            Me.columnobjTemplateZoomFactor = MyBase.Columns("objTemplateZoomFactor")
            Me.columnCropXPoint = MyBase.Columns("CropXPoint")
            Me.columnCropYPoint = MyBase.Columns("CropYPoint")
            Me.columnCropWidth = MyBase.Columns("CropWidth")
            Me.columnCropHeight = MyBase.Columns("CropHeight")
            Me.columnobjTranspancyValue = MyBase.Columns("objTranspancyValue")
            Me.columnobjMaskPath = MyBase.Columns("objMaskPath")
            Me.columnobjImageSourcePath = MyBase.Columns("objImageSourcePath")
            Me.columnobjCtrlCaption = MyBase.Columns("objCtrlCaption")
            Me.columnobjTextShadowDirection = MyBase.Columns("objTextShadowDirection")
            Me.columnobjExtendedProperties = MyBase.Columns("objExtendedProperties")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnobjName = New Global.System.Data.DataColumn("objName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjName)
            Me.columnobjSequenceNo = New Global.System.Data.DataColumn("objSequenceNo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjSequenceNo)
            Me.columnobjType = New Global.System.Data.DataColumn("objType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjType)
            Me.columnobjText = New Global.System.Data.DataColumn("objText", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjText)
            Me.columnobjImagePath = New Global.System.Data.DataColumn("objImagePath", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjImagePath)
            Me.columnobjXLoc = New Global.System.Data.DataColumn("objXLoc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjXLoc)
            Me.columnobjYLoc = New Global.System.Data.DataColumn("objYLoc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjYLoc)
            Me.columnobjHeight = New Global.System.Data.DataColumn("objHeight", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjHeight)
            Me.columnobjWidth = New Global.System.Data.DataColumn("objWidth", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjWidth)
            Me.columnobjAngle = New Global.System.Data.DataColumn("objAngle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjAngle)
            Me.columnobjOutline = New Global.System.Data.DataColumn("objOutline", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjOutline)
            Me.columnobjShadow = New Global.System.Data.DataColumn("objShadow", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjShadow)
            Me.columnobjShadowDirection = New Global.System.Data.DataColumn("objShadowDirection", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjShadowDirection)
            Me.columnobjColor = New Global.System.Data.DataColumn("objColor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjColor)
            Me.columnobjOutlineColor = New Global.System.Data.DataColumn("objOutlineColor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjOutlineColor)
            Me.columnobjShadowColor = New Global.System.Data.DataColumn("objShadowColor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjShadowColor)
            Me.columnobjShapeFillColor = New Global.System.Data.DataColumn("objShapeFillColor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjShapeFillColor)
            Me.columnobjXRotAngle = New Global.System.Data.DataColumn("objXRotAngle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjXRotAngle)
            Me.columnobjYRotAngle = New Global.System.Data.DataColumn("objYRotAngle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjYRotAngle)
            Me.columnobjFontSize = New Global.System.Data.DataColumn("objFontSize", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjFontSize)
            Me.columnobjFontName = New Global.System.Data.DataColumn("objFontName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjFontName)
            Me.columnobjFontStyle = New Global.System.Data.DataColumn("objFontStyle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjFontStyle)
            Me.columnobjTextAlign = New Global.System.Data.DataColumn("objTextAlign", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjTextAlign)
            Me.columnobjBrightness = New Global.System.Data.DataColumn("objBrightness", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjBrightness)
            Me.columnobjContrast = New Global.System.Data.DataColumn("objContrast", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjContrast)
            Me.columnobjSaturation = New Global.System.Data.DataColumn("objSaturation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjSaturation)
            Me.columnobjRedFilter = New Global.System.Data.DataColumn("objRedFilter", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjRedFilter)
            Me.columnobjGreenFilter = New Global.System.Data.DataColumn("objGreenFilter", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjGreenFilter)
            Me.columnobjBlueFilter = New Global.System.Data.DataColumn("objBlueFilter", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjBlueFilter)
            Me.columnobjImageFrameFile = New Global.System.Data.DataColumn("objImageFrameFile", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjImageFrameFile)
            Me.columnobjFlipX = New Global.System.Data.DataColumn("objFlipX", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjFlipX)
            Me.columnobjFlipY = New Global.System.Data.DataColumn("objFlipY", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjFlipY)
            Me.columnobjTemplateSize = New Global.System.Data.DataColumn("objTemplateSize", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjTemplateSize)
            Me.columnobjTemplateZoomFactor = New Global.System.Data.DataColumn("objTemplateZoomFactor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjTemplateZoomFactor)
            Me.columnCropXPoint = New Global.System.Data.DataColumn("CropXPoint", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCropXPoint)
            Me.columnCropYPoint = New Global.System.Data.DataColumn("CropYPoint", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCropYPoint)
            Me.columnCropWidth = New Global.System.Data.DataColumn("CropWidth", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCropWidth)
            Me.columnCropHeight = New Global.System.Data.DataColumn("CropHeight", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCropHeight)
            Me.columnobjTranspancyValue = New Global.System.Data.DataColumn("objTranspancyValue", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjTranspancyValue)
            Me.columnobjMaskPath = New Global.System.Data.DataColumn("objMaskPath", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjMaskPath)
            Me.columnobjImageSourcePath = New Global.System.Data.DataColumn("objImageSourcePath", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjImageSourcePath)
            Me.columnobjCtrlCaption = New Global.System.Data.DataColumn("objCtrlCaption", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjCtrlCaption)
            Me.columnobjTextShadowDirection = New Global.System.Data.DataColumn("objTextShadowDirection", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjTextShadowDirection)
            Me.columnobjExtendedProperties = New Global.System.Data.DataColumn("objExtendedProperties", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjExtendedProperties)
            Me.columnobjName.DefaultValue = CType("",String)
            Me.columnobjSequenceNo.DefaultValue = CType("0",String)
            Me.columnobjType.DefaultValue = CType("0",String)
            Me.columnobjText.DefaultValue = CType("",String)
            Me.columnobjImagePath.DefaultValue = CType("",String)
            Me.columnobjXLoc.DefaultValue = CType("0",String)
            Me.columnobjYLoc.DefaultValue = CType("0",String)
            Me.columnobjHeight.DefaultValue = CType("0",String)
            Me.columnobjWidth.DefaultValue = CType("0",String)
            Me.columnobjAngle.DefaultValue = CType("0",String)
            Me.columnobjOutline.DefaultValue = CType("0",String)
            Me.columnobjShadow.DefaultValue = CType("0",String)
            Me.columnobjShadowDirection.DefaultValue = CType("1",String)
            Me.columnobjOutlineColor.DefaultValue = CType("",String)
            Me.columnobjShadowColor.DefaultValue = CType("",String)
            Me.columnobjShapeFillColor.DefaultValue = CType("",String)
            Me.columnobjXRotAngle.DefaultValue = CType("0",String)
            Me.columnobjYRotAngle.DefaultValue = CType("0",String)
            Me.columnobjFontSize.DefaultValue = CType("0",String)
            Me.columnobjFontName.DefaultValue = CType("",String)
            Me.columnobjFontStyle.DefaultValue = CType("",String)
            Me.columnobjTextAlign.DefaultValue = CType("",String)
            Me.columnobjBrightness.DefaultValue = CType("0",String)
            Me.columnobjContrast.DefaultValue = CType("0",String)
            Me.columnobjSaturation.DefaultValue = CType("0",String)
            Me.columnobjRedFilter.DefaultValue = CType("0",String)
            Me.columnobjGreenFilter.DefaultValue = CType("0",String)
            Me.columnobjBlueFilter.DefaultValue = CType("0",String)
            Me.columnobjImageFrameFile.DefaultValue = CType("",String)
            Me.columnobjImageSourcePath.DefaultValue = CType("",String)
            Me.columnobjCtrlCaption.DefaultValue = CType("",String)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewtblAlbumPageRow() As tblAlbumPageRow
            Return CType(Me.NewRow,tblAlbumPageRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tblAlbumPageRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tblAlbumPageRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.tblAlbumPageRowChangedEvent) Is Nothing) Then
                RaiseEvent tblAlbumPageRowChanged(Me, New tblAlbumPageRowChangeEvent(CType(e.Row,tblAlbumPageRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.tblAlbumPageRowChangingEvent) Is Nothing) Then
                RaiseEvent tblAlbumPageRowChanging(Me, New tblAlbumPageRowChangeEvent(CType(e.Row,tblAlbumPageRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.tblAlbumPageRowDeletedEvent) Is Nothing) Then
                RaiseEvent tblAlbumPageRowDeleted(Me, New tblAlbumPageRowChangeEvent(CType(e.Row,tblAlbumPageRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.tblAlbumPageRowDeletingEvent) Is Nothing) Then
                RaiseEvent tblAlbumPageRowDeleting(Me, New tblAlbumPageRowChangeEvent(CType(e.Row,tblAlbumPageRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemovetblAlbumPageRow(ByVal row As tblAlbumPageRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsAlbumPage = New dsAlbumPage()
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
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "tblAlbumPageDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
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
            xs.Add(dsSchema)
            Return type
        End Function
        
        Private Sub tblAlbumPageDataTable_ColumnChanging(sender As Object, e As DataColumnChangeEventArgs) Handles Me.ColumnChanging
            If e.Column.ColumnName = objColorColumn.ColumnName Then
            End If
        End Sub
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class tblAlbumPageRow
        Inherits Global.System.Data.DataRow
        
        Private tabletblAlbumPage As tblAlbumPageDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabletblAlbumPage = CType(Me.Table,tblAlbumPageDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property objName() As String
            Get
                If Me.IsobjNameNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tabletblAlbumPage.objNameColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblAlbumPage.objNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property objSequenceNo() As String
            Get
                If Me.IsobjSequenceNoNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tabletblAlbumPage.objSequenceNoColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblAlbumPage.objSequenceNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property objType() As String
            Get
                If Me.IsobjTypeNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tabletblAlbumPage.objTypeColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblAlbumPage.objTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property objText() As String
            Get
                If Me.IsobjTextNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tabletblAlbumPage.objTextColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblAlbumPage.objTextColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property objImagePath() As String
            Get
                If Me.IsobjImagePathNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tabletblAlbumPage.objImagePathColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblAlbumPage.objImagePathColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property objXLoc() As String
            Get
                If Me.IsobjXLocNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tabletblAlbumPage.objXLocColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblAlbumPage.objXLocColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property objYLoc() As String
            Get
                If Me.IsobjYLocNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tabletblAlbumPage.objYLocColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblAlbumPage.objYLocColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property objHeight() As String
            Get
                If Me.IsobjHeightNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tabletblAlbumPage.objHeightColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblAlbumPage.objHeightColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property objWidth() As String
            Get
                If Me.IsobjWidthNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tabletblAlbumPage.objWidthColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblAlbumPage.objWidthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property objAngle() As String
            Get
                If Me.IsobjAngleNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tabletblAlbumPage.objAngleColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblAlbumPage.objAngleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property objOutline() As String
            Get
                If Me.IsobjOutlineNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tabletblAlbumPage.objOutlineColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblAlbumPage.objOutlineColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property objShadow() As String
            Get
                If Me.IsobjShadowNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tabletblAlbumPage.objShadowColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblAlbumPage.objShadowColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property objShadowDirection() As String
            Get
                If Me.IsobjShadowDirectionNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tabletblAlbumPage.objShadowDirectionColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblAlbumPage.objShadowDirectionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property objColor() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblAlbumPage.objColorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'objColor' in table 'tblAlbumPage' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblAlbumPage.objColorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property objOutlineColor() As String
            Get
                If Me.IsobjOutlineColorNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tabletblAlbumPage.objOutlineColorColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblAlbumPage.objOutlineColorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property objShadowColor() As String
            Get
                If Me.IsobjShadowColorNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tabletblAlbumPage.objShadowColorColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblAlbumPage.objShadowColorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property objShapeFillColor() As String
            Get
                If Me.IsobjShapeFillColorNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tabletblAlbumPage.objShapeFillColorColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblAlbumPage.objShapeFillColorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property objXRotAngle() As String
            Get
                If Me.IsobjXRotAngleNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tabletblAlbumPage.objXRotAngleColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblAlbumPage.objXRotAngleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property objYRotAngle() As String
            Get
                If Me.IsobjYRotAngleNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tabletblAlbumPage.objYRotAngleColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblAlbumPage.objYRotAngleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property objFontSize() As String
            Get
                If Me.IsobjFontSizeNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tabletblAlbumPage.objFontSizeColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblAlbumPage.objFontSizeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property objFontName() As String
            Get
                If Me.IsobjFontNameNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tabletblAlbumPage.objFontNameColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblAlbumPage.objFontNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property objFontStyle() As String
            Get
                If Me.IsobjFontStyleNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tabletblAlbumPage.objFontStyleColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblAlbumPage.objFontStyleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property objTextAlign() As String
            Get
                If Me.IsobjTextAlignNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tabletblAlbumPage.objTextAlignColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblAlbumPage.objTextAlignColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property objBrightness() As String
            Get
                If Me.IsobjBrightnessNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tabletblAlbumPage.objBrightnessColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblAlbumPage.objBrightnessColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property objContrast() As String
            Get
                If Me.IsobjContrastNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tabletblAlbumPage.objContrastColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblAlbumPage.objContrastColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property objSaturation() As String
            Get
                If Me.IsobjSaturationNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tabletblAlbumPage.objSaturationColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblAlbumPage.objSaturationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property objRedFilter() As String
            Get
                If Me.IsobjRedFilterNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tabletblAlbumPage.objRedFilterColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblAlbumPage.objRedFilterColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property objGreenFilter() As String
            Get
                If Me.IsobjGreenFilterNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tabletblAlbumPage.objGreenFilterColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblAlbumPage.objGreenFilterColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property objBlueFilter() As String
            Get
                If Me.IsobjBlueFilterNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tabletblAlbumPage.objBlueFilterColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblAlbumPage.objBlueFilterColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property objImageFrameFile() As String
            Get
                If Me.IsobjImageFrameFileNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tabletblAlbumPage.objImageFrameFileColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblAlbumPage.objImageFrameFileColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property objFlipX() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblAlbumPage.objFlipXColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'objFlipX' in table 'tblAlbumPage' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblAlbumPage.objFlipXColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property objFlipY() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblAlbumPage.objFlipYColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'objFlipY' in table 'tblAlbumPage' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblAlbumPage.objFlipYColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property objTemplateSize() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblAlbumPage.objTemplateSizeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'objTemplateSize' in table 'tblAlbumPage' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tabletblAlbumPage.objTemplateSizeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property objTemplateZoomFactor() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblAlbumPage.objTemplateZoomFactorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'objTemplateZoomFactor' in table 'tblAlbumPage' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblAlbumPage.objTemplateZoomFactorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CropXPoint() As String
            Get
                If Me.IsCropXPointNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tabletblAlbumPage.CropXPointColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblAlbumPage.CropXPointColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CropYPoint() As String
            Get
                If Me.IsCropYPointNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tabletblAlbumPage.CropYPointColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblAlbumPage.CropYPointColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CropWidth() As String
            Get
                If Me.IsCropWidthNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tabletblAlbumPage.CropWidthColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblAlbumPage.CropWidthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CropHeight() As String
            Get
                If Me.IsCropHeightNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tabletblAlbumPage.CropHeightColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblAlbumPage.CropHeightColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property objTranspancyValue() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblAlbumPage.objTranspancyValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'objTranspancyValue' in table 'tblAlbumPage' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tabletblAlbumPage.objTranspancyValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property objMaskPath() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblAlbumPage.objMaskPathColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'objMaskPath' in table 'tblAlbumPage' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblAlbumPage.objMaskPathColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property objImageSourcePath() As String
            Get
                If Me.IsobjImageSourcePathNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tabletblAlbumPage.objImageSourcePathColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblAlbumPage.objImageSourcePathColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property objCtrlCaption() As String
            Get
                If Me.IsobjCtrlCaptionNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tabletblAlbumPage.objCtrlCaptionColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblAlbumPage.objCtrlCaptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property objTextShadowDirection() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblAlbumPage.objTextShadowDirectionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'objTextShadowDirection' in table 'tblAlbumPage' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblAlbumPage.objTextShadowDirectionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property objExtendedProperties() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblAlbumPage.objExtendedPropertiesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'objExtendedProperties' in table 'tblAlbumPage' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblAlbumPage.objExtendedPropertiesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsobjNameNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.objNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetobjNameNull()
            Me(Me.tabletblAlbumPage.objNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsobjSequenceNoNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.objSequenceNoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetobjSequenceNoNull()
            Me(Me.tabletblAlbumPage.objSequenceNoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsobjTypeNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.objTypeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetobjTypeNull()
            Me(Me.tabletblAlbumPage.objTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsobjTextNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.objTextColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetobjTextNull()
            Me(Me.tabletblAlbumPage.objTextColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsobjImagePathNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.objImagePathColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetobjImagePathNull()
            Me(Me.tabletblAlbumPage.objImagePathColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsobjXLocNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.objXLocColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetobjXLocNull()
            Me(Me.tabletblAlbumPage.objXLocColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsobjYLocNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.objYLocColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetobjYLocNull()
            Me(Me.tabletblAlbumPage.objYLocColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsobjHeightNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.objHeightColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetobjHeightNull()
            Me(Me.tabletblAlbumPage.objHeightColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsobjWidthNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.objWidthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetobjWidthNull()
            Me(Me.tabletblAlbumPage.objWidthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsobjAngleNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.objAngleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetobjAngleNull()
            Me(Me.tabletblAlbumPage.objAngleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsobjOutlineNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.objOutlineColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetobjOutlineNull()
            Me(Me.tabletblAlbumPage.objOutlineColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsobjShadowNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.objShadowColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetobjShadowNull()
            Me(Me.tabletblAlbumPage.objShadowColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsobjShadowDirectionNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.objShadowDirectionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetobjShadowDirectionNull()
            Me(Me.tabletblAlbumPage.objShadowDirectionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsobjColorNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.objColorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetobjColorNull()
            Me(Me.tabletblAlbumPage.objColorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsobjOutlineColorNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.objOutlineColorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetobjOutlineColorNull()
            Me(Me.tabletblAlbumPage.objOutlineColorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsobjShadowColorNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.objShadowColorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetobjShadowColorNull()
            Me(Me.tabletblAlbumPage.objShadowColorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsobjShapeFillColorNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.objShapeFillColorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetobjShapeFillColorNull()
            Me(Me.tabletblAlbumPage.objShapeFillColorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsobjXRotAngleNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.objXRotAngleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetobjXRotAngleNull()
            Me(Me.tabletblAlbumPage.objXRotAngleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsobjYRotAngleNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.objYRotAngleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetobjYRotAngleNull()
            Me(Me.tabletblAlbumPage.objYRotAngleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsobjFontSizeNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.objFontSizeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetobjFontSizeNull()
            Me(Me.tabletblAlbumPage.objFontSizeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsobjFontNameNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.objFontNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetobjFontNameNull()
            Me(Me.tabletblAlbumPage.objFontNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsobjFontStyleNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.objFontStyleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetobjFontStyleNull()
            Me(Me.tabletblAlbumPage.objFontStyleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsobjTextAlignNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.objTextAlignColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetobjTextAlignNull()
            Me(Me.tabletblAlbumPage.objTextAlignColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsobjBrightnessNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.objBrightnessColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetobjBrightnessNull()
            Me(Me.tabletblAlbumPage.objBrightnessColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsobjContrastNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.objContrastColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetobjContrastNull()
            Me(Me.tabletblAlbumPage.objContrastColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsobjSaturationNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.objSaturationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetobjSaturationNull()
            Me(Me.tabletblAlbumPage.objSaturationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsobjRedFilterNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.objRedFilterColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetobjRedFilterNull()
            Me(Me.tabletblAlbumPage.objRedFilterColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsobjGreenFilterNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.objGreenFilterColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetobjGreenFilterNull()
            Me(Me.tabletblAlbumPage.objGreenFilterColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsobjBlueFilterNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.objBlueFilterColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetobjBlueFilterNull()
            Me(Me.tabletblAlbumPage.objBlueFilterColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsobjImageFrameFileNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.objImageFrameFileColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetobjImageFrameFileNull()
            Me(Me.tabletblAlbumPage.objImageFrameFileColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsobjFlipXNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.objFlipXColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetobjFlipXNull()
            Me(Me.tabletblAlbumPage.objFlipXColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsobjFlipYNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.objFlipYColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetobjFlipYNull()
            Me(Me.tabletblAlbumPage.objFlipYColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsobjTemplateSizeNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.objTemplateSizeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetobjTemplateSizeNull()
            Me(Me.tabletblAlbumPage.objTemplateSizeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsobjTemplateZoomFactorNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.objTemplateZoomFactorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetobjTemplateZoomFactorNull()
            Me(Me.tabletblAlbumPage.objTemplateZoomFactorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCropXPointNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.CropXPointColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCropXPointNull()
            Me(Me.tabletblAlbumPage.CropXPointColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCropYPointNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.CropYPointColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCropYPointNull()
            Me(Me.tabletblAlbumPage.CropYPointColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCropWidthNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.CropWidthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCropWidthNull()
            Me(Me.tabletblAlbumPage.CropWidthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCropHeightNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.CropHeightColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCropHeightNull()
            Me(Me.tabletblAlbumPage.CropHeightColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsobjTranspancyValueNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.objTranspancyValueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetobjTranspancyValueNull()
            Me(Me.tabletblAlbumPage.objTranspancyValueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsobjMaskPathNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.objMaskPathColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetobjMaskPathNull()
            Me(Me.tabletblAlbumPage.objMaskPathColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsobjImageSourcePathNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.objImageSourcePathColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetobjImageSourcePathNull()
            Me(Me.tabletblAlbumPage.objImageSourcePathColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsobjCtrlCaptionNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.objCtrlCaptionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetobjCtrlCaptionNull()
            Me(Me.tabletblAlbumPage.objCtrlCaptionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsobjTextShadowDirectionNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.objTextShadowDirectionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetobjTextShadowDirectionNull()
            Me(Me.tabletblAlbumPage.objTextShadowDirectionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsobjExtendedPropertiesNull() As Boolean
            Return Me.IsNull(Me.tabletblAlbumPage.objExtendedPropertiesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetobjExtendedPropertiesNull()
            Me(Me.tabletblAlbumPage.objExtendedPropertiesColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Class tblAlbumPageRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As tblAlbumPageRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New(ByVal row As tblAlbumPageRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Row() As tblAlbumPageRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
