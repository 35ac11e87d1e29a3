Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("EstimateDataSet15"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class EstimateDataSet15
    Inherits Global.System.Data.DataSet
    
    Private tableSectionDetail As SectionDetailDataTable

    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("SectionDetail")) Is Nothing) Then
                MyBase.Tables.Add(New SectionDetailDataTable(ds.Tables("SectionDetail")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.Browsable(False), _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property SectionDetail() As SectionDetailDataTable
        Get
            Return Me.tableSectionDetail
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.BrowsableAttribute(True),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode 
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(ByVal value As Global.System.Data.SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As EstimateDataSet15 = CType(MyBase.Clone, EstimateDataSet15)
        cln.InitVars()
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset()
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("SectionDetail")) Is Nothing) Then
                MyBase.Tables.Add(New SectionDetailDataTable(ds.Tables("SectionDetail")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableSectionDetail = CType(MyBase.Tables("SectionDetail"), SectionDetailDataTable)
        If (initTable = True) Then
            If (Not (Me.tableSectionDetail) Is Nothing) Then
                Me.tableSectionDetail.InitVars()
            End If
        End If
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitClass()
        Me.DataSetName = "EstimateDataSet15"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/EstimateDataSet15.xsd"
        Me.EnforceConstraints = True
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableSectionDetail = New SectionDetailDataTable()
        MyBase.Tables.Add(Me.tableSectionDetail)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSectionDetail() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As EstimateDataSet15 = New EstimateDataSet15()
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
                    schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                    s2.SetLength(0)
                    schema.Write(s2)
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0

                        Do While ((s1.Position <> s1.Length) _
                                    AndAlso (s1.ReadByte = s2.ReadByte))


                        Loop
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If

                Loop
            Finally
                If (Not (s1) Is Nothing) Then
                    s1.Close()
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close()
                End If
            End Try
        End If
        xs.Add(dsSchema)
        Return type
    End Function

    Public Delegate Sub SectionDetailRowChangeEventHandler(ByVal sender As Object, ByVal e As SectionDetailRowChangeEvent)

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class SectionDetailDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        Private columnSectionNumber As Global.System.Data.DataColumn

        Private _columnJobID_ As Global.System.Data.DataColumn

        Private columnCustomerName As Global.System.Data.DataColumn

        Private columnTag As Global.System.Data.DataColumn

        Private columnMfr As Global.System.Data.DataColumn

        Private columnCatalogno As Global.System.Data.DataColumn

        Private columnQty As Global.System.Data.DataColumn

        Private columnUnit As Global.System.Data.DataColumn

        Private columnMatcost As Global.System.Data.DataColumn

        Private columnLabrate As Global.System.Data.DataColumn

        Private columnTax As Global.System.Data.DataColumn

        Private columnTotmat As Global.System.Data.DataColumn

        Private columnTotlab As Global.System.Data.DataColumn

        Private columnTottax As Global.System.Data.DataColumn

        Private columnSectionName As Global.System.Data.DataColumn

        Private columnjob_id As Global.System.Data.DataColumn

        Private columnName As Global.System.Data.DataColumn

        Private columnjobid As Global.System.Data.DataColumn

        Private columnItemId As Global.System.Data.DataColumn

        Private columnDescription As Global.System.Data.DataColumn

        Private columnExpr1 As Global.System.Data.DataColumn

        Private _columnJobName_Location As Global.System.Data.DataColumn

        Private _columnid_ As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "SectionDetail"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New()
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

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Sub New(serializationInfo As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(serializationInfo, context)
            Me.InitVars()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property SectionNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSectionNumber
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property _JobID_Column() As Global.System.Data.DataColumn
            Get
                Return Me._columnJobID_
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property CustomerNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomerName
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property TagColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTag
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property MfrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMfr
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property CatalognoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCatalogno
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property QtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQty
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property UnitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUnit
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property MatcostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMatcost
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property LabrateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLabrate
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property TaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTax
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property TotmatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotmat
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property TotlabColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotlab
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property TottaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTottax
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property SectionNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSectionName
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property job_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnjob_id
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnName
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property jobidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnjobid
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property ItemIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnItemId
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property DescriptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescription
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Expr1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnExpr1
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property _JobName_LocationColumn() As Global.System.Data.DataColumn
            Get
                Return Me._columnJobName_Location
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property _id_Column() As Global.System.Data.DataColumn
            Get
                Return Me._columnid_
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Default ReadOnly Property Item(ByVal index As Integer) As SectionDetailRow
            Get
                Return CType(Me.Rows(index), SectionDetailRow)
            End Get
        End Property

        Public Event SectionDetailRowChanging As SectionDetailRowChangeEventHandler

        Public Event SectionDetailRowChanged As SectionDetailRowChangeEventHandler

        Public Event SectionDetailRowDeleting As SectionDetailRowChangeEventHandler

        Public Event SectionDetailRowDeleted As SectionDetailRowChangeEventHandler

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Sub AddSectionDetailRow(ByVal row As SectionDetailRow)
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Function AddSectionDetailRow( _
                    ByVal SectionNumber As Integer, _
                    ByVal CustomerName As String, _
                    ByVal Tag As Double, _
                    ByVal Mfr As String, _
                    ByVal Catalogno As String, _
                    ByVal Qty As Double, _
                    ByVal Unit As String, _
                    ByVal Matcost As Decimal, _
                    ByVal Labrate As Double, _
                    ByVal Tax As Decimal, _
                    ByVal Totmat As Decimal, _
                    ByVal Totlab As Double, _
                    ByVal Tottax As Decimal, _
                    ByVal SectionName As String, _
                    ByVal job_id As Integer, _
                    ByVal Name As String, _
                    ByVal jobid As Integer, _
                    ByVal ItemId As Double, _
                    ByVal Description As String, _
                    ByVal Expr1 As String, _
                    ByVal _JobName_Location As String) As SectionDetailRow
            Dim rowSectionDetailRow As SectionDetailRow = CType(Me.NewRow, SectionDetailRow)
            Dim columnValuesArray() As Object = New Object() {SectionNumber, Nothing, CustomerName, Tag, Mfr, Catalogno, Qty, Unit, Matcost, Labrate, Tax, Totmat, Totlab, Tottax, SectionName, job_id, Name, jobid, ItemId, Description, Expr1, _JobName_Location, Nothing}
            rowSectionDetailRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSectionDetailRow)
            Return rowSectionDetailRow
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SectionDetailDataTable = CType(MyBase.Clone, SectionDetailDataTable)
            cln.InitVars()
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SectionDetailDataTable()
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub InitVars()
            Me.columnSectionNumber = MyBase.Columns("SectionNumber")
            Me._columnJobID_ = MyBase.Columns("JobID#")
            Me.columnCustomerName = MyBase.Columns("CustomerName")
            Me.columnTag = MyBase.Columns("Tag")
            Me.columnMfr = MyBase.Columns("Mfr")
            Me.columnCatalogno = MyBase.Columns("Catalogno")
            Me.columnQty = MyBase.Columns("Qty")
            Me.columnUnit = MyBase.Columns("Unit")
            Me.columnMatcost = MyBase.Columns("Matcost")
            Me.columnLabrate = MyBase.Columns("Labrate")
            Me.columnTax = MyBase.Columns("Tax")
            Me.columnTotmat = MyBase.Columns("Totmat")
            Me.columnTotlab = MyBase.Columns("Totlab")
            Me.columnTottax = MyBase.Columns("Tottax")
            Me.columnSectionName = MyBase.Columns("SectionName")
            Me.columnjob_id = MyBase.Columns("job id")
            Me.columnName = MyBase.Columns("Name")
            Me.columnjobid = MyBase.Columns("jobid")
            Me.columnItemId = MyBase.Columns("ItemId")
            Me.columnDescription = MyBase.Columns("Description")
            Me.columnExpr1 = MyBase.Columns("Expr1")
            Me._columnJobName_Location = MyBase.Columns("JobName-Location")
            Me._columnid_ = MyBase.Columns("id#")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub InitClass()
            Me.columnSectionNumber = New Global.System.Data.DataColumn("SectionNumber", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSectionNumber)
            Me._columnJobID_ = New Global.System.Data.DataColumn("JobID#", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me._columnJobID_.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_columnJobID_")
            Me._columnJobID_.ExtendedProperties.Add("Generator_UserColumnName", "JobID#")
            MyBase.Columns.Add(Me._columnJobID_)
            Me.columnCustomerName = New Global.System.Data.DataColumn("CustomerName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomerName)
            Me.columnTag = New Global.System.Data.DataColumn("Tag", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTag)
            Me.columnMfr = New Global.System.Data.DataColumn("Mfr", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMfr)
            Me.columnCatalogno = New Global.System.Data.DataColumn("Catalogno", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCatalogno)
            Me.columnQty = New Global.System.Data.DataColumn("Qty", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQty)
            Me.columnUnit = New Global.System.Data.DataColumn("Unit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUnit)
            Me.columnMatcost = New Global.System.Data.DataColumn("Matcost", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMatcost)
            Me.columnLabrate = New Global.System.Data.DataColumn("Labrate", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLabrate)
            Me.columnTax = New Global.System.Data.DataColumn("Tax", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTax)
            Me.columnTotmat = New Global.System.Data.DataColumn("Totmat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotmat)
            Me.columnTotlab = New Global.System.Data.DataColumn("Totlab", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotlab)
            Me.columnTottax = New Global.System.Data.DataColumn("Tottax", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTottax)
            Me.columnSectionName = New Global.System.Data.DataColumn("SectionName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSectionName)
            Me.columnjob_id = New Global.System.Data.DataColumn("job id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnjob_id)
            Me.columnName = New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnName)
            Me.columnjobid = New Global.System.Data.DataColumn("jobid", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnjobid)
            Me.columnItemId = New Global.System.Data.DataColumn("ItemId", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnItemId)
            Me.columnDescription = New Global.System.Data.DataColumn("Description", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescription)
            Me.columnExpr1 = New Global.System.Data.DataColumn("Expr1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExpr1)
            Me._columnJobName_Location = New Global.System.Data.DataColumn("JobName-Location", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me._columnJobName_Location.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_columnJobName_Location")
            Me._columnJobName_Location.ExtendedProperties.Add("Generator_UserColumnName", "JobName-Location")
            MyBase.Columns.Add(Me._columnJobName_Location)
            Me._columnid_ = New Global.System.Data.DataColumn("id#", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me._columnid_.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_columnid_")
            Me._columnid_.ExtendedProperties.Add("Generator_UserColumnName", "id#")
            MyBase.Columns.Add(Me._columnid_)
            Me._columnJobID_.AutoIncrement = True
            Me.columnCustomerName.MaxLength = 30
            Me.columnMfr.MaxLength = 8
            Me.columnCatalogno.MaxLength = 20
            Me.columnUnit.MaxLength = 3
            Me.columnSectionName.MaxLength = 35
            Me.columnName.MaxLength = 50
            Me.columnDescription.MaxLength = 52
            Me.columnExpr1.MaxLength = 255
            Me._columnJobName_Location.MaxLength = 255
            Me._columnid_.AutoIncrement = True
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function NewSectionDetailRow() As SectionDetailRow
            Return CType(Me.NewRow, SectionDetailRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SectionDetailRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SectionDetailRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SectionDetailRowChangedEvent) Is Nothing) Then
                RaiseEvent SectionDetailRowChanged(Me, New SectionDetailRowChangeEvent(CType(e.Row, SectionDetailRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SectionDetailRowChangingEvent) Is Nothing) Then
                RaiseEvent SectionDetailRowChanging(Me, New SectionDetailRowChangeEvent(CType(e.Row, SectionDetailRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SectionDetailRowDeletedEvent) Is Nothing) Then
                RaiseEvent SectionDetailRowDeleted(Me, New SectionDetailRowChangeEvent(CType(e.Row, SectionDetailRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SectionDetailRowDeletingEvent) Is Nothing) Then
                RaiseEvent SectionDetailRowDeleting(Me, New SectionDetailRowChangeEvent(CType(e.Row, SectionDetailRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub RemoveSectionDetailRow(ByVal row As SectionDetailRow)
            Me.Rows.Remove(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As EstimateDataSet15 = New EstimateDataSet15()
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
            attribute2.FixedValue = "SectionDetailDataTable"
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
                        schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0

                            Do While ((s1.Position <> s1.Length) _
                                        AndAlso (s1.ReadByte = s2.ReadByte))


                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If

                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close()
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close()
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SectionDetailRow
        Inherits Global.System.Data.DataRow

        Private tableSectionDetail As SectionDetailDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSectionDetail = CType(Me.Table, SectionDetailDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property SectionNumber() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSectionDetail.SectionNumberColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SectionNumber' in table 'SectionDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSectionDetail.SectionNumberColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property _JobID_() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSectionDetail._JobID_Column), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'JobID#' in table 'SectionDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSectionDetail._JobID_Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property CustomerName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSectionDetail.CustomerNameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomerName' in table 'SectionDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSectionDetail.CustomerNameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Tag() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSectionDetail.TagColumn), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Tag' in table 'SectionDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSectionDetail.TagColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Mfr() As String
            Get
                Try 
                    Return CType(Me(Me.tableSectionDetail.MfrColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Mfr' in table 'SectionDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSectionDetail.MfrColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Catalogno() As String
            Get
                Try 
                    Return CType(Me(Me.tableSectionDetail.CatalognoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Catalogno' in table 'SectionDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSectionDetail.CatalognoColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Qty() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSectionDetail.QtyColumn), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Qty' in table 'SectionDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSectionDetail.QtyColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Unit() As String
            Get
                Try 
                    Return CType(Me(Me.tableSectionDetail.UnitColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Unit' in table 'SectionDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSectionDetail.UnitColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Matcost() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSectionDetail.MatcostColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Matcost' in table 'SectionDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSectionDetail.MatcostColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Labrate() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSectionDetail.LabrateColumn), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Labrate' in table 'SectionDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSectionDetail.LabrateColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Tax() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSectionDetail.TaxColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Tax' in table 'SectionDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSectionDetail.TaxColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Totmat() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSectionDetail.TotmatColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Totmat' in table 'SectionDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSectionDetail.TotmatColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Totlab() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSectionDetail.TotlabColumn), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Totlab' in table 'SectionDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSectionDetail.TotlabColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Tottax() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSectionDetail.TottaxColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Tottax' in table 'SectionDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSectionDetail.TottaxColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property SectionName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSectionDetail.SectionNameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SectionName' in table 'SectionDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSectionDetail.SectionNameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property job_id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSectionDetail.job_idColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'job id' in table 'SectionDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSectionDetail.job_idColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableSectionDetail.NameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Name' in table 'SectionDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSectionDetail.NameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property jobid() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSectionDetail.jobidColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'jobid' in table 'SectionDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSectionDetail.jobidColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ItemId() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSectionDetail.ItemIdColumn), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ItemId' in table 'SectionDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSectionDetail.ItemIdColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Description() As String
            Get
                Try 
                    Return CType(Me(Me.tableSectionDetail.DescriptionColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Description' in table 'SectionDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSectionDetail.DescriptionColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Expr1() As String
            Get
                Try 
                    Return CType(Me(Me.tableSectionDetail.Expr1Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Expr1' in table 'SectionDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSectionDetail.Expr1Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property _JobName_Location() As String
            Get
                Try 
                    Return CType(Me(Me.tableSectionDetail._JobName_LocationColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'JobName-Location' in table 'SectionDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSectionDetail._JobName_LocationColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property _id_() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSectionDetail._id_Column), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'id#' in table 'SectionDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSectionDetail._id_Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsSectionNumberNull() As Boolean
            Return Me.IsNull(Me.tableSectionDetail.SectionNumberColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetSectionNumberNull()
            Me(Me.tableSectionDetail.SectionNumberColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Is_JobID_Null() As Boolean
            Return Me.IsNull(Me.tableSectionDetail._JobID_Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Set_JobID_Null()
            Me(Me.tableSectionDetail._JobID_Column) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsCustomerNameNull() As Boolean
            Return Me.IsNull(Me.tableSectionDetail.CustomerNameColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetCustomerNameNull()
            Me(Me.tableSectionDetail.CustomerNameColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsTagNull() As Boolean
            Return Me.IsNull(Me.tableSectionDetail.TagColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetTagNull()
            Me(Me.tableSectionDetail.TagColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsMfrNull() As Boolean
            Return Me.IsNull(Me.tableSectionDetail.MfrColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetMfrNull()
            Me(Me.tableSectionDetail.MfrColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsCatalognoNull() As Boolean
            Return Me.IsNull(Me.tableSectionDetail.CatalognoColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetCatalognoNull()
            Me(Me.tableSectionDetail.CatalognoColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsQtyNull() As Boolean
            Return Me.IsNull(Me.tableSectionDetail.QtyColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetQtyNull()
            Me(Me.tableSectionDetail.QtyColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsUnitNull() As Boolean
            Return Me.IsNull(Me.tableSectionDetail.UnitColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetUnitNull()
            Me(Me.tableSectionDetail.UnitColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsMatcostNull() As Boolean
            Return Me.IsNull(Me.tableSectionDetail.MatcostColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetMatcostNull()
            Me(Me.tableSectionDetail.MatcostColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsLabrateNull() As Boolean
            Return Me.IsNull(Me.tableSectionDetail.LabrateColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetLabrateNull()
            Me(Me.tableSectionDetail.LabrateColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsTaxNull() As Boolean
            Return Me.IsNull(Me.tableSectionDetail.TaxColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetTaxNull()
            Me(Me.tableSectionDetail.TaxColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsTotmatNull() As Boolean
            Return Me.IsNull(Me.tableSectionDetail.TotmatColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetTotmatNull()
            Me(Me.tableSectionDetail.TotmatColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsTotlabNull() As Boolean
            Return Me.IsNull(Me.tableSectionDetail.TotlabColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetTotlabNull()
            Me(Me.tableSectionDetail.TotlabColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsTottaxNull() As Boolean
            Return Me.IsNull(Me.tableSectionDetail.TottaxColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetTottaxNull()
            Me(Me.tableSectionDetail.TottaxColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsSectionNameNull() As Boolean
            Return Me.IsNull(Me.tableSectionDetail.SectionNameColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetSectionNameNull()
            Me(Me.tableSectionDetail.SectionNameColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isjob_idNull() As Boolean
            Return Me.IsNull(Me.tableSectionDetail.job_idColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setjob_idNull()
            Me(Me.tableSectionDetail.job_idColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsNameNull() As Boolean
            Return Me.IsNull(Me.tableSectionDetail.NameColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetNameNull()
            Me(Me.tableSectionDetail.NameColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsjobidNull() As Boolean
            Return Me.IsNull(Me.tableSectionDetail.jobidColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetjobidNull()
            Me(Me.tableSectionDetail.jobidColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsItemIdNull() As Boolean
            Return Me.IsNull(Me.tableSectionDetail.ItemIdColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetItemIdNull()
            Me(Me.tableSectionDetail.ItemIdColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableSectionDetail.DescriptionColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetDescriptionNull()
            Me(Me.tableSectionDetail.DescriptionColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsExpr1Null() As Boolean
            Return Me.IsNull(Me.tableSectionDetail.Expr1Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetExpr1Null()
            Me(Me.tableSectionDetail.Expr1Column) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Is_JobName_LocationNull() As Boolean
            Return Me.IsNull(Me.tableSectionDetail._JobName_LocationColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Set_JobName_LocationNull()
            Me(Me.tableSectionDetail._JobName_LocationColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Is_id_Null() As Boolean
            Return Me.IsNull(Me.tableSectionDetail._id_Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Set_id_Null()
            Me(Me.tableSectionDetail._id_Column) = Global.System.Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SectionDetailRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As SectionDetailRow

        Private eventAction As Global.System.Data.DataRowAction

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As SectionDetailRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As SectionDetailRow
            Get
                Return Me.eventRow
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
