Option Strict Off
Option Explicit On

Partial Public Class ds
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RptMainDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        '''<summary>
        '''Gets the column that holds data for the property 'Owner'.
        '''</summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OwnerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOwner
            End Get
        End Property
        
        '''<summary>
        '''Gets the number of rows in this Data Table.
        '''</summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        '''<summary>
        '''Returns the Data Row held in at the index given in the sole member.
        '''</summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As RptMainRow
            Get
                Return CType(Me.Rows(index),RptMainRow)
            End Get
        End Property
        
        '''<summary>
        '''Adds the given Data Row to this Data Table.
        '''</summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub AddRptMainRow(ByVal row As RptMainRow)
            Me.Rows.Add(row)
        End Sub
        
        '''<summary>
        '''Creates and adds a Data Row to this Data Table with the given values.
        '''</summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function AddRptMainRow( _
                    ByVal RptID As String,  _
                    ByVal DomainID As Long,  _
                    ByVal RptHead As String,  _
                    ByVal RptGroup As String,  _
                    ByVal RptType As Byte,  _
                    ByVal AppName As String,  _
                    ByVal DateRange As Boolean,  _
                    ByVal RptPath As String,  _
                    ByVal ExcelChk As Boolean,  _
                    ByVal RptGroupID As String,  _
                    ByVal IsPublic As Boolean,  _
                    ByVal Owner As Long) As RptMainRow
            Dim rowRptMainRow As RptMainRow = CType(Me.NewRow,RptMainRow)
            Dim columnValuesArray() As Object = New Object() {RptID, DomainID, RptHead, RptGroup, RptType, AppName, DateRange, RptPath, ExcelChk, RptGroupID, IsPublic, Owner}
            rowRptMainRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRptMainRow)
            Return rowRptMainRow
        End Function
        
        '''<summary>
        '''Return a Data Row with the primary key value that is passed in.
        '''</summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByRptIDDomainID(ByVal RptID As String, ByVal DomainID As Long) As RptMainRow
            Return CType(Me.Rows.Find(New Object() {RptID, DomainID}),RptMainRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RptMainDataTable = CType(MyBase.Clone,RptMainDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RptMainDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnRptID = Me.Columns("RptID")
            Me.columnDomainID = Me.Columns("DomainID")
            Me.columnRptHead = Me.Columns("RptHead")
            Me.columnRptGroup = Me.Columns("RptGroup")
            Me.columnRptType = Me.Columns("RptType")
            Me.columnAppName = Me.Columns("AppName")
            Me.columnDateRange = Me.Columns("DateRange")
            Me.columnRptPath = Me.Columns("RptPath")
            Me.columnExcelChk = Me.Columns("ExcelChk")
            Me.columnRptGroupID = Me.Columns("RptGroupID")
            Me.columnIsPublic = Me.Columns("IsPublic")
            Me.columnOwner = Me.Columns("Owner")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnRptID = New Global.System.Data.DataColumn("RptID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnRptID)
            Me.columnDomainID = New Global.System.Data.DataColumn("DomainID", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnDomainID)
            Me.columnRptHead = New Global.System.Data.DataColumn("RptHead", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnRptHead)
            Me.columnRptGroup = New Global.System.Data.DataColumn("RptGroup", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnRptGroup)
            Me.columnRptType = New Global.System.Data.DataColumn("RptType", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnRptType)
            Me.columnAppName = New Global.System.Data.DataColumn("AppName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnAppName)
            Me.columnDateRange = New Global.System.Data.DataColumn("DateRange", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnDateRange)
            Me.columnRptPath = New Global.System.Data.DataColumn("RptPath", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnRptPath)
            Me.columnExcelChk = New Global.System.Data.DataColumn("ExcelChk", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnExcelChk)
            Me.columnRptGroupID = New Global.System.Data.DataColumn("RptGroupID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnRptGroupID)
            Me.columnIsPublic = New Global.System.Data.DataColumn("IsPublic", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnIsPublic)
            Me.columnOwner = New Global.System.Data.DataColumn("Owner", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnOwner)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("RptMainKey1", New Global.System.Data.DataColumn() {Me.columnRptID, Me.columnDomainID}, true))
            Me.columnRptID.AllowDBNull = false
            Me.columnDomainID.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewRptMainRow() As RptMainRow
            Return CType(Me.NewRow,RptMainRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RptMainRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RptMainRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.RptMainRowChangedEvent) Is Nothing) Then
                RaiseEvent RptMainRowChanged(Me, New RptMainRowChangeEvent(CType(e.Row,RptMainRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.RptMainRowChangingEvent) Is Nothing) Then
                RaiseEvent RptMainRowChanging(Me, New RptMainRowChangeEvent(CType(e.Row,RptMainRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.RptMainRowDeletedEvent) Is Nothing) Then
                RaiseEvent RptMainRowDeleted(Me, New RptMainRowChangeEvent(CType(e.Row,RptMainRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.RptMainRowDeletingEvent) Is Nothing) Then
                RaiseEvent RptMainRowDeleting(Me, New RptMainRowChangeEvent(CType(e.Row,RptMainRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveRptMainRow(ByVal row As RptMainRow)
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
            attribute2.FixedValue = "RptMainDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class RptLevelDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnRptID As Global.System.Data.DataColumn
        
        Private columnRptLevelId As Global.System.Data.DataColumn
        
        Private columnDomainID As Global.System.Data.DataColumn
        
        Private columnRptLevelNm As Global.System.Data.DataColumn
        
        Private columnLevelHead As Global.System.Data.DataColumn
        
        Private columnQueryID As Global.System.Data.DataColumn
        
        Private columnParentLevelId As Global.System.Data.DataColumn
        
        Private columnParentKeys As Global.System.Data.DataColumn
        
        Private columnChildKeys As Global.System.Data.DataColumn
        
        Private columnViewType As Global.System.Data.DataColumn
        
        Private columnBorderStyle As Global.System.Data.DataColumn
        
        Private columnGrFtrShMod As Global.System.Data.DataColumn
        
        Private columnGrpPnlText As Global.System.Data.DataColumn
        
        Private columnDetailTab As Global.System.Data.DataColumn
        
        Private columnCardCaptionFormat As Global.System.Data.DataColumn
        
        Private columnBandPanel As Global.System.Data.DataColumn
        
        Private columnBandPanelBackground As Global.System.Data.DataColumn
        
        Private columnColumnFilterButton As Global.System.Data.DataColumn
        
        Private columnColumnFilterButtonActive As Global.System.Data.DataColumn
        
        Private columnDetailTip As Global.System.Data.DataColumn
        
        Private columnEmpty As Global.System.Data.DataColumn
        
        Private columnEvenRow As Global.System.Data.DataColumn
        
        Private columnFilterCloseButton As Global.System.Data.DataColumn
        
        Private columnFilterPanel As Global.System.Data.DataColumn
        
        Private columnFixedLine As Global.System.Data.DataColumn
        
        Private columnFocusedCell As Global.System.Data.DataColumn
        
        Private columnFocusedRow As Global.System.Data.DataColumn
        
        Private columnFooterPanel As Global.System.Data.DataColumn
        
        Private columnGroupButton As Global.System.Data.DataColumn
        
        Private columnGroupFooter As Global.System.Data.DataColumn
        
        Private columnGroupPanel As Global.System.Data.DataColumn
        
        Private columnGroupRow As Global.System.Data.DataColumn
        
        Private columnHeaderPanel As Global.System.Data.DataColumn
        
        Private columnHeaderPanelBackground As Global.System.Data.DataColumn
        
        Private columnHideSelectionRow As Global.System.Data.DataColumn
        
        Private columnHorzLine As Global.System.Data.DataColumn
        
        Private columnOddRow As Global.System.Data.DataColumn
        
        Private columnPreview As Global.System.Data.DataColumn
        
        Private columnRow As Global.System.Data.DataColumn
        
        Private columnRowSeparator As Global.System.Data.DataColumn
        
        Private columnSelectedRow As Global.System.Data.DataColumn
        
        Private columnVertLine As Global.System.Data.DataColumn
        
        Private columnCardBorder As Global.System.Data.DataColumn
        
        Private columnCardButton As Global.System.Data.DataColumn
        
        Private columnCardCaption As Global.System.Data.DataColumn
        
        Private columnEmptySpace As Global.System.Data.DataColumn
        
        Private columnFieldCaption As Global.System.Data.DataColumn
        
        Private columnFieldValue As Global.System.Data.DataColumn
        
        Private columnFocusedCardCaption As Global.System.Data.DataColumn
        
        Private columnSeparatorLine As Global.System.Data.DataColumn
        
        Private columnIsTopRows As Global.System.Data.DataColumn
        
        Private columnTopColumnId As Global.System.Data.DataColumn
        
        Private columnTopRows As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "RptLevel"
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
        Public ReadOnly Property RptLevelIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRptLevelId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DomainIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDomainID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RptLevelNmColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRptLevelNm
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LevelHeadColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLevelHead
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QueryIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQueryID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ParentLevelIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnParentLevelId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ParentKeysColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnParentKeys
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ChildKeysColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnChildKeys
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ViewTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnViewType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BorderStyleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBorderStyle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GrFtrShModColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGrFtrShMod
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GrpPnlTextColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGrpPnlText
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DetailTabColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDetailTab
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CardCaptionFormatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCardCaptionFormat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BandPanelColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBandPanel
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BandPanelBackgroundColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBandPanelBackground
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ColumnFilterButtonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumnFilterButton
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ColumnFilterButtonActiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumnFilterButtonActive
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DetailTipColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDetailTip
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EmptyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmpty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EvenRowColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEvenRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FilterCloseButtonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFilterCloseButton
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FilterPanelColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFilterPanel
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FixedLineColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFixedLine
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FocusedCellColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFocusedCell
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FocusedRowColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFocusedRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FooterPanelColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFooterPanel
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GroupButtonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGroupButton
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GroupFooterColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGroupFooter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GroupPanelColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGroupPanel
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GroupRowColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGroupRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property HeaderPanelColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHeaderPanel
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property HeaderPanelBackgroundColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHeaderPanelBackground
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property HideSelectionRowColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHideSelectionRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property HorzLineColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHorzLine
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OddRowColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOddRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PreviewColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPreview
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RowColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RowSeparatorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRowSeparator
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SelectedRowColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSelectedRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VertLineColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVertLine
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CardBorderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCardBorder
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CardButtonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCardButton
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CardCaptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCardCaption
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EmptySpaceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmptySpace
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FieldCaptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFieldCaption
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FieldValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFieldValue
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FocusedCardCaptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFocusedCardCaption
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SeparatorLineColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSeparatorLine
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IsTopRowsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIsTopRows
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TopColumnIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTopColumnId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TopRowsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTopRows
            End Get
        End Property
        
        '''<summary>
        '''Gets the number of rows in this Data Table.
        '''</summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        '''<summary>
        '''Returns the Data Row held in at the index given in the sole member.
        '''</summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As RptLevelRow
            Get
                Return CType(Me.Rows(index),RptLevelRow)
            End Get
        End Property
        
        '''<summary>
        '''Event raised when a Data Row is changing.
        '''</summary>
        Public Event RptLevelRowChanging As RptLevelRowChangeEventHandler
        
        '''<summary>
        '''Event raised when a Data Row has been changed.
        '''</summary>
        Public Event RptLevelRowChanged As RptLevelRowChangeEventHandler
        
        '''<summary>
        '''Event raised when a Data Row is being deleted.
        '''</summary>
        Public Event RptLevelRowDeleting As RptLevelRowChangeEventHandler
        
        '''<summary>
        '''Event raised when a Data Row has been deleted.
        '''</summary>
        Public Event RptLevelRowDeleted As RptLevelRowChangeEventHandler
        
        '''<summary>
        '''Adds the given Data Row to this Data Table.
        '''</summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub AddRptLevelRow(ByVal row As RptLevelRow)
            Me.Rows.Add(row)
        End Sub
        
    End Class
    
End Class
