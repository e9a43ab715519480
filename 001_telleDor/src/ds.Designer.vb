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
 Global.System.Xml.Serialization.XmlRootAttribute("ds"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class ds
    Inherits Global.System.Data.DataSet
    
    Private tableRptMain As RptMainDataTable
    
    Private tableRptLevel As RptLevelDataTable
    
    Private tableRptColumn As RptColumnDataTable
    
    Private tableRptBand As RptBandDataTable
    
    Private tableRptPara As RptParaDataTable
    
    Private tableRptComments As RptCommentsDataTable
    
    Private tableRptMIS_Summary As RptMIS_SummaryDataTable
    
    Private tableRptStyleConditions As RptStyleConditionsDataTable
    
    Private relationLevel As Global.System.Data.DataRelation
    
    Private relationColumns As Global.System.Data.DataRelation
    
    Private relationBand As Global.System.Data.DataRelation
    
    Private relationParameters As Global.System.Data.DataRelation
    
    Private relationComments As Global.System.Data.DataRelation
    
    Private relationMIS_Summary As Global.System.Data.DataRelation
    
    Private relationStyleConditions As Global.System.Data.DataRelation
    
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
            If (Not (ds.Tables("RptMain")) Is Nothing) Then
                MyBase.Tables.Add(New RptMainDataTable(ds.Tables("RptMain")))
            End If
            If (Not (ds.Tables("RptLevel")) Is Nothing) Then
                MyBase.Tables.Add(New RptLevelDataTable(ds.Tables("RptLevel")))
            End If
            If (Not (ds.Tables("RptColumn")) Is Nothing) Then
                MyBase.Tables.Add(New RptColumnDataTable(ds.Tables("RptColumn")))
            End If
            If (Not (ds.Tables("RptBand")) Is Nothing) Then
                MyBase.Tables.Add(New RptBandDataTable(ds.Tables("RptBand")))
            End If
            If (Not (ds.Tables("RptPara")) Is Nothing) Then
                MyBase.Tables.Add(New RptParaDataTable(ds.Tables("RptPara")))
            End If
            If (Not (ds.Tables("RptComments")) Is Nothing) Then
                MyBase.Tables.Add(New RptCommentsDataTable(ds.Tables("RptComments")))
            End If
            If (Not (ds.Tables("RptMIS_Summary")) Is Nothing) Then
                MyBase.Tables.Add(New RptMIS_SummaryDataTable(ds.Tables("RptMIS_Summary")))
            End If
            If (Not (ds.Tables("RptStyleConditions")) Is Nothing) Then
                MyBase.Tables.Add(New RptStyleConditionsDataTable(ds.Tables("RptStyleConditions")))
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
    Public ReadOnly Property RptMain() As RptMainDataTable
        Get
            Return Me.tableRptMain
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RptLevel() As RptLevelDataTable
        Get
            Return Me.tableRptLevel
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RptColumn() As RptColumnDataTable
        Get
            Return Me.tableRptColumn
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RptBand() As RptBandDataTable
        Get
            Return Me.tableRptBand
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RptPara() As RptParaDataTable
        Get
            Return Me.tableRptPara
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RptComments() As RptCommentsDataTable
        Get
            Return Me.tableRptComments
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RptMIS_Summary() As RptMIS_SummaryDataTable
        Get
            Return Me.tableRptMIS_Summary
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RptStyleConditions() As RptStyleConditionsDataTable
        Get
            Return Me.tableRptStyleConditions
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
        Dim cln As ds = CType(MyBase.Clone,ds)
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
            If (Not (ds.Tables("RptMain")) Is Nothing) Then
                MyBase.Tables.Add(New RptMainDataTable(ds.Tables("RptMain")))
            End If
            If (Not (ds.Tables("RptLevel")) Is Nothing) Then
                MyBase.Tables.Add(New RptLevelDataTable(ds.Tables("RptLevel")))
            End If
            If (Not (ds.Tables("RptColumn")) Is Nothing) Then
                MyBase.Tables.Add(New RptColumnDataTable(ds.Tables("RptColumn")))
            End If
            If (Not (ds.Tables("RptBand")) Is Nothing) Then
                MyBase.Tables.Add(New RptBandDataTable(ds.Tables("RptBand")))
            End If
            If (Not (ds.Tables("RptPara")) Is Nothing) Then
                MyBase.Tables.Add(New RptParaDataTable(ds.Tables("RptPara")))
            End If
            If (Not (ds.Tables("RptComments")) Is Nothing) Then
                MyBase.Tables.Add(New RptCommentsDataTable(ds.Tables("RptComments")))
            End If
            If (Not (ds.Tables("RptMIS_Summary")) Is Nothing) Then
                MyBase.Tables.Add(New RptMIS_SummaryDataTable(ds.Tables("RptMIS_Summary")))
            End If
            If (Not (ds.Tables("RptStyleConditions")) Is Nothing) Then
                MyBase.Tables.Add(New RptStyleConditionsDataTable(ds.Tables("RptStyleConditions")))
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
        Me.tableRptMain = CType(MyBase.Tables("RptMain"),RptMainDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRptMain) Is Nothing) Then
                Me.tableRptMain.InitVars
            End If
        End If
        Me.tableRptLevel = CType(MyBase.Tables("RptLevel"),RptLevelDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRptLevel) Is Nothing) Then
                Me.tableRptLevel.InitVars
            End If
        End If
        Me.tableRptColumn = CType(MyBase.Tables("RptColumn"),RptColumnDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRptColumn) Is Nothing) Then
                Me.tableRptColumn.InitVars
            End If
        End If
        Me.tableRptBand = CType(MyBase.Tables("RptBand"),RptBandDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRptBand) Is Nothing) Then
                Me.tableRptBand.InitVars
            End If
        End If
        Me.tableRptPara = CType(MyBase.Tables("RptPara"),RptParaDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRptPara) Is Nothing) Then
                Me.tableRptPara.InitVars
            End If
        End If
        Me.tableRptComments = CType(MyBase.Tables("RptComments"),RptCommentsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRptComments) Is Nothing) Then
                Me.tableRptComments.InitVars
            End If
        End If
        Me.tableRptMIS_Summary = CType(MyBase.Tables("RptMIS_Summary"),RptMIS_SummaryDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRptMIS_Summary) Is Nothing) Then
                Me.tableRptMIS_Summary.InitVars
            End If
        End If
        Me.tableRptStyleConditions = CType(MyBase.Tables("RptStyleConditions"),RptStyleConditionsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRptStyleConditions) Is Nothing) Then
                Me.tableRptStyleConditions.InitVars
            End If
        End If
        Me.relationLevel = Me.Relations("Level")
        Me.relationColumns = Me.Relations("Columns")
        Me.relationBand = Me.Relations("Band")
        Me.relationParameters = Me.Relations("Parameters")
        Me.relationComments = Me.Relations("Comments")
        Me.relationMIS_Summary = Me.Relations("MIS_Summary")
        Me.relationStyleConditions = Me.Relations("StyleConditions")
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "ds"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/ds.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableRptMain = New RptMainDataTable()
        MyBase.Tables.Add(Me.tableRptMain)
        Me.tableRptLevel = New RptLevelDataTable()
        MyBase.Tables.Add(Me.tableRptLevel)
        Me.tableRptColumn = New RptColumnDataTable()
        MyBase.Tables.Add(Me.tableRptColumn)
        Me.tableRptBand = New RptBandDataTable()
        MyBase.Tables.Add(Me.tableRptBand)
        Me.tableRptPara = New RptParaDataTable()
        MyBase.Tables.Add(Me.tableRptPara)
        Me.tableRptComments = New RptCommentsDataTable()
        MyBase.Tables.Add(Me.tableRptComments)
        Me.tableRptMIS_Summary = New RptMIS_SummaryDataTable()
        MyBase.Tables.Add(Me.tableRptMIS_Summary)
        Me.tableRptStyleConditions = New RptStyleConditionsDataTable()
        MyBase.Tables.Add(Me.tableRptStyleConditions)
        Dim fkc As Global.System.Data.ForeignKeyConstraint
        fkc = New Global.System.Data.ForeignKeyConstraint("Level", New Global.System.Data.DataColumn() {Me.tableRptMain.RptIDColumn, Me.tableRptMain.DomainIDColumn}, New Global.System.Data.DataColumn() {Me.tableRptLevel.RptIDColumn, Me.tableRptLevel.DomainIDColumn})
        Me.tableRptLevel.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("Columns", New Global.System.Data.DataColumn() {Me.tableRptLevel.RptIDColumn, Me.tableRptLevel.RptLevelIdColumn, Me.tableRptLevel.DomainIDColumn}, New Global.System.Data.DataColumn() {Me.tableRptColumn.RptIdColumn, Me.tableRptColumn.RptLevelIdColumn, Me.tableRptColumn.DomainIDColumn})
        Me.tableRptColumn.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("Band", New Global.System.Data.DataColumn() {Me.tableRptLevel.RptIDColumn, Me.tableRptLevel.RptLevelIdColumn, Me.tableRptLevel.DomainIDColumn}, New Global.System.Data.DataColumn() {Me.tableRptBand.RptIDColumn, Me.tableRptBand.RptLevelIdColumn, Me.tableRptBand.DomainIDColumn})
        Me.tableRptBand.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("Parameters", New Global.System.Data.DataColumn() {Me.tableRptMain.RptIDColumn, Me.tableRptMain.DomainIDColumn}, New Global.System.Data.DataColumn() {Me.tableRptPara.RptIDColumn, Me.tableRptPara.DomainIDColumn})
        Me.tableRptPara.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("Comments", New Global.System.Data.DataColumn() {Me.tableRptMain.RptIDColumn, Me.tableRptMain.DomainIDColumn}, New Global.System.Data.DataColumn() {Me.tableRptComments.RptIDColumn, Me.tableRptComments.DomainIDColumn})
        Me.tableRptComments.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("MIS_Summary", New Global.System.Data.DataColumn() {Me.tableRptMain.RptIDColumn, Me.tableRptMain.DomainIDColumn}, New Global.System.Data.DataColumn() {Me.tableRptMIS_Summary.RptIDColumn, Me.tableRptMIS_Summary.DomainIDColumn})
        Me.tableRptMIS_Summary.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("StyleConditions", New Global.System.Data.DataColumn() {Me.tableRptColumn.RptIdColumn, Me.tableRptColumn.RptLevelIdColumn, Me.tableRptColumn.RptColIdColumn, Me.tableRptColumn.DomainIDColumn}, New Global.System.Data.DataColumn() {Me.tableRptStyleConditions.RptIdColumn, Me.tableRptStyleConditions.RptLevelIdColumn, Me.tableRptStyleConditions.RptColIdColumn, Me.tableRptStyleConditions.DomainIDColumn})
        Me.tableRptStyleConditions.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        Me.relationLevel = New Global.System.Data.DataRelation("Level", New Global.System.Data.DataColumn() {Me.tableRptMain.RptIDColumn, Me.tableRptMain.DomainIDColumn}, New Global.System.Data.DataColumn() {Me.tableRptLevel.RptIDColumn, Me.tableRptLevel.DomainIDColumn}, False)
        Me.Relations.Add(Me.relationLevel)
        Me.relationColumns = New Global.System.Data.DataRelation("Columns", New Global.System.Data.DataColumn() {Me.tableRptLevel.RptIDColumn, Me.tableRptLevel.RptLevelIdColumn, Me.tableRptLevel.DomainIDColumn}, New Global.System.Data.DataColumn() {Me.tableRptColumn.RptIdColumn, Me.tableRptColumn.RptLevelIdColumn, Me.tableRptColumn.DomainIDColumn}, False)
        Me.Relations.Add(Me.relationColumns)
        Me.relationBand = New Global.System.Data.DataRelation("Band", New Global.System.Data.DataColumn() {Me.tableRptLevel.RptIDColumn, Me.tableRptLevel.RptLevelIdColumn, Me.tableRptLevel.DomainIDColumn}, New Global.System.Data.DataColumn() {Me.tableRptBand.RptIDColumn, Me.tableRptBand.RptLevelIdColumn, Me.tableRptBand.DomainIDColumn}, False)
        Me.Relations.Add(Me.relationBand)
        Me.relationParameters = New Global.System.Data.DataRelation("Parameters", New Global.System.Data.DataColumn() {Me.tableRptMain.RptIDColumn, Me.tableRptMain.DomainIDColumn}, New Global.System.Data.DataColumn() {Me.tableRptPara.RptIDColumn, Me.tableRptPara.DomainIDColumn}, False)
        Me.Relations.Add(Me.relationParameters)
        Me.relationComments = New Global.System.Data.DataRelation("Comments", New Global.System.Data.DataColumn() {Me.tableRptMain.RptIDColumn, Me.tableRptMain.DomainIDColumn}, New Global.System.Data.DataColumn() {Me.tableRptComments.RptIDColumn, Me.tableRptComments.DomainIDColumn}, False)
        Me.Relations.Add(Me.relationComments)
        Me.relationMIS_Summary = New Global.System.Data.DataRelation("MIS_Summary", New Global.System.Data.DataColumn() {Me.tableRptMain.RptIDColumn, Me.tableRptMain.DomainIDColumn}, New Global.System.Data.DataColumn() {Me.tableRptMIS_Summary.RptIDColumn, Me.tableRptMIS_Summary.DomainIDColumn}, False)
        Me.Relations.Add(Me.relationMIS_Summary)
        Me.relationStyleConditions = New Global.System.Data.DataRelation("StyleConditions", New Global.System.Data.DataColumn() {Me.tableRptColumn.RptIdColumn, Me.tableRptColumn.RptLevelIdColumn, Me.tableRptColumn.RptColIdColumn, Me.tableRptColumn.DomainIDColumn}, New Global.System.Data.DataColumn() {Me.tableRptStyleConditions.RptIdColumn, Me.tableRptStyleConditions.RptLevelIdColumn, Me.tableRptStyleConditions.RptColIdColumn, Me.tableRptStyleConditions.DomainIDColumn}, False)
        Me.Relations.Add(Me.relationStyleConditions)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRptMain() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRptLevel() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRptColumn() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRptBand() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRptPara() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRptComments() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRptMIS_Summary() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRptStyleConditions() As Boolean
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
        Dim ds As ds = New ds()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class RptMainDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnRptID As Global.System.Data.DataColumn
        
        Private columnDomainID As Global.System.Data.DataColumn
        
        Private columnRptHead As Global.System.Data.DataColumn
        
        Private columnRptGroup As Global.System.Data.DataColumn
        
        Private columnRptType As Global.System.Data.DataColumn
        
        Private columnAppName As Global.System.Data.DataColumn
        
        Private columnDateRange As Global.System.Data.DataColumn
        
        Private columnRptPath As Global.System.Data.DataColumn
        
        Private columnExcelChk As Global.System.Data.DataColumn
        
        Private columnRptGroupID As Global.System.Data.DataColumn
        
        Private columnIsPublic As Global.System.Data.DataColumn
        
        Private columnOwner As Global.System.Data.DataColumn
        
        Public Event RptMainRowChanging As RptMainRowChangeEventHandler
        
        Public Event RptMainRowChanged As RptMainRowChangeEventHandler
        
        Public Event RptMainRowDeleting As RptMainRowChangeEventHandler
        
        Public Event RptMainRowDeleted As RptMainRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "RptMain"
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
        Public ReadOnly Property RptIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRptID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DomainIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDomainID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RptHeadColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRptHead
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RptGroupColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRptGroup
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RptTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRptType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AppNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAppName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DateRangeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDateRange
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RptPathColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRptPath
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ExcelChkColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExcelChk
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RptGroupIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRptGroupID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IsPublicColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIsPublic
            End Get
        End Property
    End Class
    
End Class
