Option Strict Off
Option Explicit On

Partial Public Class ds
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RptStyleConditionsDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Public Event RptStyleConditionsRowDeleting As RptStyleConditionsRowChangeEventHandler
        
        Public Event RptStyleConditionsRowDeleted As RptStyleConditionsRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddRptStyleConditionsRow(ByVal row As RptStyleConditionsRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddRptStyleConditionsRow( _
                    ByVal RptId As String,  _
                    ByVal RptColId As Long,  _
                    ByVal StyleId As Long,  _
                    ByVal DomainID As Long,  _
                    ByVal Condition As String,  _
                    ByVal Value1 As Long,  _
                    ByVal Value2 As Long,  _
                    ByVal IsCell As Boolean,  _
                    ByVal IsGrandTotalCell As Boolean,  _
                    ByVal IsTotalCell As Boolean,  _
                    ByVal IsCustomTotalCell As Boolean,  _
                    ByVal BackColor As String,  _
                    ByVal ForeColor As String,  _
                    ByVal RptLevelId As String) As RptStyleConditionsRow
            Dim rowRptStyleConditionsRow As RptStyleConditionsRow = CType(Me.NewRow,RptStyleConditionsRow)
            Dim columnValuesArray() As Object = New Object() {RptId, RptColId, StyleId, DomainID, Condition, Value1, Value2, IsCell, IsGrandTotalCell, IsTotalCell, IsCustomTotalCell, BackColor, ForeColor, RptLevelId}
            rowRptStyleConditionsRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRptStyleConditionsRow)
            Return rowRptStyleConditionsRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByRptIdRptColIdStyleIdDomainIDRptLevelId(ByVal RptId As String, ByVal RptColId As Long, ByVal StyleId As Long, ByVal DomainID As Long, ByVal RptLevelId As String) As RptStyleConditionsRow
            Return CType(Me.Rows.Find(New Object() {RptId, RptColId, StyleId, DomainID, RptLevelId}),RptStyleConditionsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RptStyleConditionsDataTable = CType(MyBase.Clone,RptStyleConditionsDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RptStyleConditionsDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnRptId = MyBase.Columns("RptId")
            Me.columnRptColId = MyBase.Columns("RptColId")
            Me.columnStyleId = MyBase.Columns("StyleId")
            Me.columnDomainID = MyBase.Columns("DomainID")
            Me.columnCondition = MyBase.Columns("Condition")
            Me.columnValue1 = MyBase.Columns("Value1")
            Me.columnValue2 = MyBase.Columns("Value2")
            Me.columnIsCell = MyBase.Columns("IsCell")
            Me.columnIsGrandTotalCell = MyBase.Columns("IsGrandTotalCell")
            Me.columnIsTotalCell = MyBase.Columns("IsTotalCell")
            Me.columnIsCustomTotalCell = MyBase.Columns("IsCustomTotalCell")
            Me.columnBackColor = MyBase.Columns("BackColor")
            Me.columnForeColor = MyBase.Columns("ForeColor")
            Me.columnRptLevelId = MyBase.Columns("RptLevelId")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnRptId = New Global.System.Data.DataColumn("RptId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRptId)
            Me.columnRptColId = New Global.System.Data.DataColumn("RptColId", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRptColId)
            Me.columnStyleId = New Global.System.Data.DataColumn("StyleId", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStyleId)
            Me.columnDomainID = New Global.System.Data.DataColumn("DomainID", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDomainID)
            Me.columnCondition = New Global.System.Data.DataColumn("Condition", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCondition)
            Me.columnValue1 = New Global.System.Data.DataColumn("Value1", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValue1)
            Me.columnValue2 = New Global.System.Data.DataColumn("Value2", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValue2)
            Me.columnIsCell = New Global.System.Data.DataColumn("IsCell", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIsCell)
            Me.columnIsGrandTotalCell = New Global.System.Data.DataColumn("IsGrandTotalCell", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIsGrandTotalCell)
            Me.columnIsTotalCell = New Global.System.Data.DataColumn("IsTotalCell", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIsTotalCell)
            Me.columnIsCustomTotalCell = New Global.System.Data.DataColumn("IsCustomTotalCell", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIsCustomTotalCell)
            Me.columnBackColor = New Global.System.Data.DataColumn("BackColor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBackColor)
            Me.columnForeColor = New Global.System.Data.DataColumn("ForeColor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnForeColor)
            Me.columnRptLevelId = New Global.System.Data.DataColumn("RptLevelId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRptLevelId)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("RptStyleConditionsKey1", New Global.System.Data.DataColumn() {Me.columnRptId, Me.columnRptColId, Me.columnStyleId, Me.columnDomainID, Me.columnRptLevelId}, true))
            Me.columnRptId.AllowDBNull = false
            Me.columnRptColId.AllowDBNull = false
            Me.columnStyleId.AllowDBNull = false
            Me.columnStyleId.DefaultValue = CType(1,Long)
            Me.columnDomainID.AllowDBNull = false
            Me.columnRptLevelId.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewRptStyleConditionsRow() As RptStyleConditionsRow
            Return CType(Me.NewRow,RptStyleConditionsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RptStyleConditionsRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RptStyleConditionsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.RptStyleConditionsRowChangedEvent) Is Nothing) Then
                RaiseEvent RptStyleConditionsRowChanged(Me, New RptStyleConditionsRowChangeEvent(CType(e.Row,RptStyleConditionsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.RptStyleConditionsRowChangingEvent) Is Nothing) Then
                RaiseEvent RptStyleConditionsRowChanging(Me, New RptStyleConditionsRowChangeEvent(CType(e.Row,RptStyleConditionsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.RptStyleConditionsRowDeletedEvent) Is Nothing) Then
                RaiseEvent RptStyleConditionsRowDeleted(Me, New RptStyleConditionsRowChangeEvent(CType(e.Row,RptStyleConditionsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.RptStyleConditionsRowDeletingEvent) Is Nothing) Then
                RaiseEvent RptStyleConditionsRowDeleting(Me, New RptStyleConditionsRowChangeEvent(CType(e.Row,RptStyleConditionsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveRptStyleConditionsRow(ByVal row As RptStyleConditionsRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As ds = New ds()
            xs.Add(ds.GetSchemaSerializable)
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
            attribute2.FixedValue = "RptStyleConditionsDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RptMainRow
        Inherits Global.System.Data.DataRow
        
        Private tableRptMain As RptMainDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRptMain = CType(Me.Table,RptMainDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RptID() As String
            Get
                Return CType(Me(Me.tableRptMain.RptIDColumn),String)
            End Get
            Set
                Me(Me.tableRptMain.RptIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DomainID() As Long
            Get
                Return CType(Me(Me.tableRptMain.DomainIDColumn),Long)
            End Get
            Set
                Me(Me.tableRptMain.DomainIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RptHead() As String
            Get
                Try 
                    Return CType(Me(Me.tableRptMain.RptHeadColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RptHead' in table 'RptMain' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptMain.RptHeadColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RptGroup() As String
            Get
                Try 
                    Return CType(Me(Me.tableRptMain.RptGroupColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RptGroup' in table 'RptMain' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptMain.RptGroupColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RptType() As Byte
            Get
                Try 
                    Return CType(Me(Me.tableRptMain.RptTypeColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RptType' in table 'RptMain' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptMain.RptTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AppName() As String
            Get
                Try 
                    Return CType(Me(Me.tableRptMain.AppNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AppName' in table 'RptMain' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptMain.AppNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DateRange() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableRptMain.DateRangeColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DateRange' in table 'RptMain' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptMain.DateRangeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RptPath() As String
            Get
                Try 
                    Return CType(Me(Me.tableRptMain.RptPathColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RptPath' in table 'RptMain' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptMain.RptPathColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ExcelChk() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableRptMain.ExcelChkColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ExcelChk' in table 'RptMain' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptMain.ExcelChkColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RptGroupID() As String
            Get
                Try 
                    Return CType(Me(Me.tableRptMain.RptGroupIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RptGroupID' in table 'RptMain' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptMain.RptGroupIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IsPublic() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableRptMain.IsPublicColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IsPublic' in table 'RptMain' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptMain.IsPublicColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Owner() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptMain.OwnerColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Owner' in table 'RptMain' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptMain.OwnerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRptHeadNull() As Boolean
            Return Me.IsNull(Me.tableRptMain.RptHeadColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRptHeadNull()
            Me(Me.tableRptMain.RptHeadColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRptGroupNull() As Boolean
            Return Me.IsNull(Me.tableRptMain.RptGroupColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRptGroupNull()
            Me(Me.tableRptMain.RptGroupColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRptTypeNull() As Boolean
            Return Me.IsNull(Me.tableRptMain.RptTypeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRptTypeNull()
            Me(Me.tableRptMain.RptTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAppNameNull() As Boolean
            Return Me.IsNull(Me.tableRptMain.AppNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAppNameNull()
            Me(Me.tableRptMain.AppNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDateRangeNull() As Boolean
            Return Me.IsNull(Me.tableRptMain.DateRangeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDateRangeNull()
            Me(Me.tableRptMain.DateRangeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRptPathNull() As Boolean
            Return Me.IsNull(Me.tableRptMain.RptPathColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRptPathNull()
            Me(Me.tableRptMain.RptPathColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsExcelChkNull() As Boolean
            Return Me.IsNull(Me.tableRptMain.ExcelChkColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetExcelChkNull()
            Me(Me.tableRptMain.ExcelChkColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRptGroupIDNull() As Boolean
            Return Me.IsNull(Me.tableRptMain.RptGroupIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRptGroupIDNull()
            Me(Me.tableRptMain.RptGroupIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIsPublicNull() As Boolean
            Return Me.IsNull(Me.tableRptMain.IsPublicColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIsPublicNull()
            Me(Me.tableRptMain.IsPublicColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOwnerNull() As Boolean
            Return Me.IsNull(Me.tableRptMain.OwnerColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOwnerNull()
            Me(Me.tableRptMain.OwnerColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetRptMIS_SummaryRows() As RptMIS_SummaryRow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("MIS_Summary")),RptMIS_SummaryRow())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetRptCommentsRows() As RptCommentsRow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("Comments")),RptCommentsRow())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetRptParaRows() As RptParaRow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("Parameters")),RptParaRow())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetRptLevelRows() As RptLevelRow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("Level")),RptLevelRow())
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class RptLevelRow
        Inherits Global.System.Data.DataRow
        
        Private tableRptLevel As RptLevelDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRptLevel = CType(Me.Table,RptLevelDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RptID() As String
            Get
                Return CType(Me(Me.tableRptLevel.RptIDColumn),String)
            End Get
            Set
                Me(Me.tableRptLevel.RptIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RptLevelId() As String
            Get
                Return CType(Me(Me.tableRptLevel.RptLevelIdColumn),String)
            End Get
            Set
                Me(Me.tableRptLevel.RptLevelIdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DomainID() As Long
            Get
                Return CType(Me(Me.tableRptLevel.DomainIDColumn),Long)
            End Get
            Set
                Me(Me.tableRptLevel.DomainIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RptLevelNm() As String
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.RptLevelNmColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RptLevelNm' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.RptLevelNmColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LevelHead() As String
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.LevelHeadColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LevelHead' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.LevelHeadColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QueryID() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.QueryIDColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'QueryID' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.QueryIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ParentLevelId() As String
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.ParentLevelIdColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ParentLevelId' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.ParentLevelIdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ParentKeys() As String
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.ParentKeysColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ParentKeys' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.ParentKeysColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ChildKeys() As String
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.ChildKeysColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ChildKeys' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.ChildKeysColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
