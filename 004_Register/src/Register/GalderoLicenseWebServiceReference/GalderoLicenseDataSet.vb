' Keeps a typed, in-memory copy of three linked tables (products, serials issued per product, and
' customers per serial) and holds typed fields that point at those tables, their columns and two
' named relations. The constructor builds the schema through InitClass; the binary, ISerializable
' and IXmlSerializable paths rebuild it from incoming data and then call BindTables, which calls
' each table's BindColumns so the cached fields point at the live objects. A handler on the Tables
' and Relations collections runs BindTables again whenever an item is removed. Each nested table
' class adds typed add, find and remove helpers and raises typed row events. Each row class wraps
' raw column values in typed properties that turn a DBNull read into a StrongTypingException.
' Static schema-provider methods register the data set schema in an XmlSchemaSet and skip the add
' when a schema already in the set for the same namespace passes a byte comparison.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Register.GalderoLicenseWebServiceReference
    
    ''' <summary>
    ''' Typed container for the licensing data: products, the serials issued for each product, and
    ''' the customers registered against each serial. By default it serializes with its schema
    ''' included, and its XML root element is GalderoLicenseDataSet.
    ''' </summary>
    <System.Serializable(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.ComponentModel.ToolboxItem(true),  _
     System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
     System.Xml.Serialization.XmlRootAttribute("GalderoLicenseDataSet"),  _
     System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
    Public Class GalderoLicenseDataSet
        Inherits DataSet
        
        ''' <summary>
        ''' Typed handle on the product table. InitClass sets it on construction, and BindTables
        ''' reads it again by name after deserialization, cloning or a removal, so it is Nothing
        ''' whenever Tables holds no table named ProductTable.
        ''' </summary>
        Private tableProductTable As ProductTableDataTable
        
        ''' <summary>
        ''' Typed handle on the customer table, kept in step with Tables the same way; it becomes
        ''' Nothing if CustomerTable is removed and BindTables runs afterwards.
        ''' </summary>
        Private tableCustomerTable As CustomerTableDataTable
        
        ''' <summary>
        ''' Typed handle on the serial table, which sits between products and customers in the two
        ''' relations below.
        ''' </summary>
        Private tableSerialTable As SerialTableDataTable
        
        ''' <summary>
        ''' Links ProductTable.ProductID (parent) to SerialTable.ProductID (child). It is built
        ''' without constraints, so it only serves navigation: it never rejects a serial whose
        ''' ProductID matches no product and never cascades deletes.
        ''' </summary>
        Private relationProductSerial As DataRelation
        
        ''' <summary>
        ''' Links SerialTable.SerialID (parent) to CustomerTable.SerialID (child), also without
        ''' constraints. The typed row helpers look this relation up by its name "SerialCustomer" on
        ''' every call rather than through this field.
        ''' </summary>
        Private relationSerialCustomer As DataRelation
        
        ''' <summary>
        ''' Backing store for the SchemaSerializationMode override. It starts at IncludeSchema, so
        ''' serialized output carries the schema unless a caller switches to ExcludeSchema first.
        ''' </summary>
        Private _schemaSerializationMode As SchemaSerializationMode = SchemaSerializationMode.IncludeSchema
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' BeginInit and EndInit wrap the whole schema build, so the tables, constraints and
            ' relations that InitClass adds are treated as one initialization step.
            Me.BeginInit
            Me.InitClass
            ' One delegate instance is attached to both the Tables and the Relations collections.
            ' Removing either a table or a relation then reaches SchemaChanged, which rebinds the
            ' cached typed fields.
            Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
            AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
            Me.EndInit
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            ' Passing False for constructSchema stops the base class from rebuilding the schema
            ' itself. The code below chooses how to rebuild it, according to the serialization
            ' format and schema mode found in info.
            MyBase.New(info, context, false)
            ' With binary format the base has already restored the tables, relations and rows as
            ' typed objects, and each table's own serialization constructor has bound its columns.
            ' Only the data set level fields need rebinding, hence BindTables(False), which skips
            ' BindColumns.
            If (Me.IsBinarySerialized(info, context) = true) Then
                Me.BindTables(false)
                Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
                AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
                AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
                ' The binary path ends here, because it has no schema string to read and no
                ' separate data load to run.
                Return
            End If
            ' In the XML-based format the schema travels as text under the key XmlSchema. GetValue
            ' throws a SerializationException if that key is absent, so a stream written without
            ' it cannot be loaded through this constructor.
            Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
            ' With IncludeSchema the schema text is parsed into a plain DataSet first. Each known
            ' table name is then wrapped in its typed class, so the merge below fills typed
            ' instances instead of creating plain DataTables.
            If (Me.DetermineSchemaSerializationMode(info, context) = SchemaSerializationMode.IncludeSchema) Then
                Dim ds As DataSet = New DataSet
                ' Clearing XmlResolver keeps the schema reader from resolving external resources
                ' that the schema text may reference.
                ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)) With {.XmlResolver = Nothing})
                ' A table missing from the incoming schema is skipped. Its typed field then stays
                ' Nothing after BindTables, and code that uses the ProductTable property must
                ' allow for that.
                If (Not (ds.Tables("ProductTable")) Is Nothing) Then
                    MyBase.Tables.Add(New ProductTableDataTable(ds.Tables("ProductTable")))
                End If
                ' Same wrapping step for the customer table: the typed shell copies only
                ' table-level settings, and the merge supplies its columns.
                If (Not (ds.Tables("CustomerTable")) Is Nothing) Then
                    MyBase.Tables.Add(New CustomerTableDataTable(ds.Tables("CustomerTable")))
                End If
                ' Same wrapping step for the serial table. The order of the three adds does not
                ' matter, because the relations arrive only with the merge.
                If (Not (ds.Tables("SerialTable")) Is Nothing) Then
                    MyBase.Tables.Add(New SerialTableDataTable(ds.Tables("SerialTable")))
                End If
                ' Data set level settings are copied before the merge so the typed tables inherit
                ' the incoming name, namespace, locale and case rules. EnforceConstraints is
                ' copied last so it follows the sender's choice.
                Me.DataSetName = ds.DataSetName
                Me.Prefix = ds.Prefix
                Me.Namespace = ds.Namespace
                Me.Locale = ds.Locale
                Me.CaseSensitive = ds.CaseSensitive
                Me.EnforceConstraints = ds.EnforceConstraints
                ' Merge with MissingSchemaAction.Add copies the columns, constraints and relations
                ' from the plain schema into the typed tables added above, matching tables by
                ' name. preserveChanges False lets the incoming side win on any conflict.
                Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
                ' The typed tables were built by the copying constructor, whose column fields are
                ' still Nothing. BindTables() passes True, so each table also runs BindColumns
                ' against the columns the merge just added.
                Me.BindTables
            Else
                ' With ExcludeSchema the schema text is read straight into this instance instead
                ' of going through a temporary DataSet.
                Me.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)) With {.XmlResolver = Nothing})
            End If
            ' Loads the serialized rows into the schema built by the steps above. It must come
            ' after the schema exists, or the rows would have no columns to land in.
            Me.GetSerializationData(info, context)
            ' The handlers are attached last in this path, as in the binary path, so later
            ' removals keep the typed fields current.
            Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         System.ComponentModel.Browsable(false),  _
         System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>  _
        Public ReadOnly Property ProductTable() As ProductTableDataTable
            Get
                ' Returns the cached field and does no lookup, so the result reflects the last
                ' InitClass or BindTables run. Browsable False hides the table from property
                ' grids.
                Return Me.tableProductTable
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         System.ComponentModel.Browsable(false),  _
         System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>  _
        Public ReadOnly Property CustomerTable() As CustomerTableDataTable
            Get
                ' Cached customer table handle. It can be Nothing after a deserialization that
                ' carried no CustomerTable, or after that table was removed.
                Return Me.tableCustomerTable
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         System.ComponentModel.Browsable(false),  _
         System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>  _
        Public ReadOnly Property SerialTable() As SerialTableDataTable
            Get
                ' Cached serial table handle, rebound whenever BindTables runs. Callers reaching
                ' it through the typed property need no cast.
                Return Me.tableSerialTable
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         System.ComponentModel.BrowsableAttribute(true),  _
         System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
        Public Overrides Property SchemaSerializationMode() As SchemaSerializationMode
            Get
                ' Reads the private field instead of the base state, so the value set here is the
                ' one the serialization paths and Clone see through this property.
                Return Me._schemaSerializationMode
            End Get
            Set
                ' Stores the mode only in this instance. Clone copies it to the copy explicitly,
                ' and the base copy has no access to this private field.
                Me._schemaSerializationMode = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
        Public Shadows ReadOnly Property Tables() As System.Data.DataTableCollection
            Get
                ' Shadows only to mark the collection Hidden for designer serialization. It
                ' returns the same base collection, so adding or removing through it still fires
                ' the CollectionChanged handlers.
                Return MyBase.Tables
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
        Public Shadows ReadOnly Property Relations() As System.Data.DataRelationCollection
            Get
                ' Same base relation collection as MyBase.Relations. Removing a relation through
                ' it triggers SchemaChanged, and the matching relation field turns Nothing.
                Return MyBase.Relations
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub InitializeDerivedDataSet()
            ' Override hook the base DataSet invokes to build the typed schema on an existing
            ' instance. It repeats the constructor's init steps but attaches no schema-change
            ' handlers.
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As DataSet
            ' The base Clone produces a new instance of this type carrying a copy of the schema,
            ' without rows. The cast holds because the runtime type is this class.
            Dim cln As GalderoLicenseDataSet = CType(MyBase.Clone,GalderoLicenseDataSet)
            ' The copy's typed table, column and relation fields must be pointed at the copy's own
            ' objects. Without this step they could refer to tables that are not in the clone's
            ' collection.
            cln.BindTables
            ' Carries the schema serialization choice over, so the clone writes itself out the
            ' same way as the original.
            cln.SchemaSerializationMode = Me.SchemaSerializationMode
            Return cln
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function ShouldSerializeTables() As Boolean
            ' Returning False keeps designer serialization from writing the raw Tables collection;
            ' the constructor's InitClass recreates the schema from code instead.
            Return false
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function ShouldSerializeRelations() As Boolean
            ' Same rule for relations: the two relations come from InitClass, so designer output
            ' must not repeat them.
            Return false
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
            ' Inspects the incoming XML to learn whether it was written with the schema included,
            ' which decides whether the typed schema built in the constructor is replaced or
            ' reused.
            If (Me.DetermineSchemaSerializationMode(reader) = SchemaSerializationMode.IncludeSchema) Then
                ' Reset clears the tables and relations that InitClass built, so the incoming
                ' document supplies the whole schema. The cached fields keep their old values
                ' until BindTables at the end of this branch.
                Me.Reset
                Dim ds As DataSet = New DataSet
                ' A plain DataSet reads both schema and rows from the document, before any typed
                ' class takes part.
                ds.ReadXml(reader)
                ' Wraps the incoming product table in its typed class when the document has one; a
                ' missing table is skipped and its field ends up Nothing.
                If (Not (ds.Tables("ProductTable")) Is Nothing) Then
                    MyBase.Tables.Add(New ProductTableDataTable(ds.Tables("ProductTable")))
                End If
                ' Same wrapping for the customer table, so its rows will be CustomerTableRow
                ' instances once merged.
                If (Not (ds.Tables("CustomerTable")) Is Nothing) Then
                    MyBase.Tables.Add(New CustomerTableDataTable(ds.Tables("CustomerTable")))
                End If
                ' Same wrapping for the serial table.
                If (Not (ds.Tables("SerialTable")) Is Nothing) Then
                    MyBase.Tables.Add(New SerialTableDataTable(ds.Tables("SerialTable")))
                End If
                ' Copies the data set settings from the document before merging, as the
                ' ISerializable constructor does, so both load paths leave identical state.
                Me.DataSetName = ds.DataSetName
                Me.Prefix = ds.Prefix
                Me.Namespace = ds.Namespace
                Me.Locale = ds.Locale
                Me.CaseSensitive = ds.CaseSensitive
                Me.EnforceConstraints = ds.EnforceConstraints
                ' Unlike the constructor's schema-only merge, this one also brings the rows
                ' across, because ds was filled by ReadXml with data.
                Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
                ' Binds tables and their columns only after the merge has added the columns, so no
                ' column field is left pointing at nothing.
                Me.BindTables
            Else
                ' ExcludeSchema keeps the typed schema built in the constructor and reads only
                ' data from the document.
                Me.ReadXml(reader)
                ' Refreshes the cached fields afterwards in case reading changed the table or
                ' relation collections.
                Me.BindTables
            End If
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
            ' Serializes the current schema into memory and parses it back, turning the DataSet's
            ' schema into an XmlSchema object for the XML serializer and for the schema-provider
            ' methods below.
            Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream
            Me.WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
            ' Rewinds to the start, or the reader would begin at the end of the stream and find no
            ' schema.
            stream.Position = 0
            Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Overloads Sub BindTables()
            ' Default overload: also rebinds each table's columns. Every caller in this class uses
            ' it except the binary deserialization path.
            Me.BindTables(true)
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Overloads Sub BindTables(ByVal initTable As Boolean)
            ' CType, not TryCast: a table named ProductTable that is a plain DataTable throws
            ' InvalidCastException here, while a missing table gives Nothing and skips
            ' BindColumns.
            Me.tableProductTable = CType(MyBase.Tables("ProductTable"),ProductTableDataTable)
            ' False is used only when each typed table has already bound its own columns, as in
            ' binary deserialization, so binding again would be redundant.
            If (initTable = true) Then
                If (Not (Me.tableProductTable) Is Nothing) Then
                    Me.tableProductTable.BindColumns
                End If
            End If
            ' Looks up the customer table by name; the same Nothing rule and InvalidCastException
            ' risk apply as for the product table.
            Me.tableCustomerTable = CType(MyBase.Tables("CustomerTable"),CustomerTableDataTable)
            If (initTable = true) Then
                If (Not (Me.tableCustomerTable) Is Nothing) Then
                    Me.tableCustomerTable.BindColumns
                End If
            End If
            ' Looks up the serial table by name. The three tables are bound independently, so one
            ' missing table does not stop the others.
            Me.tableSerialTable = CType(MyBase.Tables("SerialTable"),SerialTableDataTable)
            If (initTable = true) Then
                If (Not (Me.tableSerialTable) Is Nothing) Then
                    Me.tableSerialTable.BindColumns
                End If
            End If
            ' Relations are found by name. A missing relation leaves its field Nothing, which the
            ' typed row helpers do not depend on because they look relations up themselves.
            Me.relationProductSerial = Me.Relations("ProductSerial")
            Me.relationSerialCustomer = Me.Relations("SerialCustomer")
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            ' Sets the data set identity first, then creates the three tables, and builds the
            ' relations last, because each DataRelation constructor needs column objects that only
            ' exist once the tables' own InitClass has run.
            Me.DataSetName = "GalderoLicenseDataSet"
            Me.Prefix = ""
            Me.Namespace = "http://tempuri.org/GalderoLicenseDataSet.xsd"
            ' With EnforceConstraints on, the primary keys and the unique Code constraint are
            ' checked on every row add and change, not only at a later validation step.
            Me.EnforceConstraints = true
            ' Routes through the override, so the private field rather than base state records
            ' IncludeSchema.
            Me.SchemaSerializationMode = SchemaSerializationMode.IncludeSchema
            ' The typed table's constructor has already created its columns and constraints before
            ' the table joins the collection.
            Me.tableProductTable = New ProductTableDataTable
            MyBase.Tables.Add(Me.tableProductTable)
            Me.tableCustomerTable = New CustomerTableDataTable
            MyBase.Tables.Add(Me.tableCustomerTable)
            Me.tableSerialTable = New SerialTableDataTable
            MyBase.Tables.Add(Me.tableSerialTable)
            ' The final False argument means createConstraints is off: no foreign key and no extra
            ' unique constraint are added. Deleting a product therefore neither cascades to its
            ' serials nor is blocked by them.
            Me.relationProductSerial = New DataRelation("ProductSerial", New DataColumn() {Me.tableProductTable.ProductIDColumn}, New DataColumn() {Me.tableSerialTable.ProductIDColumn}, false)
            Me.Relations.Add(Me.relationProductSerial)
            ' Same constraint-free link between serials and customers. A customer row can hold a
            ' SerialID that matches no serial, and GetParentRow then returns Nothing.
            Me.relationSerialCustomer = New DataRelation("SerialCustomer", New DataColumn() {Me.tableSerialTable.SerialIDColumn}, New DataColumn() {Me.tableCustomerTable.SerialIDColumn}, false)
            Me.Relations.Add(Me.relationSerialCustomer)
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Function ShouldSerializeProductTable() As Boolean
            ' False keeps designer serialization from writing the product table's contents; the
            ' table comes from InitClass.
            Return false
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Function ShouldSerializeCustomerTable() As Boolean
            ' Same suppression for the customer table, matching ShouldSerializeTables above.
            Return false
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Function ShouldSerializeSerialTable() As Boolean
            ' Same suppression for the serial table, so none of the three typed properties is
            ' written by a designer.
            Return false
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
            ' Only Remove actions trigger rebinding, which turns a field Nothing when its table or
            ' relation has gone. Add and Refresh actions, such as a Clear, leave the cached fields
            ' as they are until BindTables runs for another reason.
            If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
                Me.BindTables
            End If
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            ' Static because XmlSchemaProviderAttribute calls it by name on the type. A throwaway
            ' instance supplies the namespace and the full schema text.
            Dim ds As GalderoLicenseDataSet = New GalderoLicenseDataSet
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence
            ' The returned complex type is just a sequence holding one wildcard element in the
            ' data set namespace; the detailed layout lives in the schema this method adds to xs.
            Dim any As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny
            any.Namespace = ds.Namespace
            sequence.Items.Add(any)
            type.Particle = sequence
            ' Builds the schema for all three tables and both relations through the same
            ' write-and-reparse step used for serialization.
            Dim dsSchema As System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' When xs already holds schemas for this target namespace, each one is written out and
            ' compared byte by byte with the freshly written schema, so a repeated call with the
            ' same set does not add the schema a second time.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream
                Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream
                Try 
                    Dim schema As System.Xml.Schema.XmlSchema = Nothing
                    ' s1 is written once and kept for the whole loop; only s2 is rewritten for
                    ' each candidate.
                    dsSchema.Write(s1)
                    Dim schemas As System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,System.Xml.Schema.XmlSchema)
                        ' Truncating s2 before each write keeps bytes from an earlier, longer
                        ' candidate from spilling into this comparison.
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' Candidates of a different length are ruled out without scanning any
                        ' bytes.
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            ' Advances both streams together and stops at the first unequal pair
                            ' or when s1 reaches its end; the position test below decides the
                            ' match.
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            ' Reaching the end of s1 counts as a match, so the type is returned
                            ' without adding anything to xs.
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    ' The Finally block closes both streams on every exit path, including the
                    ' early Return above.
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' Reached when no candidate matched or the namespace was not present yet. The data set
            ' schema is added before the wildcard type is returned.
            xs.Add(dsSchema)
            Return type
        End Function
        
        ''' <summary>
        ''' Handler shape for the four typed row events of the product table. The argument carries
        ''' the row already cast to ProductTableRow, together with the DataRowAction.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Delegate Sub ProductTableRowChangeEventHandler(ByVal sender As Object, ByVal e As ProductTableRowChangeEvent)
        
        ''' <summary>
        ''' Handler shape for the customer table's typed row events; its argument exposes a
        ''' CustomerTableRow.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Delegate Sub CustomerTableRowChangeEventHandler(ByVal sender As Object, ByVal e As CustomerTableRowChangeEvent)
        
        ''' <summary>
        ''' Handler shape for the serial table's typed row events; its argument exposes a
        ''' SerialTableRow.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Delegate Sub SerialTableRowChangeEventHandler(ByVal sender As Object, ByVal e As SerialTableRowChangeEvent)
        
        '''<summary>
        '''Represents the strongly named DataTable class.
        '''</summary>
        <System.Serializable(),  _
         System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
        Public Class ProductTableDataTable
            Inherits DataTable
            Implements System.Collections.IEnumerable
            
            ''' <summary>
            ''' Cached column objects, set by InitClass and fetched again by name in BindColumns.
            ''' The typed row properties read and write every value through these, so a field left
            ''' Nothing makes the matching property fail.
            ''' </summary>
            Private columnProductID As DataColumn
            
            ''' <summary>
            ''' Name column, of type String. No constraint applies and DBNull is allowed.
            ''' </summary>
            Private columnName As DataColumn
            
            ''' <summary>
            ''' Code column, of type String. The CodeUnique constraint makes it unique across
            ''' products, so adding a second row with an existing code throws while
            ''' EnforceConstraints is on.
            ''' </summary>
            Private columnCode As DataColumn
            
            ''' <summary>
            ''' LatestVersion column, held as String, so no numeric ordering of versions happens
            ''' here.
            ''' </summary>
            Private columnLatestVersion As DataColumn
            
            ''' <summary>
            ''' DownloadURL column, of type String. It is free text; nothing in this class checks
            ''' its format.
            ''' </summary>
            Private columnDownloadURL As DataColumn
            
            ''' <summary>
            ''' ChangeLog column, of type String and nullable, holding text per product.
            ''' </summary>
            Private columnChangeLog As DataColumn
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Sub New()
                MyBase.New
                ' The table name is set before InitClass so that the data set's BindTables lookup
                ' by "ProductTable" finds this instance.
                Me.TableName = "ProductTable"
                Me.BeginInit
                ' BeginInit and EndInit wrap the column and constraint setup as one initialization
                ' step.
                Me.InitClass
                Me.EndInit
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Friend Sub New(ByVal table As DataTable)
                ' Creates a shell with no columns that copies table-level settings from a plain
                ' table. Columns, constraints and rows arrive later through the data set's Merge.
                MyBase.New
                Me.TableName = table.TableName
                ' Case sensitivity, locale and namespace are copied only when they differ from the
                ' owning DataSet, so settings the plain table only inherited stay inherited here.
                ' table.DataSet must not be Nothing; each caller passes a table taken from a
                ' DataSet.
                If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                    Me.CaseSensitive = table.CaseSensitive
                End If
                If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                    Me.Locale = table.Locale
                End If
                If (table.Namespace <> table.DataSet.Namespace) Then
                    Me.Namespace = table.Namespace
                End If
                ' Prefix and MinimumCapacity are copied without the comparison, because the code
                ' does not compare them with DataSet values.
                Me.Prefix = table.Prefix
                Me.MinimumCapacity = table.MinimumCapacity
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                ' The base restores columns and rows from the serialized table, and BindColumns
                ' then points the column fields at the restored columns by name.
                MyBase.New(info, context)
                Me.BindColumns
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public ReadOnly Property ProductIDColumn() As DataColumn
                Get
                    ' Exposes the cached ProductID column. InitClass passes it to the
                    ' ProductSerial relation as the parent key.
                    Return Me.columnProductID
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public ReadOnly Property NameColumn() As DataColumn
                Get
                    ' Cached Name column; the Name, IsNameNull and SetNameNull row members all go
                    ' through it.
                    Return Me.columnName
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public ReadOnly Property CodeColumn() As DataColumn
                Get
                    ' Cached Code column, the one covered by the CodeUnique constraint.
                    Return Me.columnCode
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public ReadOnly Property LatestVersionColumn() As DataColumn
                Get
                    ' Cached LatestVersion column used by the typed row accessors.
                    Return Me.columnLatestVersion
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public ReadOnly Property DownloadURLColumn() As DataColumn
                Get
                    ' Cached DownloadURL column used by the typed row accessors.
                    Return Me.columnDownloadURL
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public ReadOnly Property ChangeLogColumn() As DataColumn
                Get
                    ' Cached ChangeLog column used by the typed row accessors.
                    Return Me.columnChangeLog
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
             System.ComponentModel.Browsable(false)>  _
            Public ReadOnly Property Count() As Integer
                Get
                    ' Same as Rows.Count, which also counts rows marked Deleted until
                    ' AcceptChanges removes them.
                    Return Me.Rows.Count
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Default ReadOnly Property Item(ByVal index As Integer) As ProductTableRow
                Get
                    ' Typed indexer over Rows. An index outside 0 to Count-1 throws, and the cast
                    ' holds because NewRowFromBuilder creates every row as a ProductTableRow.
                    Return CType(Me.Rows(index),ProductTableRow)
                End Get
            End Property
            
            ''' <summary>
            ''' Raised from OnRowChanging, after the base table has raised its own RowChanging,
            ''' while a row add or change is still in progress.
            ''' </summary>
            <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Event ProductTableRowChanging As ProductTableRowChangeEventHandler
            
            ''' <summary>
            ''' Raised from OnRowChanged once an add or change has been applied.
            ''' </summary>
            <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Event ProductTableRowChanged As ProductTableRowChangeEventHandler
            
            ''' <summary>
            ''' Raised from OnRowDeleting before a row is deleted.
            ''' </summary>
            <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Event ProductTableRowDeleting As ProductTableRowChangeEventHandler
            
            ''' <summary>
            ''' Raised from OnRowDeleted after a row has been deleted; its values are then only
            ''' reachable through the Original version.
            ''' </summary>
            <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Event ProductTableRowDeleted As ProductTableRowChangeEventHandler
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Overloads Sub AddProductTableRow(ByVal row As ProductTableRow)
                ' The row must come from this table's NewRow or NewProductTableRow. Rows.Add
                ' throws for a row that belongs to another table or is already in this one.
                Me.Rows.Add(row)
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Overloads Function AddProductTableRow(ByVal Name As String, ByVal Code As String, ByVal LatestVersion As String, ByVal DownloadURL As String, ByVal ChangeLog As String) As ProductTableRow
                ' NewRow goes through NewRowFromBuilder, so the cast holds, and it already fills
                ' ProductID with the next auto-increment value.
                Dim rowProductTableRow As ProductTableRow = CType(Me.NewRow,ProductTableRow)
                ' Nothing in the first slot leaves ProductID at the value NewRow assigned. With
                ' seed 1 and the default step of 1, the first product added gets ID 1 and the next
                ' gets 2. The other five values follow the column order set in InitClass.
                Dim columnValuesArray() As Object = New Object() {Nothing, Name, Code, LatestVersion, DownloadURL, ChangeLog}
                rowProductTableRow.ItemArray = columnValuesArray
                ' Adding checks the unique constraints. A Code equal to an existing row's Code
                ' throws ConstraintException, and the row is not added.
                Me.Rows.Add(rowProductTableRow)
                Return rowProductTableRow
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Function FindByProductID(ByVal ProductID As Integer) As ProductTableRow
                ' Rows.Find searches the primary key set by Constraint1 and returns Nothing when
                ' no row has that ID. It throws MissingPrimaryKeyException if the table was loaded
                ' without a primary key.
                Return CType(Me.Rows.Find(New Object() {ProductID}),ProductTableRow)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Overridable Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
                ' Enumerates the DataRowCollection, which includes Deleted rows. Items come out
                ' typed as Object but are ProductTableRow instances, so a For Each with a typed
                ' loop variable works.
                Return Me.Rows.GetEnumerator
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Overrides Function Clone() As DataTable
                ' The base copy builds a new instance through CreateInstance and copies the schema
                ' into it, so the column fields are fetched again by name from the copy's own
                ' Columns.
                Dim cln As ProductTableDataTable = CType(MyBase.Clone,ProductTableDataTable)
                cln.BindColumns
                Return cln
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Protected Overrides Function CreateInstance() As DataTable
                ' The base Clone and Copy paths call this, which keeps every copy of the table
                ' typed.
                Return New ProductTableDataTable
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Friend Sub BindColumns()
                ' Looks up each column by name. A name that is absent leaves its field Nothing,
                ' and any typed row property that uses that field will then fail.
                Me.columnProductID = MyBase.Columns("ProductID")
                Me.columnName = MyBase.Columns("Name")
                Me.columnCode = MyBase.Columns("Code")
                Me.columnLatestVersion = MyBase.Columns("LatestVersion")
                Me.columnDownloadURL = MyBase.Columns("DownloadURL")
                Me.columnChangeLog = MyBase.Columns("ChangeLog")
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Private Sub InitClass()
                ' Adds the columns in the order ProductID, Name, Code, LatestVersion, DownloadURL,
                ' ChangeLog. The value array in AddProductTableRow and the index (0) used by
                ' AddSerialTableRow to read the ProductID depend on this order.
                Me.columnProductID = New DataColumn("ProductID", GetType(Integer), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnProductID)
                Me.columnName = New DataColumn("Name", GetType(String), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnName)
                Me.columnCode = New DataColumn("Code", GetType(String), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnCode)
                Me.columnLatestVersion = New DataColumn("LatestVersion", GetType(String), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnLatestVersion)
                Me.columnDownloadURL = New DataColumn("DownloadURL", GetType(String), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnDownloadURL)
                Me.columnChangeLog = New DataColumn("ChangeLog", GetType(String), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnChangeLog)
                ' The True argument makes Constraint1 the primary key on ProductID, which
                ' FindByProductID relies on. CodeUnique is a plain unique constraint on Code and
                ' is not a key.
                Me.Constraints.Add(New UniqueConstraint("Constraint1", New DataColumn() {Me.columnProductID}, true))
                Me.Constraints.Add(New UniqueConstraint("CodeUnique", New DataColumn() {Me.columnCode}, false))
                ' ProductID is filled automatically, starting at 1. AllowDBNull False and Unique
                ' True repeat what the primary key already implies.
                Me.columnProductID.AutoIncrement = true
                Me.columnProductID.AutoIncrementSeed = 1
                Me.columnProductID.AllowDBNull = false
                Me.columnProductID.Unique = true
                ' Code already has CodeUnique, so setting Unique again adds no second constraint.
                Me.columnCode.Unique = true
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Function NewProductTableRow() As ProductTableRow
                ' Returns a detached row with its ProductID already assigned. It joins the table
                ' only when passed to AddProductTableRow, and until then Find and Count do not see
                ' it.
                Return CType(Me.NewRow,ProductTableRow)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
                ' The base NewRow calls this, so every row of this table is a ProductTableRow and
                ' the casts in Item, the events and the row class hold.
                Return New ProductTableRow(builder)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Protected Overrides Function GetRowType() As System.Type
                ' Tells the base class which row type this table creates, matching
                ' NewRowFromBuilder.
                Return GetType(ProductTableRow)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
                ' The base runs first so that DataTable.RowChanged subscribers hear of the change
                ' before the typed event fires. ProductTableRowChangedEvent is the implicit
                ' backing field of the event, tested so no argument object is built when nobody
                ' listens.
                MyBase.OnRowChanged(e)
                If (Not (Me.ProductTableRowChangedEvent) Is Nothing) Then
                    RaiseEvent ProductTableRowChanged(Me, New ProductTableRowChangeEvent(CType(e.Row,ProductTableRow), e.Action))
                End If
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
                ' Base RowChanging handlers run first. An exception thrown by any handler, base or
                ' typed, stops the change before it is applied.
                MyBase.OnRowChanging(e)
                If (Not (Me.ProductTableRowChangingEvent) Is Nothing) Then
                    RaiseEvent ProductTableRowChanging(Me, New ProductTableRowChangeEvent(CType(e.Row,ProductTableRow), e.Action))
                End If
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
                ' The base RowDeleted handlers run first, then the typed event fires with the same
                ' row and action.
                MyBase.OnRowDeleted(e)
                If (Not (Me.ProductTableRowDeletedEvent) Is Nothing) Then
                    RaiseEvent ProductTableRowDeleted(Me, New ProductTableRowChangeEvent(CType(e.Row,ProductTableRow), e.Action))
                End If
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
                ' Base RowDeleting handlers run first. The typed event still sees the row's
                ' current values, because the deletion has not been applied yet.
                MyBase.OnRowDeleting(e)
                If (Not (Me.ProductTableRowDeletingEvent) Is Nothing) Then
                    RaiseEvent ProductTableRowDeleting(Me, New ProductTableRowChangeEvent(CType(e.Row,ProductTableRow), e.Action))
                End If
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Sub RemoveProductTableRow(ByVal row As ProductTableRow)
                ' Rows.Remove acts like Delete followed by AcceptChanges, so the row disappears
                ' with no pending deletion for GetChanges. Serial rows holding its ProductID stay,
                ' because the relation has no constraint.
                Me.Rows.Remove(row)
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
                ' Builds the type the XML serializer uses for this table: an optional, repeating
                ' inline-schema wildcard, then one required diffgram wildcard, both processed
                ' laxly, plus fixed attributes naming the data set namespace and this table type.
                Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType
                Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence
                Dim ds As GalderoLicenseDataSet = New GalderoLicenseDataSet
                Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny
                ' First wildcard: any number of elements from the XML Schema namespace, including
                ' none, so an inline schema may appear or not.
                any1.Namespace = "http://www.w3.org/2001/XMLSchema"
                any1.MinOccurs = New Decimal(0)
                ' In System.Xml.Schema, Decimal.MaxValue as MaxOccurs means unbounded.
                any1.MaxOccurs = Decimal.MaxValue
                any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
                sequence.Items.Add(any1)
                Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny
                ' Second wildcard: elements from the diffgram namespace, which is the format
                ' DataSet uses to carry row data and row state.
                any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
                ' MinOccurs 1 makes the diffgram part required.
                any2.MinOccurs = New Decimal(1)
                any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
                sequence.Items.Add(any2)
                Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute
                attribute1.Name = "namespace"
                ' Fixed to the data set's namespace, read from a fresh instance so it matches what
                ' InitClass sets.
                attribute1.FixedValue = ds.Namespace
                type.Attributes.Add(attribute1)
                Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute
                attribute2.Name = "tableTypeName"
                ' Fixed to this table class's name so the consumer can tell which typed table the
                ' element holds.
                attribute2.FixedValue = "ProductTableDataTable"
                type.Attributes.Add(attribute2)
                type.Particle = sequence
                ' Registers the schema of the whole data set, not only of this table, then applies
                ' the same duplicate check as GetTypedDataSetSchema.
                Dim dsSchema As System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
                ' Only runs the byte comparison when xs already holds schemas for the data set's
                ' target namespace; otherwise it goes straight to the add.
                If xs.Contains(dsSchema.TargetNamespace) Then
                    Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream
                    Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream
                    Try 
                        Dim schema As System.Xml.Schema.XmlSchema = Nothing
                        ' The fresh schema is written to s1 once, and every candidate in the set
                        ' is compared against it.
                        dsSchema.Write(s1)
                        Dim schemas As System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                        Do While schemas.MoveNext
                            schema = CType(schemas.Current,System.Xml.Schema.XmlSchema)
                            ' s2 is truncated before each candidate is written, so every
                            ' comparison starts from an empty stream.
                            s2.SetLength(0)
                            schema.Write(s2)
                            ' Candidates of a different length are skipped without reading their
                            ' bytes.
                            If (s1.Length = s2.Length) Then
                                s1.Position = 0
                                s2.Position = 0
                                
                                ' Reads the two streams in lockstep and stops at the first unequal
                                ' pair or at the end of s1.
                                Do While ((s1.Position <> s1.Length)  _
                                            AndAlso (s1.ReadByte = s2.ReadByte))
                                    
                                    
                                Loop
                                ' Reaching the end of s1 counts as a match, and the method returns
                                ' without touching xs.
                                If (s1.Position = s1.Length) Then
                                    Return type
                                End If
                            End If
                            
                        Loop
                    Finally
                        ' Closing in Finally covers the early Return inside the loop as well as
                        ' normal completion.
                        If (Not (s1) Is Nothing) Then
                            s1.Close
                        End If
                        If (Not (s2) Is Nothing) Then
                            s2.Close
                        End If
                    End Try
                End If
                ' Reached when no candidate counted as a match, so the data set schema joins the
                ' set.
                xs.Add(dsSchema)
                Return type
            End Function
        End Class
        
        '''<summary>
        '''Represents the strongly named DataTable class.
        '''</summary>
        <System.Serializable(),  _
         System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
        Public Class CustomerTableDataTable
            Inherits DataTable
            Implements System.Collections.IEnumerable
            
            ''' <summary>
            ''' Cached column objects for the eleven customer columns, set by InitClass and fetched
            ''' again by name in BindColumns; the typed row properties go through them.
            ''' </summary>
            Private columnCustomerID As DataColumn
            
            ''' <summary>
            ''' Holds the SerialID of the serial this customer registered against. It is the child
            ''' key of SerialCustomer, is nullable, and has no foreign key check.
            ''' </summary>
            Private columnSerialID As DataColumn
            
            ''' <summary>
            ''' Registration date, of type Date and nullable; the typed getter throws
            ''' StrongTypingException when it holds DBNull.
            ''' </summary>
            Private columnRegistrationDate As DataColumn
            
            ''' <summary>
            ''' First name, of type String, nullable and unconstrained.
            ''' </summary>
            Private columnFirstName As DataColumn
            
            ''' <summary>
            ''' Last name, of type String, nullable and unconstrained.
            ''' </summary>
            Private columnLastName As DataColumn
            
            ''' <summary>
            ''' Company, of type String and nullable.
            ''' </summary>
            Private columnCompany As DataColumn
            
            ''' <summary>
            ''' Phone, held as free text with no format check here.
            ''' </summary>
            Private columnPhone As DataColumn
            
            ''' <summary>
            ''' Email, held as free text with no format check here.
            ''' </summary>
            Private columnEmail As DataColumn
            
            ''' <summary>
            ''' Site, of type String and nullable.
            ''' </summary>
            Private columnSite As DataColumn
            
            ''' <summary>
            ''' RequestCode, of type String. No uniqueness is enforced, so two customers may hold
            ''' the same value.
            ''' </summary>
            Private columnRequestCode As DataColumn
            
            ''' <summary>
            ''' ActivationCode, of type String and nullable, with no constraint.
            ''' </summary>
            Private columnActivationCode As DataColumn
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Sub New()
                MyBase.New
                ' The table name is set before InitClass so the data set's BindTables can find
                ' this table under "CustomerTable".
                Me.TableName = "CustomerTable"
                Me.BeginInit
                ' Builds the eleven columns and the primary key between BeginInit and EndInit.
                Me.InitClass
                Me.EndInit
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Friend Sub New(ByVal table As DataTable)
                ' Creates a shell that copies only table-level settings; its columns come from the
                ' data set's Merge, and BindColumns runs afterwards through BindTables.
                MyBase.New
                Me.TableName = table.TableName
                ' Copies a setting only when it differs from the owning DataSet's value, so
                ' inherited settings stay inherited. The passed table must belong to a DataSet.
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
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                ' Lets the base restore columns and rows, then fetches the column fields by name.
                MyBase.New(info, context)
                Me.BindColumns
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public ReadOnly Property CustomerIDColumn() As DataColumn
                Get
                    ' Cached CustomerID column, the primary key used by FindByCustomerID.
                    Return Me.columnCustomerID
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public ReadOnly Property SerialIDColumn() As DataColumn
                Get
                    ' Cached SerialID column, passed to the SerialCustomer relation as the child
                    ' key.
                    Return Me.columnSerialID
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public ReadOnly Property RegistrationDateColumn() As DataColumn
                Get
                    ' Cached RegistrationDate column used by the typed row accessors.
                    Return Me.columnRegistrationDate
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public ReadOnly Property FirstNameColumn() As DataColumn
                Get
                    ' Cached FirstName column used by the typed row accessors.
                    Return Me.columnFirstName
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public ReadOnly Property LastNameColumn() As DataColumn
                Get
                    Return Me.columnLastName
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public ReadOnly Property CompanyColumn() As DataColumn
                Get
                    Return Me.columnCompany
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public ReadOnly Property PhoneColumn() As DataColumn
                Get
                    Return Me.columnPhone
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public ReadOnly Property EmailColumn() As DataColumn
                Get
                    Return Me.columnEmail
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public ReadOnly Property SiteColumn() As DataColumn
                Get
                    ' Cached Site column used by the typed row accessors.
                    Return Me.columnSite
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public ReadOnly Property RequestCodeColumn() As DataColumn
                Get
                    ' Cached RequestCode column used by the typed row accessors.
                    Return Me.columnRequestCode
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public ReadOnly Property ActivationCodeColumn() As DataColumn
                Get
                    ' Cached ActivationCode column used by the typed row accessors.
                    Return Me.columnActivationCode
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
             System.ComponentModel.Browsable(false)>  _
            Public ReadOnly Property Count() As Integer
                Get
                    ' Includes rows marked Deleted until AcceptChanges runs, like Rows.Count.
                    Return Me.Rows.Count
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Default ReadOnly Property Item(ByVal index As Integer) As CustomerTableRow
                Get
                    ' Typed indexer. An out-of-range index throws, and the cast holds because
                    ' NewRowFromBuilder creates every row as a CustomerTableRow.
                    Return CType(Me.Rows(index),CustomerTableRow)
                End Get
            End Property
            
            ''' <summary>
            ''' Raised after the base RowChanging handlers, while a customer add or change is still
            ''' in progress.
            ''' </summary>
            <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Event CustomerTableRowChanging As CustomerTableRowChangeEventHandler
            
            ''' <summary>
            ''' Raised once a customer add or change has been applied.
            ''' </summary>
            <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Event CustomerTableRowChanged As CustomerTableRowChangeEventHandler
            
            ''' <summary>
            ''' Raised before a customer row is deleted.
            ''' </summary>
            <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Event CustomerTableRowDeleting As CustomerTableRowChangeEventHandler
            
            ''' <summary>
            ''' Raised after a customer row is deleted.
            ''' </summary>
            <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Event CustomerTableRowDeleted As CustomerTableRowChangeEventHandler
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Overloads Sub AddCustomerTableRow(ByVal row As CustomerTableRow)
                ' The row must come from this table's NewRow or NewCustomerTableRow; Rows.Add
                ' throws for a row from another table or one already added.
                Me.Rows.Add(row)
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Overloads Function AddCustomerTableRow(ByVal parentSerialTableRowBySerialTable_CustomerTable As SerialTableRow, ByVal RegistrationDate As Date, ByVal FirstName As String, ByVal LastName As String, ByVal Company As String, ByVal Phone As String, ByVal Email As String, ByVal Site As String, ByVal RequestCode As String, ByVal ActivationCode As String) As CustomerTableRow
                ' NewRow has already assigned the next CustomerID, starting at 1.
                Dim rowCustomerTableRow As CustomerTableRow = CType(Me.NewRow,CustomerTableRow)
                ' Slots 0 and 1 start as Nothing. Slot 0 leaves the auto-increment CustomerID in
                ' place, and slot 1 is filled from the parent serial when one is given; otherwise
                ' SerialID stays null.
                Dim columnValuesArray() As Object = New Object() {Nothing, Nothing, RegistrationDate, FirstName, LastName, Company, Phone, Email, Site, RequestCode, ActivationCode}
                If (Not (parentSerialTableRowBySerialTable_CustomerTable) Is Nothing) Then
                    ' parent(0) reads the first column of the serial table, which its InitClass
                    ' makes SerialID; a parent with SerialID 7 gives this customer SerialID 7. The
                    ' relation has no constraint, so no check confirms that the parent row belongs
                    ' to this data set.
                    columnValuesArray(1) = parentSerialTableRowBySerialTable_CustomerTable(0)
                End If
                rowCustomerTableRow.ItemArray = columnValuesArray
                ' Only the CustomerID primary key is checked on add, so several customers may
                ' share one serial.
                Me.Rows.Add(rowCustomerTableRow)
                Return rowCustomerTableRow
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Function FindByCustomerID(ByVal CustomerID As Integer) As CustomerTableRow
                ' Searches the CustomerID primary key; it returns Nothing for an unknown ID and
                ' throws when no primary key exists.
                Return CType(Me.Rows.Find(New Object() {CustomerID}),CustomerTableRow)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Overridable Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
                ' Enumerates Rows, Deleted rows included; each item is a CustomerTableRow.
                Return Me.Rows.GetEnumerator
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Overrides Function Clone() As DataTable
                ' Fetches the column fields again from the copy, because the base Clone fills the
                ' instance made by CreateInstance with its own columns.
                Dim cln As CustomerTableDataTable = CType(MyBase.Clone,CustomerTableDataTable)
                cln.BindColumns
                Return cln
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Protected Overrides Function CreateInstance() As DataTable
                ' Keeps copies made by the base Clone and Copy typed.
                Return New CustomerTableDataTable
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Friend Sub BindColumns()
                ' A name that is missing leaves its field Nothing, and the row property bound to
                ' that field then fails.
                Me.columnCustomerID = MyBase.Columns("CustomerID")
                Me.columnSerialID = MyBase.Columns("SerialID")
                Me.columnRegistrationDate = MyBase.Columns("RegistrationDate")
                Me.columnFirstName = MyBase.Columns("FirstName")
                Me.columnLastName = MyBase.Columns("LastName")
                Me.columnCompany = MyBase.Columns("Company")
                Me.columnPhone = MyBase.Columns("Phone")
                Me.columnEmail = MyBase.Columns("Email")
                Me.columnSite = MyBase.Columns("Site")
                Me.columnRequestCode = MyBase.Columns("RequestCode")
                Me.columnActivationCode = MyBase.Columns("ActivationCode")
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Private Sub InitClass()
                ' Adds the columns in the order CustomerID, SerialID, RegistrationDate, FirstName,
                ' LastName, Company, Phone, Email, Site, RequestCode, ActivationCode. The value
                ' array in AddCustomerTableRow relies on this order.
                Me.columnCustomerID = New DataColumn("CustomerID", GetType(Integer), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnCustomerID)
                Me.columnSerialID = New DataColumn("SerialID", GetType(Integer), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnSerialID)
                Me.columnRegistrationDate = New DataColumn("RegistrationDate", GetType(Date), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnRegistrationDate)
                Me.columnFirstName = New DataColumn("FirstName", GetType(String), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnFirstName)
                Me.columnLastName = New DataColumn("LastName", GetType(String), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnLastName)
                Me.columnCompany = New DataColumn("Company", GetType(String), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnCompany)
                Me.columnPhone = New DataColumn("Phone", GetType(String), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnPhone)
                Me.columnEmail = New DataColumn("Email", GetType(String), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnEmail)
                Me.columnSite = New DataColumn("Site", GetType(String), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnSite)
                Me.columnRequestCode = New DataColumn("RequestCode", GetType(String), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnRequestCode)
                Me.columnActivationCode = New DataColumn("ActivationCode", GetType(String), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnActivationCode)
                ' The True argument makes CustomerID the primary key. It is the only constraint
                ' this table has, so every other column accepts duplicates and DBNull.
                Me.Constraints.Add(New UniqueConstraint("Constraint1", New DataColumn() {Me.columnCustomerID}, true))
                ' CustomerID fills itself starting at 1, so callers leave it unset; nulls are
                ' refused.
                Me.columnCustomerID.AutoIncrement = true
                Me.columnCustomerID.AutoIncrementSeed = 1
                Me.columnCustomerID.AllowDBNull = false
                Me.columnCustomerID.Unique = true
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Function NewCustomerTableRow() As CustomerTableRow
                ' Returns a detached row with CustomerID assigned and every other column DBNull
                ' until set.
                Return CType(Me.NewRow,CustomerTableRow)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
                ' Ensures every row of this table is a CustomerTableRow, which the casts in Item
                ' and the events rely on.
                Return New CustomerTableRow(builder)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Protected Overrides Function GetRowType() As System.Type
                ' Reports the row type, matching NewRowFromBuilder.
                Return GetType(CustomerTableRow)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
                ' Base RowChanged subscribers are notified first; the typed event fires only when
                ' its backing field shows a handler.
                MyBase.OnRowChanged(e)
                If (Not (Me.CustomerTableRowChangedEvent) Is Nothing) Then
                    RaiseEvent CustomerTableRowChanged(Me, New CustomerTableRowChangeEvent(CType(e.Row,CustomerTableRow), e.Action))
                End If
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
                ' Base handlers run first, and an exception from any handler stops the change.
                MyBase.OnRowChanging(e)
                If (Not (Me.CustomerTableRowChangingEvent) Is Nothing) Then
                    RaiseEvent CustomerTableRowChanging(Me, New CustomerTableRowChangeEvent(CType(e.Row,CustomerTableRow), e.Action))
                End If
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
                ' Raises the typed deleted event after the base handling.
                MyBase.OnRowDeleted(e)
                If (Not (Me.CustomerTableRowDeletedEvent) Is Nothing) Then
                    RaiseEvent CustomerTableRowDeleted(Me, New CustomerTableRowChangeEvent(CType(e.Row,CustomerTableRow), e.Action))
                End If
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
                ' Raises the typed deleting event after the base handling, while the row is still
                ' readable.
                MyBase.OnRowDeleting(e)
                If (Not (Me.CustomerTableRowDeletingEvent) Is Nothing) Then
                    RaiseEvent CustomerTableRowDeleting(Me, New CustomerTableRowChangeEvent(CType(e.Row,CustomerTableRow), e.Action))
                End If
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Sub RemoveCustomerTableRow(ByVal row As CustomerTableRow)
                ' Removes the row at once, with no pending deletion left for GetChanges; the
                ' serial it pointed at is unaffected.
                Me.Rows.Remove(row)
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
                ' Same table-schema construction as for the product table; only the fixed
                ' tableTypeName differs.
                Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType
                Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence
                Dim ds As GalderoLicenseDataSet = New GalderoLicenseDataSet
                Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny
                any1.Namespace = "http://www.w3.org/2001/XMLSchema"
                any1.MinOccurs = New Decimal(0)
                ' Decimal.MaxValue stands for unbounded occurrences of the inline-schema wildcard.
                any1.MaxOccurs = Decimal.MaxValue
                any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
                sequence.Items.Add(any1)
                Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny
                any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
                ' Exactly one diffgram element is required at minimum.
                any2.MinOccurs = New Decimal(1)
                any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
                sequence.Items.Add(any2)
                Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute
                attribute1.Name = "namespace"
                ' The namespace attribute is fixed to the value InitClass gives the data set.
                attribute1.FixedValue = ds.Namespace
                type.Attributes.Add(attribute1)
                Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute
                attribute2.Name = "tableTypeName"
                ' Names this table's class so the consumer can map the element back to it.
                attribute2.FixedValue = "CustomerTableDataTable"
                type.Attributes.Add(attribute2)
                type.Particle = sequence
                ' The registered schema covers all three tables, not just this one.
                Dim dsSchema As System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
                ' Without an existing schema for that namespace, the schema is added directly.
                If xs.Contains(dsSchema.TargetNamespace) Then
                    Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream
                    Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream
                    Try 
                        Dim schema As System.Xml.Schema.XmlSchema = Nothing
                        ' Writes the fresh schema once, for comparison with each candidate.
                        dsSchema.Write(s1)
                        Dim schemas As System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                        Do While schemas.MoveNext
                            schema = CType(schemas.Current,System.Xml.Schema.XmlSchema)
                            ' Clears s2 so the previous candidate's bytes do not affect this
                            ' comparison.
                            s2.SetLength(0)
                            schema.Write(s2)
                            ' A different length rules the candidate out immediately.
                            If (s1.Length = s2.Length) Then
                                s1.Position = 0
                                s2.Position = 0
                                
                                ' Scans both streams together until an unequal pair or the end of
                                ' s1.
                                Do While ((s1.Position <> s1.Length)  _
                                            AndAlso (s1.ReadByte = s2.ReadByte))
                                    
                                    
                                Loop
                                ' A scan that reaches the end of s1 is taken as a match, and xs is
                                ' left unchanged.
                                If (s1.Position = s1.Length) Then
                                    Return type
                                End If
                            End If
                            
                        Loop
                    Finally
                        ' Both streams are closed on every exit, including the early Return.
                        If (Not (s1) Is Nothing) Then
                            s1.Close
                        End If
                        If (Not (s2) Is Nothing) Then
                            s2.Close
                        End If
                    End Try
                End If
                ' No candidate matched, so the data set schema is added to the set.
                xs.Add(dsSchema)
                Return type
            End Function
        End Class
        
        '''<summary>
        '''Represents the strongly named DataTable class.
        '''</summary>
        <System.Serializable(),  _
         System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
        Public Class SerialTableDataTable
            Inherits DataTable
            Implements System.Collections.IEnumerable
            
            ''' <summary>
            ''' Cached column objects for the eight serial columns, set by InitClass and fetched
            ''' again by name in BindColumns.
            ''' </summary>
            Private columnSerialID As DataColumn
            
            ''' <summary>
            ''' The product this serial was issued for. It is the child key of ProductSerial, is
            ''' nullable, and has no foreign key check.
            ''' </summary>
            Private columnProductID As DataColumn
            
            ''' <summary>
            ''' The serial text itself. No uniqueness is enforced, so two serial rows may hold the
            ''' same number.
            ''' </summary>
            Private columnSerialNumber As DataColumn
            
            ''' <summary>
            ''' Date the serial was created, of type Date and nullable.
            ''' </summary>
            Private columnGeneratedDate As DataColumn
            
            ''' <summary>
            ''' MaxUses, of type Integer and nullable. This class applies no range check, so zero or
            ''' negative values are stored as given.
            ''' </summary>
            Private columnMaxUses As DataColumn
            
            ''' <summary>
            ''' Purchase order text, of type String and nullable.
            ''' </summary>
            Private columnPurchaseOrder As DataColumn
            
            ''' <summary>
            ''' Free-text notes, of type String and nullable.
            ''' </summary>
            Private columnNotes As DataColumn
            
            ''' <summary>
            ''' Trial flag, of type Boolean. It is DBNull in a row from NewSerialTableRow until set,
            ''' and AddSerialTableRow always sets it.
            ''' </summary>
            Private columnTrial As DataColumn
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Sub New()
                MyBase.New
                ' The name must match the one BindTables looks up, "SerialTable".
                Me.TableName = "SerialTable"
                Me.BeginInit
                ' Builds the eight columns and the SerialID primary key within one initialization
                ' step.
                Me.InitClass
                Me.EndInit
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Friend Sub New(ByVal table As DataTable)
                MyBase.New
                ' Creates a shell that copies only table-level settings; columns arrive through
                ' the data set's Merge.
                Me.TableName = table.TableName
                ' Copies case, locale and namespace only when they differ from the owning DataSet,
                ' which must not be Nothing.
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
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                ' The base restores columns and rows, and BindColumns then binds the column fields
                ' by name.
                MyBase.New(info, context)
                Me.BindColumns
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public ReadOnly Property SerialIDColumn() As DataColumn
                Get
                    ' Cached SerialID column. It is the parent key of SerialCustomer and the
                    ' primary key used by FindBySerialID.
                    Return Me.columnSerialID
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public ReadOnly Property ProductIDColumn() As DataColumn
                Get
                    ' Cached ProductID column, passed to the ProductSerial relation as the child
                    ' key.
                    Return Me.columnProductID
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public ReadOnly Property SerialNumberColumn() As DataColumn
                Get
                    ' Cached SerialNumber column used by the typed row accessors.
                    Return Me.columnSerialNumber
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public ReadOnly Property GeneratedDateColumn() As DataColumn
                Get
                    ' Cached GeneratedDate column used by the typed row accessors.
                    Return Me.columnGeneratedDate
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public ReadOnly Property MaxUsesColumn() As DataColumn
                Get
                    ' Cached MaxUses column used by the typed row accessors.
                    Return Me.columnMaxUses
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public ReadOnly Property PurchaseOrderColumn() As DataColumn
                Get
                    ' Cached PurchaseOrder column used by the typed row accessors.
                    Return Me.columnPurchaseOrder
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public ReadOnly Property NotesColumn() As DataColumn
                Get
                    ' Cached Notes column used by the typed row accessors.
                    Return Me.columnNotes
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public ReadOnly Property TrialColumn() As DataColumn
                Get
                    ' Cached Trial column used by the typed row accessors.
                    Return Me.columnTrial
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
             System.ComponentModel.Browsable(false)>  _
            Public ReadOnly Property Count() As Integer
                Get
                    ' Counts Deleted rows as well until AcceptChanges runs.
                    Return Me.Rows.Count
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Default ReadOnly Property Item(ByVal index As Integer) As SerialTableRow
                Get
                    ' Typed indexer. It throws for an index outside 0 to Count-1, and the cast
                    ' holds because NewRowFromBuilder creates every row as a SerialTableRow.
                    Return CType(Me.Rows(index),SerialTableRow)
                End Get
            End Property
            
            ''' <summary>
            ''' Raised after the base RowChanging handlers, before a serial add or change is
            ''' applied.
            ''' </summary>
            <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Event SerialTableRowChanging As SerialTableRowChangeEventHandler
            
            ''' <summary>
            ''' Raised once a serial add or change has been applied.
            ''' </summary>
            <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Event SerialTableRowChanged As SerialTableRowChangeEventHandler
            
            ''' <summary>
            ''' Raised before a serial row is deleted.
            ''' </summary>
            <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Event SerialTableRowDeleting As SerialTableRowChangeEventHandler
            
            ''' <summary>
            ''' Raised after a serial row is deleted.
            ''' </summary>
            <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Event SerialTableRowDeleted As SerialTableRowChangeEventHandler
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Overloads Sub AddSerialTableRow(ByVal row As SerialTableRow)
                ' The row must come from this table's NewRow or NewSerialTableRow and must not
                ' already be in a table.
                Me.Rows.Add(row)
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Overloads Function AddSerialTableRow(ByVal parentProductTableRowByProductTable_SerialTable As ProductTableRow, ByVal SerialNumber As String, ByVal GeneratedDate As Date, ByVal MaxUses As Integer, ByVal PurchaseOrder As String, ByVal Notes As String, ByVal Trial As Boolean) As SerialTableRow
                ' NewRow assigns the next SerialID before any value is copied in.
                Dim rowSerialTableRow As SerialTableRow = CType(Me.NewRow,SerialTableRow)
                ' Slot 0 stays Nothing to keep the auto-increment SerialID, and slot 1 takes the
                ' parent's ProductID below when a parent is given. The remaining six values follow
                ' the InitClass column order, so Trial is always set by this helper.
                Dim columnValuesArray() As Object = New Object() {Nothing, Nothing, SerialNumber, GeneratedDate, MaxUses, PurchaseOrder, Notes, Trial}
                If (Not (parentProductTableRowByProductTable_SerialTable) Is Nothing) Then
                    ' parent(0) is the first product column, ProductID. A product with ProductID 3
                    ' gives this serial ProductID 3, and GetSerialTableRows on that product will
                    ' then include it.
                    columnValuesArray(1) = parentProductTableRowByProductTable_SerialTable(0)
                End If
                rowSerialTableRow.ItemArray = columnValuesArray
                ' Only the SerialID primary key is checked; a ProductID with no matching product
                ' is accepted.
                Me.Rows.Add(rowSerialTableRow)
                Return rowSerialTableRow
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Function FindBySerialID(ByVal SerialID As Integer) As SerialTableRow
                ' Searches the SerialID primary key; it returns Nothing for an unknown ID and
                ' throws when no primary key exists.
                Return CType(Me.Rows.Find(New Object() {SerialID}),SerialTableRow)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Overridable Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
                ' Enumerates Rows, Deleted rows included; each item is a SerialTableRow.
                Return Me.Rows.GetEnumerator
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Overrides Function Clone() As DataTable
                ' Fetches the column fields again from the copy, because the base Clone filled a
                ' fresh CreateInstance result with its own columns.
                Dim cln As SerialTableDataTable = CType(MyBase.Clone,SerialTableDataTable)
                cln.BindColumns
                Return cln
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Protected Overrides Function CreateInstance() As DataTable
                ' Keeps copies made by the base Clone and Copy typed.
                Return New SerialTableDataTable
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Friend Sub BindColumns()
                ' A missing column name leaves its field Nothing, and the matching row property
                ' then fails.
                Me.columnSerialID = MyBase.Columns("SerialID")
                Me.columnProductID = MyBase.Columns("ProductID")
                Me.columnSerialNumber = MyBase.Columns("SerialNumber")
                Me.columnGeneratedDate = MyBase.Columns("GeneratedDate")
                Me.columnMaxUses = MyBase.Columns("MaxUses")
                Me.columnPurchaseOrder = MyBase.Columns("PurchaseOrder")
                Me.columnNotes = MyBase.Columns("Notes")
                Me.columnTrial = MyBase.Columns("Trial")
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Private Sub InitClass()
                ' Adds the columns in the order SerialID, ProductID, SerialNumber, GeneratedDate,
                ' MaxUses, PurchaseOrder, Notes, Trial. The index (0) read by AddCustomerTableRow
                ' depends on SerialID coming first.
                Me.columnSerialID = New DataColumn("SerialID", GetType(Integer), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnSerialID)
                Me.columnProductID = New DataColumn("ProductID", GetType(Integer), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnProductID)
                Me.columnSerialNumber = New DataColumn("SerialNumber", GetType(String), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnSerialNumber)
                Me.columnGeneratedDate = New DataColumn("GeneratedDate", GetType(Date), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnGeneratedDate)
                Me.columnMaxUses = New DataColumn("MaxUses", GetType(Integer), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnMaxUses)
                Me.columnPurchaseOrder = New DataColumn("PurchaseOrder", GetType(String), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnPurchaseOrder)
                Me.columnNotes = New DataColumn("Notes", GetType(String), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnNotes)
                Me.columnTrial = New DataColumn("Trial", GetType(Boolean), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnTrial)
                ' The True argument makes SerialID the primary key, the only constraint on this
                ' table.
                Me.Constraints.Add(New UniqueConstraint("Constraint1", New DataColumn() {Me.columnSerialID}, true))
                ' SerialID fills itself starting at 1 and may not be null.
                Me.columnSerialID.AutoIncrement = true
                Me.columnSerialID.AutoIncrementSeed = 1
                Me.columnSerialID.AllowDBNull = false
                Me.columnSerialID.Unique = true
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Function NewSerialTableRow() As SerialTableRow
                ' Returns a detached row with SerialID assigned and all other columns, Trial
                ' included, at DBNull.
                Return CType(Me.NewRow,SerialTableRow)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
                ' Ensures every row of this table is a SerialTableRow.
                Return New SerialTableRow(builder)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Protected Overrides Function GetRowType() As System.Type
                ' Reports the row type, matching NewRowFromBuilder.
                Return GetType(SerialTableRow)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
                ' Base RowChanged subscribers run first; the typed event fires only when its
                ' backing field shows a handler.
                MyBase.OnRowChanged(e)
                If (Not (Me.SerialTableRowChangedEvent) Is Nothing) Then
                    RaiseEvent SerialTableRowChanged(Me, New SerialTableRowChangeEvent(CType(e.Row,SerialTableRow), e.Action))
                End If
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
                ' Base handlers run first, and an exception from any handler cancels the change.
                MyBase.OnRowChanging(e)
                If (Not (Me.SerialTableRowChangingEvent) Is Nothing) Then
                    RaiseEvent SerialTableRowChanging(Me, New SerialTableRowChangeEvent(CType(e.Row,SerialTableRow), e.Action))
                End If
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
                ' Raises the typed deleted event after the base handling.
                MyBase.OnRowDeleted(e)
                If (Not (Me.SerialTableRowDeletedEvent) Is Nothing) Then
                    RaiseEvent SerialTableRowDeleted(Me, New SerialTableRowChangeEvent(CType(e.Row,SerialTableRow), e.Action))
                End If
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
                ' Raises the typed deleting event while the row's current values are still
                ' readable.
                MyBase.OnRowDeleting(e)
                If (Not (Me.SerialTableRowDeletingEvent) Is Nothing) Then
                    RaiseEvent SerialTableRowDeleting(Me, New SerialTableRowChangeEvent(CType(e.Row,SerialTableRow), e.Action))
                End If
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Sub RemoveSerialTableRow(ByVal row As SerialTableRow)
                ' Removes the row at once. Customer rows holding its SerialID stay, because the
                ' relation has no constraint.
                Me.Rows.Remove(row)
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
                ' Same table-schema construction as for the other two tables, with this table's
                ' name in tableTypeName.
                Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType
                Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence
                Dim ds As GalderoLicenseDataSet = New GalderoLicenseDataSet
                Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny
                any1.Namespace = "http://www.w3.org/2001/XMLSchema"
                any1.MinOccurs = New Decimal(0)
                ' Decimal.MaxValue lets the inline-schema wildcard repeat without limit.
                any1.MaxOccurs = Decimal.MaxValue
                any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
                sequence.Items.Add(any1)
                Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny
                any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
                ' The diffgram element is required once.
                any2.MinOccurs = New Decimal(1)
                any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
                sequence.Items.Add(any2)
                Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute
                attribute1.Name = "namespace"
                ' Fixed to the data set namespace, read from a new instance.
                attribute1.FixedValue = ds.Namespace
                type.Attributes.Add(attribute1)
                Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute
                attribute2.Name = "tableTypeName"
                ' Identifies this table class to the consumer of the schema.
                attribute2.FixedValue = "SerialTableDataTable"
                type.Attributes.Add(attribute2)
                type.Particle = sequence
                ' The registered schema describes the whole data set.
                Dim dsSchema As System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
                ' Only when the set already holds schemas for that namespace does the byte
                ' comparison run.
                If xs.Contains(dsSchema.TargetNamespace) Then
                    Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream
                    Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream
                    Try 
                        Dim schema As System.Xml.Schema.XmlSchema = Nothing
                        ' Writes the fresh schema once, as the reference for each candidate.
                        dsSchema.Write(s1)
                        Dim schemas As System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                        Do While schemas.MoveNext
                            schema = CType(schemas.Current,System.Xml.Schema.XmlSchema)
                            ' Clears s2 before each candidate is written.
                            s2.SetLength(0)
                            schema.Write(s2)
                            ' A length mismatch skips the candidate.
                            If (s1.Length = s2.Length) Then
                                s1.Position = 0
                                s2.Position = 0
                                
                                ' Reads both streams in lockstep until the bytes differ or s1
                                ' ends.
                                Do While ((s1.Position <> s1.Length)  _
                                            AndAlso (s1.ReadByte = s2.ReadByte))
                                    
                                    
                                Loop
                                ' Reaching the end of s1 is treated as a match, and the method
                                ' returns early.
                                If (s1.Position = s1.Length) Then
                                    Return type
                                End If
                            End If
                            
                        Loop
                    Finally
                        ' The streams are closed on every exit, the early Return included.
                        If (Not (s1) Is Nothing) Then
                            s1.Close
                        End If
                        If (Not (s2) Is Nothing) Then
                            s2.Close
                        End If
                    End Try
                End If
                ' No candidate matched, so the schema is added before returning.
                xs.Add(dsSchema)
                Return type
            End Function
        End Class
        
        '''<summary>
        '''Represents strongly named DataRow class.
        '''</summary>
        Public Class ProductTableRow
            Inherits DataRow
            
            ''' <summary>
            ''' Typed handle on the owning table, captured at construction so each property can
            ''' reach its cached column without casting Table each time.
            ''' </summary>
            Private tableProductTable As ProductTableDataTable
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Friend Sub New(ByVal rb As DataRowBuilder)
                ' Only ProductTableDataTable.NewRowFromBuilder creates these rows, so the table
                ' behind rb is always the typed product table.
                MyBase.New(rb)
                Me.tableProductTable = CType(Me.Table,ProductTableDataTable)
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Property ProductID() As Integer
                Get
                    ' There is no DBNull wrapper here, because ProductID disallows nulls and is
                    ' filled by auto-increment. Reading a row in the Deleted state still throws
                    ' DeletedRowInaccessibleException from the base indexer.
                    Return CType(Me(Me.tableProductTable.ProductIDColumn),Integer)
                End Get
                Set
                    ' On an attached row the primary key is checked, so a duplicate ID throws
                    ' ConstraintException. Serial rows keep the old value, because the relation
                    ' does not cascade.
                    Me(Me.tableProductTable.ProductIDColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Property Name() As String
                Get
                    ' Casting DBNull to String throws InvalidCastException, which is rethrown as
                    ' StrongTypingException with the original as the inner exception; call
                    ' IsNameNull first to avoid it.
                    Try 
                        Return CType(Me(Me.tableProductTable.NameColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Error in accessing the 'Name' value of the 'ProductTable' table, it has DBNull value."& _ 
                                "", e)
                    End Try
                End Get
                Set
                    ' Writes go straight to the column with no validation beyond the column's
                    ' type.
                    Me(Me.tableProductTable.NameColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Property Code() As String
                Get
                    ' A DBNull Code surfaces as StrongTypingException; IsCodeNull tests for it
                    ' without throwing.
                    Try 
                        Return CType(Me(Me.tableProductTable.CodeColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Error in accessing the 'Code' value of the 'ProductTable' table, it has DBNull value."& _ 
                                "", e)
                    End Try
                End Get
                Set
                    ' On an attached row, a Code already used by another product throws
                    ' ConstraintException from CodeUnique.
                    Me(Me.tableProductTable.CodeColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Property LatestVersion() As String
                Get
                    ' Rethrows a DBNull read as StrongTypingException; the version is plain text,
                    ' with no ordering applied.
                    Try 
                        Return CType(Me(Me.tableProductTable.LatestVersionColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Error in accessing the 'LatestVersion' value of the 'ProductTable' table, it has DBN"& _ 
                                "ull value.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableProductTable.LatestVersionColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Property DownloadURL() As String
                Get
                    ' Rethrows a DBNull read as StrongTypingException; IsDownloadURLNull checks
                    ' beforehand.
                    Try 
                        Return CType(Me(Me.tableProductTable.DownloadURLColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Error in accessing the 'DownloadURL' value of the 'ProductTable' table, it has DBNul"& _ 
                                "l value.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableProductTable.DownloadURLColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Property ChangeLog() As String
                Get
                    ' Rethrows a DBNull read as StrongTypingException; IsChangeLogNull checks
                    ' beforehand.
                    Try 
                        Return CType(Me(Me.tableProductTable.ChangeLogColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Error in accessing the 'ChangeLog' value of the 'ProductTable' table, it has DBNull v"& _ 
                                "alue.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableProductTable.ChangeLogColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Function IsNameNull() As Boolean
                ' True when Name holds DBNull, for example in a row fresh from NewProductTableRow
                ' before Name is set.
                Return Me.IsNull(Me.tableProductTable.NameColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Sub SetNameNull()
                ' Convert.DBNull is DBNull.Value, which the typed getter then reports as
                ' StrongTypingException.
                Me(Me.tableProductTable.NameColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Function IsCodeNull() As Boolean
                ' True when Code is DBNull; use it before reading Code to avoid the exception.
                Return Me.IsNull(Me.tableProductTable.CodeColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Sub SetCodeNull()
                ' Clears Code to DBNull.
                Me(Me.tableProductTable.CodeColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Function IsLatestVersionNull() As Boolean
                Return Me.IsNull(Me.tableProductTable.LatestVersionColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Sub SetLatestVersionNull()
                Me(Me.tableProductTable.LatestVersionColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Function IsDownloadURLNull() As Boolean
                Return Me.IsNull(Me.tableProductTable.DownloadURLColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Sub SetDownloadURLNull()
                Me(Me.tableProductTable.DownloadURLColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Function IsChangeLogNull() As Boolean
                Return Me.IsNull(Me.tableProductTable.ChangeLogColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Sub SetChangeLogNull()
                Me(Me.tableProductTable.ChangeLogColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Function GetSerialTableRows() As SerialTableRow()
                ' The relation is looked up by name on each call. If it has been removed, the
                ' method returns an empty array instead of throwing.
                If (Me.Table.ChildRelations("ProductSerial") Is Nothing) Then
                    ' The upper bound -1 produces a zero-length array, so callers can loop over
                    ' the result without a Nothing check.
                    Return New SerialTableRow(-1) {}
                Else
                    ' Returns the serial rows whose ProductID equals this row's ProductID; a
                    ' product with ID 3 and two serials holding ProductID 3 yields both. The cast
                    ' holds because every serial row is a SerialTableRow.
                    Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("ProductSerial")),SerialTableRow())
                End If
            End Function
        End Class
        
        '''<summary>
        '''Represents strongly named DataRow class.
        '''</summary>
        Public Class CustomerTableRow
            Inherits DataRow
            
            ''' <summary>
            ''' Typed handle on the owning customer table, captured once so the properties can reach
            ''' its cached columns.
            ''' </summary>
            Private tableCustomerTable As CustomerTableDataTable
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Friend Sub New(ByVal rb As DataRowBuilder)
                MyBase.New(rb)
                ' Only CustomerTableDataTable.NewRowFromBuilder constructs these rows, so the cast
                ' holds.
                Me.tableCustomerTable = CType(Me.Table,CustomerTableDataTable)
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Property CustomerID() As Integer
                Get
                    ' No DBNull wrapper, because CustomerID disallows nulls and auto-increments.
                    Return CType(Me(Me.tableCustomerTable.CustomerIDColumn),Integer)
                End Get
                Set
                    ' On an attached row, a duplicate CustomerID throws ConstraintException from
                    ' the primary key.
                    Me(Me.tableCustomerTable.CustomerIDColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Property SerialID() As Integer
                Get
                    Try 
                        ' SerialID is nullable, for instance when AddCustomerTableRow got no
                        ' parent, so a DBNull read is turned into StrongTypingException.
                        Return CType(Me(Me.tableCustomerTable.SerialIDColumn),Integer)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Error in accessing the 'SerialID' value of the 'CustomerTable' table, it has DBNull v"& _ 
                                "alue.", e)
                    End Try
                End Get
                Set
                    ' Changing SerialID moves the customer to another serial as far as the
                    ' relation is concerned; nothing checks that the serial exists.
                    Me(Me.tableCustomerTable.SerialIDColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Property RegistrationDate() As Date
                Get
                    Try 
                        ' Casting DBNull to Date throws InvalidCastException, which is rethrown as
                        ' StrongTypingException.
                        Return CType(Me(Me.tableCustomerTable.RegistrationDateColumn),Date)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Error in accessing the 'RegistrationDate' value of the 'CustomerTable' table, it has "& _ 
                                "DBNull value.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableCustomerTable.RegistrationDateColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Property FirstName() As String
                Get
                    Try 
                        ' Rethrows a DBNull read as StrongTypingException; IsFirstNameNull checks
                        ' beforehand.
                        Return CType(Me(Me.tableCustomerTable.FirstNameColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Error in accessing the 'FirstName' value of the 'CustomerTable' table, it has DBNull "& _ 
                                "value.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableCustomerTable.FirstNameColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Property LastName() As String
                Get
                    Try 
                        ' Rethrows a DBNull read as StrongTypingException; IsLastNameNull checks
                        ' beforehand.
                        Return CType(Me(Me.tableCustomerTable.LastNameColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Error in accessing the 'LastName' value of the 'CustomerTable' table, it has DBNull v"& _ 
                                "alue.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableCustomerTable.LastNameColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Property Company() As String
                Get
                    Try 
                        ' Rethrows a DBNull read as StrongTypingException; IsCompanyNull checks
                        ' beforehand.
                        Return CType(Me(Me.tableCustomerTable.CompanyColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Error in accessing the 'Company' value of the 'CustomerTable' table, it has DBNull v"& _ 
                                "alue.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableCustomerTable.CompanyColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Property Phone() As String
                Get
                    Try 
                        ' Rethrows a DBNull read as StrongTypingException; IsPhoneNull checks
                        ' beforehand.
                        Return CType(Me(Me.tableCustomerTable.PhoneColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Error in accessing the 'Phone' value of the 'CustomerTable' table, it has DBNull val"& _ 
                                "ue.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableCustomerTable.PhoneColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Property Email() As String
                Get
                    Try 
                        ' Rethrows a DBNull read as StrongTypingException; IsEmailNull checks
                        ' beforehand.
                        Return CType(Me(Me.tableCustomerTable.EmailColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Error in accessing the 'Email' value of the 'CustomerTable' table, it has DBNull valu"& _ 
                                "e.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableCustomerTable.EmailColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Property Site() As String
                Get
                    Try 
                        ' Rethrows a DBNull read as StrongTypingException; IsSiteNull checks
                        ' beforehand.
                        Return CType(Me(Me.tableCustomerTable.SiteColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Error in accessing the 'Site' value of the 'CustomerTable' table, it has DBNull value."& _ 
                                "", e)
                    End Try
                End Get
                Set
                    Me(Me.tableCustomerTable.SiteColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Property RequestCode() As String
                Get
                    Try 
                        ' Rethrows a DBNull read as StrongTypingException; IsRequestCodeNull
                        ' checks beforehand.
                        Return CType(Me(Me.tableCustomerTable.RequestCodeColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Error in accessing the 'RequestCode' value of the 'CustomerTable' table, it has DBNul"& _ 
                                "l value.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableCustomerTable.RequestCodeColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Property ActivationCode() As String
                Get
                    Try 
                        ' Rethrows a DBNull read as StrongTypingException; IsActivationCodeNull
                        ' checks beforehand.
                        Return CType(Me(Me.tableCustomerTable.ActivationCodeColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Error in accessing the 'ActivationCode' value of the 'CustomerTable' table, it has DBN"& _ 
                                "ull value.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableCustomerTable.ActivationCodeColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Property SerialTableRow() As SerialTableRow
                Get
                    ' Finds the relation by name on each call and returns the serial whose
                    ' SerialID equals this row's SerialID. The result is Nothing when SerialID is
                    ' null or matches no serial.
                    Return CType(Me.GetParentRow(Me.Table.ParentRelations("SerialCustomer")),SerialTableRow)
                End Get
                Set
                    ' SetParentRow copies the given serial's SerialID into this row, and passing
                    ' Nothing clears SerialID to DBNull.
                    Me.SetParentRow(value, Me.Table.ParentRelations("SerialCustomer"))
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Function IsSerialIDNull() As Boolean
                ' True for a customer added without a parent serial, because AddCustomerTableRow
                ' then leaves SerialID unset.
                Return Me.IsNull(Me.tableCustomerTable.SerialIDColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Sub SetSerialIDNull()
                ' Detaches the customer from its serial; SerialTableRow then returns Nothing.
                Me(Me.tableCustomerTable.SerialIDColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Function IsRegistrationDateNull() As Boolean
                ' True when RegistrationDate is DBNull, which is possible only for rows not built
                ' through AddCustomerTableRow, since that helper always passes a Date.
                Return Me.IsNull(Me.tableCustomerTable.RegistrationDateColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Sub SetRegistrationDateNull()
                ' Clears RegistrationDate to DBNull.
                Me(Me.tableCustomerTable.RegistrationDateColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Function IsFirstNameNull() As Boolean
                Return Me.IsNull(Me.tableCustomerTable.FirstNameColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Sub SetFirstNameNull()
                Me(Me.tableCustomerTable.FirstNameColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Function IsLastNameNull() As Boolean
                Return Me.IsNull(Me.tableCustomerTable.LastNameColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Sub SetLastNameNull()
                Me(Me.tableCustomerTable.LastNameColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Function IsCompanyNull() As Boolean
                Return Me.IsNull(Me.tableCustomerTable.CompanyColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Sub SetCompanyNull()
                Me(Me.tableCustomerTable.CompanyColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Function IsPhoneNull() As Boolean
                Return Me.IsNull(Me.tableCustomerTable.PhoneColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Sub SetPhoneNull()
                Me(Me.tableCustomerTable.PhoneColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Function IsEmailNull() As Boolean
                Return Me.IsNull(Me.tableCustomerTable.EmailColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Sub SetEmailNull()
                Me(Me.tableCustomerTable.EmailColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Function IsSiteNull() As Boolean
                Return Me.IsNull(Me.tableCustomerTable.SiteColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Sub SetSiteNull()
                Me(Me.tableCustomerTable.SiteColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Function IsRequestCodeNull() As Boolean
                Return Me.IsNull(Me.tableCustomerTable.RequestCodeColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Sub SetRequestCodeNull()
                Me(Me.tableCustomerTable.RequestCodeColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Function IsActivationCodeNull() As Boolean
                Return Me.IsNull(Me.tableCustomerTable.ActivationCodeColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Sub SetActivationCodeNull()
                Me(Me.tableCustomerTable.ActivationCodeColumn) = System.Convert.DBNull
            End Sub
        End Class
        
        '''<summary>
        '''Represents strongly named DataRow class.
        '''</summary>
        Public Class SerialTableRow
            Inherits DataRow
            
            ''' <summary>
            ''' Typed handle on the owning serial table, captured once for the property accessors.
            ''' </summary>
            Private tableSerialTable As SerialTableDataTable
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Friend Sub New(ByVal rb As DataRowBuilder)
                MyBase.New(rb)
                ' Only SerialTableDataTable.NewRowFromBuilder constructs these rows, so the cast
                ' holds.
                Me.tableSerialTable = CType(Me.Table,SerialTableDataTable)
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Property SerialID() As Integer
                Get
                    ' No DBNull wrapper, because SerialID disallows nulls and auto-increments.
                    Return CType(Me(Me.tableSerialTable.SerialIDColumn),Integer)
                End Get
                Set
                    ' Changing SerialID on an attached row is checked against the primary key;
                    ' customers still holding the old value are not updated.
                    Me(Me.tableSerialTable.SerialIDColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Property ProductID() As Integer
                Get
                    Try 
                        ' ProductID is nullable, for instance for a serial added without a parent
                        ' product, so a DBNull read becomes StrongTypingException.
                        Return CType(Me(Me.tableSerialTable.ProductIDColumn),Integer)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Error in accessing the 'ProductID' value of the 'SerialTable' table, it has DBNull va"& _ 
                                "lue.", e)
                    End Try
                End Get
                Set
                    ' Reassigns the serial to another product ID with no existence check.
                    Me(Me.tableSerialTable.ProductIDColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Property SerialNumber() As String
                Get
                    Try 
                        ' Rethrows a DBNull read as StrongTypingException; IsSerialNumberNull
                        ' checks beforehand.
                        Return CType(Me(Me.tableSerialTable.SerialNumberColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Error in accessing the 'SerialNumber' value of the 'SerialTable' table, it has DBNull"& _ 
                                " value.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableSerialTable.SerialNumberColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Property GeneratedDate() As Date
                Get
                    Try 
                        ' Rethrows a DBNull read as StrongTypingException; the column holds a
                        ' Date.
                        Return CType(Me(Me.tableSerialTable.GeneratedDateColumn),Date)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Error in accessing the 'GeneratedDate' value of the 'SerialTable' table, it has DBNul"& _ 
                                "l value.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableSerialTable.GeneratedDateColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Property MaxUses() As Integer
                Get
                    Try 
                        ' Casting DBNull to Integer fails and is rethrown as
                        ' StrongTypingException. No range is enforced, so the stored number is
                        ' returned as is.
                        Return CType(Me(Me.tableSerialTable.MaxUsesColumn),Integer)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Error in accessing the 'MaxUses' value of the 'SerialTable' table, it has DBNull valu"& _ 
                                "e.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableSerialTable.MaxUsesColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Property PurchaseOrder() As String
                Get
                    Try 
                        ' Rethrows a DBNull read as StrongTypingException; IsPurchaseOrderNull
                        ' checks beforehand.
                        Return CType(Me(Me.tableSerialTable.PurchaseOrderColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Error in accessing the 'PurchaseOrder' value of the 'SerialTable' table, it has DBNull"& _ 
                                " value.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableSerialTable.PurchaseOrderColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Property Notes() As String
                Get
                    Try 
                        ' Rethrows a DBNull read as StrongTypingException; IsNotesNull checks
                        ' beforehand.
                        Return CType(Me(Me.tableSerialTable.NotesColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Error in accessing the 'Notes' value of the 'SerialTable' table, it has DBNull value."& _ 
                                "", e)
                    End Try
                End Get
                Set
                    Me(Me.tableSerialTable.NotesColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Property Trial() As Boolean
                Get
                    Try 
                        ' A row made with NewSerialTableRow has Trial at DBNull until it is set,
                        ' so reading it then throws StrongTypingException instead of returning
                        ' False.
                        Return CType(Me(Me.tableSerialTable.TrialColumn),Boolean)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Error in accessing the 'Trial' value of the 'SerialTable' table, it has DBNull value."& _ 
                                "", e)
                    End Try
                End Get
                Set
                    Me(Me.tableSerialTable.TrialColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Property ProductTableRow() As ProductTableRow
                Get
                    ' Finds the product whose ProductID equals this serial's ProductID through the
                    ' relation named ProductSerial. It returns Nothing when ProductID is null or
                    ' unmatched.
                    Return CType(Me.GetParentRow(Me.Table.ParentRelations("ProductSerial")),ProductTableRow)
                End Get
                Set
                    ' Copies the given product's ProductID into this row; Nothing clears ProductID
                    ' to DBNull.
                    Me.SetParentRow(value, Me.Table.ParentRelations("ProductSerial"))
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Function IsProductIDNull() As Boolean
                ' True for a serial added without a parent product.
                Return Me.IsNull(Me.tableSerialTable.ProductIDColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Sub SetProductIDNull()
                ' Detaches the serial from its product, so ProductTableRow then returns Nothing
                ' and the product's GetSerialTableRows no longer lists it.
                Me(Me.tableSerialTable.ProductIDColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Function IsSerialNumberNull() As Boolean
                Return Me.IsNull(Me.tableSerialTable.SerialNumberColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Sub SetSerialNumberNull()
                Me(Me.tableSerialTable.SerialNumberColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Function IsGeneratedDateNull() As Boolean
                Return Me.IsNull(Me.tableSerialTable.GeneratedDateColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Sub SetGeneratedDateNull()
                Me(Me.tableSerialTable.GeneratedDateColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Function IsMaxUsesNull() As Boolean
                Return Me.IsNull(Me.tableSerialTable.MaxUsesColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Sub SetMaxUsesNull()
                Me(Me.tableSerialTable.MaxUsesColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Function IsPurchaseOrderNull() As Boolean
                Return Me.IsNull(Me.tableSerialTable.PurchaseOrderColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Sub SetPurchaseOrderNull()
                Me(Me.tableSerialTable.PurchaseOrderColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Function IsNotesNull() As Boolean
                Return Me.IsNull(Me.tableSerialTable.NotesColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Sub SetNotesNull()
                Me(Me.tableSerialTable.NotesColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Function IsTrialNull() As Boolean
                ' Tells whether Trial was ever set; check it before reading Trial on rows not
                ' built through AddSerialTableRow.
                Return Me.IsNull(Me.tableSerialTable.TrialColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Sub SetTrialNull()
                ' Puts Trial back to DBNull, after which the getter throws instead of returning a
                ' Boolean.
                Me(Me.tableSerialTable.TrialColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Function GetCustomerTableRows() As CustomerTableRow()
                ' The relation is looked up by name, and a removed relation gives an empty array
                ' rather than an exception.
                If (Me.Table.ChildRelations("SerialCustomer") Is Nothing) Then
                    ' The upper bound -1 produces a zero-length array.
                    Return New CustomerTableRow(-1) {}
                Else
                    ' Returns the customers whose SerialID equals this row's SerialID; a serial
                    ' with ID 7 and two customers holding SerialID 7 yields both rows.
                    Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("SerialCustomer")),CustomerTableRow())
                End If
            End Function
        End Class
        
        '''<summary>
        '''Row event argument class
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Class ProductTableRowChangeEvent
            Inherits EventArgs
            
            ''' <summary>
            ''' The row the event concerns, already typed, so handlers need no cast.
            ''' </summary>
            Private eventRow As ProductTableRow
            
            ''' <summary>
            ''' What happened to the row, as the base table reported it: Add, Change, Delete and so
            ''' on.
            ''' </summary>
            Private eventAction As DataRowAction
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Sub New(ByVal row As ProductTableRow, ByVal action As DataRowAction)
                ' Both values are fixed at construction, and the class exposes them only through
                ' read-only properties.
                MyBase.New
                Me.eventRow = row
                Me.eventAction = action
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public ReadOnly Property Row() As ProductTableRow
                Get
                    ' The row the event concerns. In a deleted event its current values are no
                    ' longer readable.
                    Return Me.eventRow
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public ReadOnly Property Action() As DataRowAction
                Get
                    ' The action reported by the base DataRowChangeEventArgs, passed through
                    ' unchanged.
                    Return Me.eventAction
                End Get
            End Property
        End Class
        
        '''<summary>
        '''Row event argument class
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Class CustomerTableRowChangeEvent
            Inherits EventArgs
            
            ''' <summary>
            ''' The customer row the event concerns.
            ''' </summary>
            Private eventRow As CustomerTableRow
            
            ''' <summary>
            ''' The action the base table reported for the customer row.
            ''' </summary>
            Private eventAction As DataRowAction
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Sub New(ByVal row As CustomerTableRow, ByVal action As DataRowAction)
                ' Captures the row and action once; they cannot change afterwards through this
                ' class.
                MyBase.New
                Me.eventRow = row
                Me.eventAction = action
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public ReadOnly Property Row() As CustomerTableRow
                Get
                    Return Me.eventRow
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public ReadOnly Property Action() As DataRowAction
                Get
                    Return Me.eventAction
                End Get
            End Property
        End Class
        
        '''<summary>
        '''Row event argument class
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Class SerialTableRowChangeEvent
            Inherits EventArgs
            
            ''' <summary>
            ''' The serial row the event concerns.
            ''' </summary>
            Private eventRow As SerialTableRow
            
            ''' <summary>
            ''' The action the base table reported for the serial row.
            ''' </summary>
            Private eventAction As DataRowAction
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public Sub New(ByVal row As SerialTableRow, ByVal action As DataRowAction)
                ' Captures the row and action once; the class offers read-only access only.
                MyBase.New
                Me.eventRow = row
                Me.eventAction = action
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public ReadOnly Property Row() As SerialTableRow
                Get
                    Return Me.eventRow
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
            Public ReadOnly Property Action() As DataRowAction
                Get
                    Return Me.eventAction
                End Get
            End Property
        End Class
    End Class
End Namespace
