Partial Public Class ds
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RptBandDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnRptID As Global.System.Data.DataColumn
        
        Private columnRptLevelId As Global.System.Data.DataColumn
        
        Private columnRptBandId As Global.System.Data.DataColumn
        
        Private columnDomainID As Global.System.Data.DataColumn
        
        Private columnRptBandCap As Global.System.Data.DataColumn
        
        Private columnRptBandNm As Global.System.Data.DataColumn
        
        Private columnAutoFillDn As Global.System.Data.DataColumn
        
        Private columnHeaderStyle As Global.System.Data.DataColumn
        
        Private columnRow_Count As Global.System.Data.DataColumn
        
        Private columnBndVisible As Global.System.Data.DataColumn
        
        Private columnBndMinWidth As Global.System.Data.DataColumn
        
        Private columnBndWidth As Global.System.Data.DataColumn
        
        Private columnBndFixed As Global.System.Data.DataColumn
        
        Private columnBndOrder As Global.System.Data.DataColumn
        
        Private columnBndOwnCols As Global.System.Data.DataColumn
        
        Public Event RptBandRowChanging As RptBandRowChangeEventHandler
        
        Public Event RptBandRowChanged As RptBandRowChangeEventHandler
        
        Public Event RptBandRowDeleting As RptBandRowChangeEventHandler
        
        Public Event RptBandRowDeleted As RptBandRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByRptIDRptLevelIdRptBandIdDomainID(ByVal RptID As String, ByVal RptLevelId As String, ByVal RptBandId As Long, ByVal DomainID As Long) As RptBandRow
            Return CType(Me.Rows.Find(New Object() {RptID, RptLevelId, RptBandId, DomainID}),RptBandRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RptBandDataTable = CType(MyBase.Clone,RptBandDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RptBandDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnRptID = MyBase.Columns("RptID")
            Me.columnRptLevelId = MyBase.Columns("RptLevelId")
            Me.columnRptBandId = MyBase.Columns("RptBandId")
            Me.columnDomainID = MyBase.Columns("DomainID")
            Me.columnRptBandCap = MyBase.Columns("RptBandCap")
            Me.columnRptBandNm = MyBase.Columns("RptBandNm")
            Me.columnAutoFillDn = MyBase.Columns("AutoFillDn")
            Me.columnHeaderStyle = MyBase.Columns("HeaderStyle")
            Me.columnRow_Count = MyBase.Columns("Row_Count")
            Me.columnBndVisible = MyBase.Columns("BndVisible")
            Me.columnBndMinWidth = MyBase.Columns("BndMinWidth")
            Me.columnBndWidth = MyBase.Columns("BndWidth")
            Me.columnBndFixed = MyBase.Columns("BndFixed")
            Me.columnBndOrder = MyBase.Columns("BndOrder")
            Me.columnBndOwnCols = MyBase.Columns("BndOwnCols")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnRptID = New Global.System.Data.DataColumn("RptID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRptID)
            Me.columnRptLevelId = New Global.System.Data.DataColumn("RptLevelId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRptLevelId)
            Me.columnRptBandId = New Global.System.Data.DataColumn("RptBandId", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRptBandId)
            Me.columnDomainID = New Global.System.Data.DataColumn("DomainID", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDomainID)
            Me.columnRptBandCap = New Global.System.Data.DataColumn("RptBandCap", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRptBandCap)
            Me.columnRptBandNm = New Global.System.Data.DataColumn("RptBandNm", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRptBandNm)
            Me.columnAutoFillDn = New Global.System.Data.DataColumn("AutoFillDn", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAutoFillDn)
            Me.columnHeaderStyle = New Global.System.Data.DataColumn("HeaderStyle", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHeaderStyle)
            Me.columnRow_Count = New Global.System.Data.DataColumn("Row_Count", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRow_Count)
            Me.columnBndVisible = New Global.System.Data.DataColumn("BndVisible", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBndVisible)
            Me.columnBndMinWidth = New Global.System.Data.DataColumn("BndMinWidth", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBndMinWidth)
            Me.columnBndWidth = New Global.System.Data.DataColumn("BndWidth", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBndWidth)
            Me.columnBndFixed = New Global.System.Data.DataColumn("BndFixed", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBndFixed)
            Me.columnBndOrder = New Global.System.Data.DataColumn("BndOrder", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBndOrder)
            Me.columnBndOwnCols = New Global.System.Data.DataColumn("BndOwnCols", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBndOwnCols)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("RptBandKey1", New Global.System.Data.DataColumn() {Me.columnRptID, Me.columnRptLevelId, Me.columnRptBandId, Me.columnDomainID}, true))
            Me.columnRptID.AllowDBNull = false
            Me.columnRptLevelId.AllowDBNull = false
            Me.columnRptBandId.AllowDBNull = false
            Me.columnDomainID.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewRptBandRow() As RptBandRow
            Return CType(Me.NewRow,RptBandRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RptBandRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RptBandRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.RptBandRowChangedEvent) Is Nothing) Then
                RaiseEvent RptBandRowChanged(Me, New RptBandRowChangeEvent(CType(e.Row,RptBandRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.RptBandRowChangingEvent) Is Nothing) Then
                RaiseEvent RptBandRowChanging(Me, New RptBandRowChangeEvent(CType(e.Row,RptBandRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.RptBandRowDeletedEvent) Is Nothing) Then
                RaiseEvent RptBandRowDeleted(Me, New RptBandRowChangeEvent(CType(e.Row,RptBandRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.RptBandRowDeletingEvent) Is Nothing) Then
                RaiseEvent RptBandRowDeleting(Me, New RptBandRowChangeEvent(CType(e.Row,RptBandRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveRptBandRow(ByVal row As RptBandRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As ds = New ds
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "RptBandDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class RptParaDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnRptID As Global.System.Data.DataColumn
        
        Private columnParaName As Global.System.Data.DataColumn
        
        Private columnParaQry As Global.System.Data.DataColumn
        
        Private columnIsActive As Global.System.Data.DataColumn
        
        Private columnDomainID As Global.System.Data.DataColumn
        
        Private columnParaType As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "RptPara"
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
        Public ReadOnly Property ParaNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnParaName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ParaQryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnParaQry
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IsActiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIsActive
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DomainIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDomainID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ParaTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnParaType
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As RptParaRow
            Get
                Return CType(Me.Rows(index),RptParaRow)
            End Get
        End Property
        
        Public Event RptParaRowChanging As RptParaRowChangeEventHandler
        
        Public Event RptParaRowChanged As RptParaRowChangeEventHandler
        
        Public Event RptParaRowDeleting As RptParaRowChangeEventHandler
        
        Public Event RptParaRowDeleted As RptParaRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddRptParaRow(ByVal row As RptParaRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddRptParaRow(ByVal RptID As String, ByVal ParaName As String, ByVal ParaQry As Long, ByVal IsActive As Boolean, ByVal DomainID As Long, ByVal ParaType As String) As RptParaRow
            Dim rowRptParaRow As RptParaRow = CType(Me.NewRow,RptParaRow)
            Dim columnValuesArray() As Object = New Object() {RptID, ParaName, ParaQry, IsActive, DomainID, ParaType}
            rowRptParaRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRptParaRow)
            Return rowRptParaRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByRptIDParaNameDomainID(ByVal RptID As String, ByVal ParaName As String, ByVal DomainID As Long) As RptParaRow
            Return CType(Me.Rows.Find(New Object() {RptID, ParaName, DomainID}),RptParaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RptParaDataTable = CType(MyBase.Clone,RptParaDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RptParaDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnRptID = MyBase.Columns("RptID")
            Me.columnParaName = MyBase.Columns("ParaName")
            Me.columnParaQry = MyBase.Columns("ParaQry")
            Me.columnIsActive = MyBase.Columns("IsActive")
            Me.columnDomainID = MyBase.Columns("DomainID")
            Me.columnParaType = MyBase.Columns("ParaType")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnRptID = New Global.System.Data.DataColumn("RptID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRptID)
            Me.columnParaName = New Global.System.Data.DataColumn("ParaName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnParaName)
            Me.columnParaQry = New Global.System.Data.DataColumn("ParaQry", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnParaQry)
            Me.columnIsActive = New Global.System.Data.DataColumn("IsActive", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIsActive)
            Me.columnDomainID = New Global.System.Data.DataColumn("DomainID", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDomainID)
            Me.columnParaType = New Global.System.Data.DataColumn("ParaType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnParaType)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Parameter", New Global.System.Data.DataColumn() {Me.columnRptID, Me.columnParaName, Me.columnDomainID}, true))
            Me.columnRptID.AllowDBNull = false
            Me.columnParaName.AllowDBNull = false
            Me.columnDomainID.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewRptParaRow() As RptParaRow
            Return CType(Me.NewRow,RptParaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RptParaRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RptParaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.RptParaRowChangedEvent) Is Nothing) Then
                RaiseEvent RptParaRowChanged(Me, New RptParaRowChangeEvent(CType(e.Row,RptParaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.RptParaRowChangingEvent) Is Nothing) Then
                RaiseEvent RptParaRowChanging(Me, New RptParaRowChangeEvent(CType(e.Row,RptParaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.RptParaRowDeletedEvent) Is Nothing) Then
                RaiseEvent RptParaRowDeleted(Me, New RptParaRowChangeEvent(CType(e.Row,RptParaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.RptParaRowDeletingEvent) Is Nothing) Then
                RaiseEvent RptParaRowDeleting(Me, New RptParaRowChangeEvent(CType(e.Row,RptParaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveRptParaRow(ByVal row As RptParaRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As ds = New ds
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "RptParaDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class RptCommentsDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "RptComments"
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
        Public ReadOnly Property CommentsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnComments
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IsActiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIsActive
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CommentOrderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCommentOrder
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RptCommIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRptCommID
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As RptCommentsRow
            Get
                Return CType(Me.Rows(index),RptCommentsRow)
            End Get
        End Property
        
        Public Event RptCommentsRowChanging As RptCommentsRowChangeEventHandler
        
        Public Event RptCommentsRowChanged As RptCommentsRowChangeEventHandler
        
        Public Event RptCommentsRowDeleting As RptCommentsRowChangeEventHandler
        
        Public Event RptCommentsRowDeleted As RptCommentsRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddRptCommentsRow(ByVal row As RptCommentsRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddRptCommentsRow(ByVal RptID As String, ByVal DomainID As Long, ByVal Comments As String, ByVal IsActive As Boolean, ByVal CommentOrder As Long) As RptCommentsRow
            Dim rowRptCommentsRow As RptCommentsRow = CType(Me.NewRow,RptCommentsRow)
            Dim columnValuesArray() As Object = New Object() {RptID, DomainID, Comments, IsActive, CommentOrder, Nothing}
            rowRptCommentsRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRptCommentsRow)
            Return rowRptCommentsRow
        End Function
        
    End Class
    
End Class
