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
 Global.System.Xml.Serialization.XmlRootAttribute("DataSetMonatsübersicht"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class DataSetMonatsübersicht
    Inherits Global.System.Data.DataSet
    
    Private tableReisen As ReisenDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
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
            If (Not (ds.Tables("Reisen")) Is Nothing) Then
                MyBase.Tables.Add(New ReisenDataTable(ds.Tables("Reisen")))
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
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Reisen() As ReisenDataTable
        Get
            Return Me.tableReisen
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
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
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DataSetMonatsübersicht = CType(MyBase.Clone,DataSetMonatsübersicht)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("Reisen")) Is Nothing) Then
                MyBase.Tables.Add(New ReisenDataTable(ds.Tables("Reisen")))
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
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableReisen = CType(MyBase.Tables("Reisen"),ReisenDataTable)
        If (initTable = true) Then
            If (Not (Me.tableReisen) Is Nothing) Then
                Me.tableReisen.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DataSetMonatsübersicht"
        Me.Prefix = ""
        Me.Namespace = "http://www.tempuri.org/DataSetMonatsübersicht.xsd"
        Me.Locale = New Global.System.Globalization.CultureInfo("de-DE")
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableReisen = New ReisenDataTable()
        MyBase.Tables.Add(Me.tableReisen)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeReisen() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As DataSetMonatsübersicht = New DataSetMonatsübersicht()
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
    
    Public Delegate Sub ReisenRowChangeEventHandler(ByVal sender As Object, ByVal e As ReisenRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class ReisenDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnKürzel As Global.System.Data.DataColumn
        
        Private columnAbzüge As Global.System.Data.DataColumn
        
        Private columnArt As Global.System.Data.DataColumn
        
        Private columnAuszahlungskonto As Global.System.Data.DataColumn
        
        Private columnBeginnDatum As Global.System.Data.DataColumn
        
        Private columnBeginnUhrzeit As Global.System.Data.DataColumn
        
        Private columnBelege As Global.System.Data.DataColumn
        
        Private columnBelegeDienstlich As Global.System.Data.DataColumn
        
        Private columnBelegnummer As Global.System.Data.DataColumn
        
        Private columnEndeDatum As Global.System.Data.DataColumn
        
        Private columnEndeUhrzeit As Global.System.Data.DataColumn
        
        Private columnexportiert As Global.System.Data.DataColumn
        
        Private columnFahrzeugart As Global.System.Data.DataColumn
        
        Private columnFahrzeugnutzung As Global.System.Data.DataColumn
        
        Private columnFibuExport As Global.System.Data.DataColumn
        
        Private columngebucht As Global.System.Data.DataColumn
        
        Private columnGegenkonto As Global.System.Data.DataColumn
        
        Private columngeldwerterVorteil As Global.System.Data.DataColumn
        
        Private columngesperrt As Global.System.Data.DataColumn
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnKFZKennzeichen As Global.System.Data.DataColumn
        
        Private columnKilometergeld As Global.System.Data.DataColumn
        
        Private columnKilometergeldOffiziell As Global.System.Data.DataColumn
        
        Private columnkmDienstlich As Global.System.Data.DataColumn
        
        Private columnkmGesamt As Global.System.Data.DataColumn
        
        Private columnkmPrivat As Global.System.Data.DataColumn
        
        Private columnReiseID As Global.System.Data.DataColumn
        
        Private columnReisender As Global.System.Data.DataColumn
        
        Private columnReisenderArt As Global.System.Data.DataColumn
        
        Private columnSachbezüge As Global.System.Data.DataColumn
        
        Private columnStartort As Global.System.Data.DataColumn
        
        Private columnSteuerschlüssel As Global.System.Data.DataColumn
        
        Private columnTachoanfang As Global.System.Data.DataColumn
        
        Private columnTachoende As Global.System.Data.DataColumn
        
        Private columnTätigkeitsbericht As Global.System.Data.DataColumn
        
        Private columnÜbernachtung As Global.System.Data.DataColumn
        
        Private columnÜbernachtungOffiziell As Global.System.Data.DataColumn
        
        Private columnVerpflegung As Global.System.Data.DataColumn
        
        Private columnVerpflegungDirektbesteuert As Global.System.Data.DataColumn
        
        Private columnVerpflegungPauschalbesteuert As Global.System.Data.DataColumn
        
        Private columnVorschuss As Global.System.Data.DataColumn
        
        Private columnZielort As Global.System.Data.DataColumn
        
        Private columnZweck As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Reisen"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property KürzelColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKürzel
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AbzügeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAbzüge
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ArtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnArt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AuszahlungskontoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuszahlungskonto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BeginnDatumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBeginnDatum
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BeginnUhrzeitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBeginnUhrzeit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BelegeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBelege
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BelegeDienstlichColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBelegeDienstlich
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BelegnummerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBelegnummer
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EndeDatumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEndeDatum
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EndeUhrzeitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEndeUhrzeit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property exportiertColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnexportiert
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FahrzeugartColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFahrzeugart
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FahrzeugnutzungColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFahrzeugnutzung
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FibuExportColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFibuExport
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property gebuchtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columngebucht
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GegenkontoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGegenkonto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property geldwerterVorteilColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columngeldwerterVorteil
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property gesperrtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columngesperrt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property KFZKennzeichenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKFZKennzeichen
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property KilometergeldColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKilometergeld
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property KilometergeldOffiziellColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKilometergeldOffiziell
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property kmDienstlichColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnkmDienstlich
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property kmGesamtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnkmGesamt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property kmPrivatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnkmPrivat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ReiseIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReiseID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ReisenderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReisender
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ReisenderArtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReisenderArt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SachbezügeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSachbezüge
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StartortColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStartort
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SteuerschlüsselColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSteuerschlüssel
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TachoanfangColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTachoanfang
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TachoendeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTachoende
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TätigkeitsberichtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTätigkeitsbericht
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ÜbernachtungColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnÜbernachtung
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ÜbernachtungOffiziellColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnÜbernachtungOffiziell
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VerpflegungColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVerpflegung
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VerpflegungDirektbesteuertColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVerpflegungDirektbesteuert
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VerpflegungPauschalbesteuertColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVerpflegungPauschalbesteuert
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VorschussColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVorschuss
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ZielortColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnZielort
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ZweckColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnZweck
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As ReisenRow
            Get
                Return CType(Me.Rows(index),ReisenRow)
            End Get
        End Property
        
        Public Event ReisenRowChanging As ReisenRowChangeEventHandler
        
        Public Event ReisenRowChanged As ReisenRowChangeEventHandler
        
        Public Event ReisenRowDeleting As ReisenRowChangeEventHandler
        
        Public Event ReisenRowDeleted As ReisenRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddReisenRow(ByVal row As ReisenRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddReisenRow( _
                    ByVal Kürzel As String,  _
                    ByVal Abzüge As Decimal,  _
                    ByVal Art As Integer,  _
                    ByVal Auszahlungskonto As String,  _
                    ByVal BeginnDatum As Date,  _
                    ByVal BeginnUhrzeit As Integer,  _
                    ByVal Belege As Decimal,  _
                    ByVal BelegeDienstlich As Decimal,  _
                    ByVal Belegnummer As String,  _
                    ByVal EndeDatum As Date,  _
                    ByVal EndeUhrzeit As Integer,  _
                    ByVal exportiert As Boolean,  _
                    ByVal Fahrzeugart As String,  _
                    ByVal Fahrzeugnutzung As Integer,  _
                    ByVal FibuExport As Boolean,  _
                    ByVal gebucht As Boolean,  _
                    ByVal Gegenkonto As String,  _
                    ByVal geldwerterVorteil As Decimal,  _
                    ByVal gesperrt As Boolean,  _
                    ByVal KFZKennzeichen As String,  _
                    ByVal Kilometergeld As Decimal,  _
                    ByVal KilometergeldOffiziell As Decimal,  _
                    ByVal kmDienstlich As Integer,  _
                    ByVal kmGesamt As Integer,  _
                    ByVal kmPrivat As Integer,  _
                    ByVal ReiseID As Integer,  _
                    ByVal Reisender As String,  _
                    ByVal ReisenderArt As Integer,  _
                    ByVal Sachbezüge As Decimal,  _
                    ByVal Startort As String,  _
                    ByVal Steuerschlüssel As String,  _
                    ByVal Tachoanfang As Integer,  _
                    ByVal Tachoende As Integer,  _
                    ByVal Tätigkeitsbericht As Boolean,  _
                    ByVal Übernachtung As Decimal,  _
                    ByVal ÜbernachtungOffiziell As Decimal,  _
                    ByVal Verpflegung As Decimal,  _
                    ByVal VerpflegungDirektbesteuert As Decimal,  _
                    ByVal VerpflegungPauschalbesteuert As Decimal,  _
                    ByVal Vorschuss As Decimal,  _
                    ByVal Zielort As String,  _
                    ByVal Zweck As String) As ReisenRow
            Dim rowReisenRow As ReisenRow = CType(Me.NewRow,ReisenRow)
            Dim columnValuesArray() As Object = New Object() {Kürzel, Abzüge, Art, Auszahlungskonto, BeginnDatum, BeginnUhrzeit, Belege, BelegeDienstlich, Belegnummer, EndeDatum, EndeUhrzeit, exportiert, Fahrzeugart, Fahrzeugnutzung, FibuExport, gebucht, Gegenkonto, geldwerterVorteil, gesperrt, Nothing, KFZKennzeichen, Kilometergeld, KilometergeldOffiziell, kmDienstlich, kmGesamt, kmPrivat, ReiseID, Reisender, ReisenderArt, Sachbezüge, Startort, Steuerschlüssel, Tachoanfang, Tachoende, Tätigkeitsbericht, Übernachtung, ÜbernachtungOffiziell, Verpflegung, VerpflegungDirektbesteuert, VerpflegungPauschalbesteuert, Vorschuss, Zielort, Zweck}
            rowReisenRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowReisenRow)
            Return rowReisenRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ReisenDataTable = CType(MyBase.Clone,ReisenDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ReisenDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnKürzel = MyBase.Columns("Kürzel")
            Me.columnAbzüge = MyBase.Columns("Abzüge")
            Me.columnArt = MyBase.Columns("Art")
            Me.columnAuszahlungskonto = MyBase.Columns("Auszahlungskonto")
            Me.columnBeginnDatum = MyBase.Columns("BeginnDatum")
            Me.columnBeginnUhrzeit = MyBase.Columns("BeginnUhrzeit")
            Me.columnBelege = MyBase.Columns("Belege")
            Me.columnBelegeDienstlich = MyBase.Columns("BelegeDienstlich")
            Me.columnBelegnummer = MyBase.Columns("Belegnummer")
            Me.columnEndeDatum = MyBase.Columns("EndeDatum")
            Me.columnEndeUhrzeit = MyBase.Columns("EndeUhrzeit")
            Me.columnexportiert = MyBase.Columns("exportiert")
            Me.columnFahrzeugart = MyBase.Columns("Fahrzeugart")
            Me.columnFahrzeugnutzung = MyBase.Columns("Fahrzeugnutzung")
            Me.columnFibuExport = MyBase.Columns("FibuExport")
            Me.columngebucht = MyBase.Columns("gebucht")
            Me.columnGegenkonto = MyBase.Columns("Gegenkonto")
            Me.columngeldwerterVorteil = MyBase.Columns("geldwerterVorteil")
            Me.columngesperrt = MyBase.Columns("gesperrt")
            Me.columnID = MyBase.Columns("ID")
            Me.columnKFZKennzeichen = MyBase.Columns("KFZKennzeichen")
            Me.columnKilometergeld = MyBase.Columns("Kilometergeld")
            Me.columnKilometergeldOffiziell = MyBase.Columns("KilometergeldOffiziell")
            Me.columnkmDienstlich = MyBase.Columns("kmDienstlich")
            Me.columnkmGesamt = MyBase.Columns("kmGesamt")
            Me.columnkmPrivat = MyBase.Columns("kmPrivat")
            Me.columnReiseID = MyBase.Columns("ReiseID")
            Me.columnReisender = MyBase.Columns("Reisender")
            Me.columnReisenderArt = MyBase.Columns("ReisenderArt")
            Me.columnSachbezüge = MyBase.Columns("Sachbezüge")
            Me.columnStartort = MyBase.Columns("Startort")
            Me.columnSteuerschlüssel = MyBase.Columns("Steuerschlüssel")
            Me.columnTachoanfang = MyBase.Columns("Tachoanfang")
            Me.columnTachoende = MyBase.Columns("Tachoende")
            Me.columnTätigkeitsbericht = MyBase.Columns("Tätigkeitsbericht")
            Me.columnÜbernachtung = MyBase.Columns("Übernachtung")
            Me.columnÜbernachtungOffiziell = MyBase.Columns("ÜbernachtungOffiziell")
            Me.columnVerpflegung = MyBase.Columns("Verpflegung")
            Me.columnVerpflegungDirektbesteuert = MyBase.Columns("VerpflegungDirektbesteuert")
            Me.columnVerpflegungPauschalbesteuert = MyBase.Columns("VerpflegungPauschalbesteuert")
            Me.columnVorschuss = MyBase.Columns("Vorschuss")
            Me.columnZielort = MyBase.Columns("Zielort")
            Me.columnZweck = MyBase.Columns("Zweck")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnKürzel = New Global.System.Data.DataColumn("Kürzel", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKürzel)
            Me.columnAbzüge = New Global.System.Data.DataColumn("Abzüge", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAbzüge)
            Me.columnArt = New Global.System.Data.DataColumn("Art", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnArt)
            Me.columnAuszahlungskonto = New Global.System.Data.DataColumn("Auszahlungskonto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuszahlungskonto)
            Me.columnBeginnDatum = New Global.System.Data.DataColumn("BeginnDatum", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBeginnDatum)
            Me.columnBeginnUhrzeit = New Global.System.Data.DataColumn("BeginnUhrzeit", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBeginnUhrzeit)
            Me.columnBelege = New Global.System.Data.DataColumn("Belege", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBelege)
            Me.columnBelegeDienstlich = New Global.System.Data.DataColumn("BelegeDienstlich", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBelegeDienstlich)
            Me.columnBelegnummer = New Global.System.Data.DataColumn("Belegnummer", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBelegnummer)
            Me.columnEndeDatum = New Global.System.Data.DataColumn("EndeDatum", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEndeDatum)
            Me.columnEndeUhrzeit = New Global.System.Data.DataColumn("EndeUhrzeit", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEndeUhrzeit)
            Me.columnexportiert = New Global.System.Data.DataColumn("exportiert", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnexportiert)
            Me.columnFahrzeugart = New Global.System.Data.DataColumn("Fahrzeugart", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFahrzeugart)
            Me.columnFahrzeugnutzung = New Global.System.Data.DataColumn("Fahrzeugnutzung", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFahrzeugnutzung)
            Me.columnFibuExport = New Global.System.Data.DataColumn("FibuExport", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFibuExport)
            Me.columngebucht = New Global.System.Data.DataColumn("gebucht", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngebucht)
            Me.columnGegenkonto = New Global.System.Data.DataColumn("Gegenkonto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGegenkonto)
            Me.columngeldwerterVorteil = New Global.System.Data.DataColumn("geldwerterVorteil", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngeldwerterVorteil)
            Me.columngesperrt = New Global.System.Data.DataColumn("gesperrt", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngesperrt)
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnKFZKennzeichen = New Global.System.Data.DataColumn("KFZKennzeichen", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKFZKennzeichen)
            Me.columnKilometergeld = New Global.System.Data.DataColumn("Kilometergeld", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKilometergeld)
            Me.columnKilometergeldOffiziell = New Global.System.Data.DataColumn("KilometergeldOffiziell", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKilometergeldOffiziell)
            Me.columnkmDienstlich = New Global.System.Data.DataColumn("kmDienstlich", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnkmDienstlich)
            Me.columnkmGesamt = New Global.System.Data.DataColumn("kmGesamt", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnkmGesamt)
            Me.columnkmPrivat = New Global.System.Data.DataColumn("kmPrivat", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnkmPrivat)
            Me.columnReiseID = New Global.System.Data.DataColumn("ReiseID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReiseID)
            Me.columnReisender = New Global.System.Data.DataColumn("Reisender", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReisender)
            Me.columnReisenderArt = New Global.System.Data.DataColumn("ReisenderArt", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReisenderArt)
            Me.columnSachbezüge = New Global.System.Data.DataColumn("Sachbezüge", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSachbezüge)
            Me.columnStartort = New Global.System.Data.DataColumn("Startort", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStartort)
            Me.columnSteuerschlüssel = New Global.System.Data.DataColumn("Steuerschlüssel", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSteuerschlüssel)
            Me.columnTachoanfang = New Global.System.Data.DataColumn("Tachoanfang", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTachoanfang)
            Me.columnTachoende = New Global.System.Data.DataColumn("Tachoende", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTachoende)
            Me.columnTätigkeitsbericht = New Global.System.Data.DataColumn("Tätigkeitsbericht", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTätigkeitsbericht)
            Me.columnÜbernachtung = New Global.System.Data.DataColumn("Übernachtung", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnÜbernachtung)
            Me.columnÜbernachtungOffiziell = New Global.System.Data.DataColumn("ÜbernachtungOffiziell", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnÜbernachtungOffiziell)
            Me.columnVerpflegung = New Global.System.Data.DataColumn("Verpflegung", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVerpflegung)
            Me.columnVerpflegungDirektbesteuert = New Global.System.Data.DataColumn("VerpflegungDirektbesteuert", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVerpflegungDirektbesteuert)
            Me.columnVerpflegungPauschalbesteuert = New Global.System.Data.DataColumn("VerpflegungPauschalbesteuert", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVerpflegungPauschalbesteuert)
            Me.columnVorschuss = New Global.System.Data.DataColumn("Vorschuss", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVorschuss)
            Me.columnZielort = New Global.System.Data.DataColumn("Zielort", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZielort)
            Me.columnZweck = New Global.System.Data.DataColumn("Zweck", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZweck)
            Me.columnID.AutoIncrement = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewReisenRow() As ReisenRow
            Return CType(Me.NewRow,ReisenRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ReisenRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ReisenRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.ReisenRowChangedEvent) Is Nothing) Then
                RaiseEvent ReisenRowChanged(Me, New ReisenRowChangeEvent(CType(e.Row,ReisenRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.ReisenRowChangingEvent) Is Nothing) Then
                RaiseEvent ReisenRowChanging(Me, New ReisenRowChangeEvent(CType(e.Row,ReisenRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.ReisenRowDeletedEvent) Is Nothing) Then
                RaiseEvent ReisenRowDeleted(Me, New ReisenRowChangeEvent(CType(e.Row,ReisenRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.ReisenRowDeletingEvent) Is Nothing) Then
                RaiseEvent ReisenRowDeleting(Me, New ReisenRowChangeEvent(CType(e.Row,ReisenRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveReisenRow(ByVal row As ReisenRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DataSetMonatsübersicht = New DataSetMonatsübersicht()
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
            attribute2.FixedValue = "ReisenDataTable"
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
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class ReisenRow
        Inherits Global.System.Data.DataRow
        
        Private tableReisen As ReisenDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableReisen = CType(Me.Table,ReisenDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Kürzel() As String
            Get
                Try 
                    Return CType(Me(Me.tableReisen.KürzelColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Kürzel in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.KürzelColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Abzüge() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableReisen.AbzügeColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Abzüge in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.AbzügeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Art() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableReisen.ArtColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Art in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.ArtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Auszahlungskonto() As String
            Get
                Try 
                    Return CType(Me(Me.tableReisen.AuszahlungskontoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Auszahlungskonto in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.AuszahlungskontoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BeginnDatum() As Date
            Get
                Try 
                    Return CType(Me(Me.tableReisen.BeginnDatumColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte BeginnDatum in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.BeginnDatumColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BeginnUhrzeit() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableReisen.BeginnUhrzeitColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte BeginnUhrzeit in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.BeginnUhrzeitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Belege() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableReisen.BelegeColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Belege in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.BelegeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BelegeDienstlich() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableReisen.BelegeDienstlichColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte BelegeDienstlich in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.BelegeDienstlichColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Belegnummer() As String
            Get
                Try 
                    Return CType(Me(Me.tableReisen.BelegnummerColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Belegnummer in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.BelegnummerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EndeDatum() As Date
            Get
                Try 
                    Return CType(Me(Me.tableReisen.EndeDatumColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte EndeDatum in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.EndeDatumColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EndeUhrzeit() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableReisen.EndeUhrzeitColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte EndeUhrzeit in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.EndeUhrzeitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property exportiert() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableReisen.exportiertColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte exportiert in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.exportiertColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Fahrzeugart() As String
            Get
                Try 
                    Return CType(Me(Me.tableReisen.FahrzeugartColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Fahrzeugart in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.FahrzeugartColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Fahrzeugnutzung() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableReisen.FahrzeugnutzungColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Fahrzeugnutzung in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.FahrzeugnutzungColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FibuExport() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableReisen.FibuExportColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte FibuExport in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.FibuExportColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property gebucht() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableReisen.gebuchtColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte gebucht in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.gebuchtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Gegenkonto() As String
            Get
                Try 
                    Return CType(Me(Me.tableReisen.GegenkontoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Gegenkonto in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.GegenkontoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property geldwerterVorteil() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableReisen.geldwerterVorteilColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte geldwerterVorteil in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.geldwerterVorteilColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property gesperrt() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableReisen.gesperrtColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte gesperrt in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.gesperrtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableReisen.IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte ID in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property KFZKennzeichen() As String
            Get
                Try 
                    Return CType(Me(Me.tableReisen.KFZKennzeichenColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte KFZKennzeichen in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.KFZKennzeichenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Kilometergeld() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableReisen.KilometergeldColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Kilometergeld in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.KilometergeldColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property KilometergeldOffiziell() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableReisen.KilometergeldOffiziellColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte KilometergeldOffiziell in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.KilometergeldOffiziellColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property kmDienstlich() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableReisen.kmDienstlichColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte kmDienstlich in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.kmDienstlichColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property kmGesamt() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableReisen.kmGesamtColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte kmGesamt in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.kmGesamtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property kmPrivat() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableReisen.kmPrivatColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte kmPrivat in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.kmPrivatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ReiseID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableReisen.ReiseIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte ReiseID in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.ReiseIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Reisender() As String
            Get
                Try 
                    Return CType(Me(Me.tableReisen.ReisenderColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Reisender in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.ReisenderColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ReisenderArt() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableReisen.ReisenderArtColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte ReisenderArt in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.ReisenderArtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sachbezüge() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableReisen.SachbezügeColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Sachbezüge in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.SachbezügeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Startort() As String
            Get
                Try 
                    Return CType(Me(Me.tableReisen.StartortColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Startort in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.StartortColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Steuerschlüssel() As String
            Get
                Try 
                    Return CType(Me(Me.tableReisen.SteuerschlüsselColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Steuerschlüssel in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.SteuerschlüsselColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Tachoanfang() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableReisen.TachoanfangColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Tachoanfang in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.TachoanfangColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Tachoende() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableReisen.TachoendeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Tachoende in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.TachoendeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Tätigkeitsbericht() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableReisen.TätigkeitsberichtColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Tätigkeitsbericht in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.TätigkeitsberichtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Übernachtung() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableReisen.ÜbernachtungColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Übernachtung in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.ÜbernachtungColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ÜbernachtungOffiziell() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableReisen.ÜbernachtungOffiziellColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte ÜbernachtungOffiziell in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.ÜbernachtungOffiziellColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Verpflegung() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableReisen.VerpflegungColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Verpflegung in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.VerpflegungColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VerpflegungDirektbesteuert() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableReisen.VerpflegungDirektbesteuertColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte VerpflegungDirektbesteuert in Tabelle Reisen ist DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.VerpflegungDirektbesteuertColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VerpflegungPauschalbesteuert() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableReisen.VerpflegungPauschalbesteuertColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte VerpflegungPauschalbesteuert in Tabelle Reisen ist DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.VerpflegungPauschalbesteuertColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Vorschuss() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableReisen.VorschussColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Vorschuss in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.VorschussColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Zielort() As String
            Get
                Try 
                    Return CType(Me(Me.tableReisen.ZielortColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Zielort in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.ZielortColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Zweck() As String
            Get
                Try 
                    Return CType(Me(Me.tableReisen.ZweckColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Zweck in Tabelle Reisen ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReisen.ZweckColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsKürzelNull() As Boolean
            Return Me.IsNull(Me.tableReisen.KürzelColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetKürzelNull()
            Me(Me.tableReisen.KürzelColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAbzügeNull() As Boolean
            Return Me.IsNull(Me.tableReisen.AbzügeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAbzügeNull()
            Me(Me.tableReisen.AbzügeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsArtNull() As Boolean
            Return Me.IsNull(Me.tableReisen.ArtColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetArtNull()
            Me(Me.tableReisen.ArtColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAuszahlungskontoNull() As Boolean
            Return Me.IsNull(Me.tableReisen.AuszahlungskontoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAuszahlungskontoNull()
            Me(Me.tableReisen.AuszahlungskontoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBeginnDatumNull() As Boolean
            Return Me.IsNull(Me.tableReisen.BeginnDatumColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBeginnDatumNull()
            Me(Me.tableReisen.BeginnDatumColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBeginnUhrzeitNull() As Boolean
            Return Me.IsNull(Me.tableReisen.BeginnUhrzeitColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBeginnUhrzeitNull()
            Me(Me.tableReisen.BeginnUhrzeitColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBelegeNull() As Boolean
            Return Me.IsNull(Me.tableReisen.BelegeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBelegeNull()
            Me(Me.tableReisen.BelegeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBelegeDienstlichNull() As Boolean
            Return Me.IsNull(Me.tableReisen.BelegeDienstlichColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBelegeDienstlichNull()
            Me(Me.tableReisen.BelegeDienstlichColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBelegnummerNull() As Boolean
            Return Me.IsNull(Me.tableReisen.BelegnummerColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBelegnummerNull()
            Me(Me.tableReisen.BelegnummerColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEndeDatumNull() As Boolean
            Return Me.IsNull(Me.tableReisen.EndeDatumColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEndeDatumNull()
            Me(Me.tableReisen.EndeDatumColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEndeUhrzeitNull() As Boolean
            Return Me.IsNull(Me.tableReisen.EndeUhrzeitColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEndeUhrzeitNull()
            Me(Me.tableReisen.EndeUhrzeitColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsexportiertNull() As Boolean
            Return Me.IsNull(Me.tableReisen.exportiertColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetexportiertNull()
            Me(Me.tableReisen.exportiertColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFahrzeugartNull() As Boolean
            Return Me.IsNull(Me.tableReisen.FahrzeugartColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFahrzeugartNull()
            Me(Me.tableReisen.FahrzeugartColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFahrzeugnutzungNull() As Boolean
            Return Me.IsNull(Me.tableReisen.FahrzeugnutzungColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFahrzeugnutzungNull()
            Me(Me.tableReisen.FahrzeugnutzungColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFibuExportNull() As Boolean
            Return Me.IsNull(Me.tableReisen.FibuExportColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFibuExportNull()
            Me(Me.tableReisen.FibuExportColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsgebuchtNull() As Boolean
            Return Me.IsNull(Me.tableReisen.gebuchtColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetgebuchtNull()
            Me(Me.tableReisen.gebuchtColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGegenkontoNull() As Boolean
            Return Me.IsNull(Me.tableReisen.GegenkontoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGegenkontoNull()
            Me(Me.tableReisen.GegenkontoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsgeldwerterVorteilNull() As Boolean
            Return Me.IsNull(Me.tableReisen.geldwerterVorteilColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetgeldwerterVorteilNull()
            Me(Me.tableReisen.geldwerterVorteilColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsgesperrtNull() As Boolean
            Return Me.IsNull(Me.tableReisen.gesperrtColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetgesperrtNull()
            Me(Me.tableReisen.gesperrtColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDNull() As Boolean
            Return Me.IsNull(Me.tableReisen.IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDNull()
            Me(Me.tableReisen.IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsKFZKennzeichenNull() As Boolean
            Return Me.IsNull(Me.tableReisen.KFZKennzeichenColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetKFZKennzeichenNull()
            Me(Me.tableReisen.KFZKennzeichenColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsKilometergeldNull() As Boolean
            Return Me.IsNull(Me.tableReisen.KilometergeldColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetKilometergeldNull()
            Me(Me.tableReisen.KilometergeldColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsKilometergeldOffiziellNull() As Boolean
            Return Me.IsNull(Me.tableReisen.KilometergeldOffiziellColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetKilometergeldOffiziellNull()
            Me(Me.tableReisen.KilometergeldOffiziellColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IskmDienstlichNull() As Boolean
            Return Me.IsNull(Me.tableReisen.kmDienstlichColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetkmDienstlichNull()
            Me(Me.tableReisen.kmDienstlichColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IskmGesamtNull() As Boolean
            Return Me.IsNull(Me.tableReisen.kmGesamtColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetkmGesamtNull()
            Me(Me.tableReisen.kmGesamtColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IskmPrivatNull() As Boolean
            Return Me.IsNull(Me.tableReisen.kmPrivatColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetkmPrivatNull()
            Me(Me.tableReisen.kmPrivatColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsReiseIDNull() As Boolean
            Return Me.IsNull(Me.tableReisen.ReiseIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetReiseIDNull()
            Me(Me.tableReisen.ReiseIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsReisenderNull() As Boolean
            Return Me.IsNull(Me.tableReisen.ReisenderColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetReisenderNull()
            Me(Me.tableReisen.ReisenderColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsReisenderArtNull() As Boolean
            Return Me.IsNull(Me.tableReisen.ReisenderArtColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetReisenderArtNull()
            Me(Me.tableReisen.ReisenderArtColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSachbezügeNull() As Boolean
            Return Me.IsNull(Me.tableReisen.SachbezügeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSachbezügeNull()
            Me(Me.tableReisen.SachbezügeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsStartortNull() As Boolean
            Return Me.IsNull(Me.tableReisen.StartortColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetStartortNull()
            Me(Me.tableReisen.StartortColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSteuerschlüsselNull() As Boolean
            Return Me.IsNull(Me.tableReisen.SteuerschlüsselColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSteuerschlüsselNull()
            Me(Me.tableReisen.SteuerschlüsselColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTachoanfangNull() As Boolean
            Return Me.IsNull(Me.tableReisen.TachoanfangColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTachoanfangNull()
            Me(Me.tableReisen.TachoanfangColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTachoendeNull() As Boolean
            Return Me.IsNull(Me.tableReisen.TachoendeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTachoendeNull()
            Me(Me.tableReisen.TachoendeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTätigkeitsberichtNull() As Boolean
            Return Me.IsNull(Me.tableReisen.TätigkeitsberichtColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTätigkeitsberichtNull()
            Me(Me.tableReisen.TätigkeitsberichtColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsÜbernachtungNull() As Boolean
            Return Me.IsNull(Me.tableReisen.ÜbernachtungColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetÜbernachtungNull()
            Me(Me.tableReisen.ÜbernachtungColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsÜbernachtungOffiziellNull() As Boolean
            Return Me.IsNull(Me.tableReisen.ÜbernachtungOffiziellColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetÜbernachtungOffiziellNull()
            Me(Me.tableReisen.ÜbernachtungOffiziellColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVerpflegungNull() As Boolean
            Return Me.IsNull(Me.tableReisen.VerpflegungColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVerpflegungNull()
            Me(Me.tableReisen.VerpflegungColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVerpflegungDirektbesteuertNull() As Boolean
            Return Me.IsNull(Me.tableReisen.VerpflegungDirektbesteuertColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVerpflegungDirektbesteuertNull()
            Me(Me.tableReisen.VerpflegungDirektbesteuertColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVerpflegungPauschalbesteuertNull() As Boolean
            Return Me.IsNull(Me.tableReisen.VerpflegungPauschalbesteuertColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVerpflegungPauschalbesteuertNull()
            Me(Me.tableReisen.VerpflegungPauschalbesteuertColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVorschussNull() As Boolean
            Return Me.IsNull(Me.tableReisen.VorschussColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVorschussNull()
            Me(Me.tableReisen.VorschussColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsZielortNull() As Boolean
            Return Me.IsNull(Me.tableReisen.ZielortColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetZielortNull()
            Me(Me.tableReisen.ZielortColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsZweckNull() As Boolean
            Return Me.IsNull(Me.tableReisen.ZweckColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetZweckNull()
            Me(Me.tableReisen.ZweckColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class ReisenRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As ReisenRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As ReisenRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As ReisenRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
