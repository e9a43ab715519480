Partial Public Class ds
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RptLevelDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function AddRptLevelRow(ByVal RptID As String, ByVal RptLevelId As String, ByVal DomainID As Long, ByVal RptLevelNm As String, ByVal LevelHead As String, ByVal QueryID As Long, ByVal ParentLevelId As String, ByVal ParentKeys As String, ByVal ChildKeys As String, ByVal ViewType As Long, ByVal BorderStyle As Long, ByVal GrFtrShMod As Long, ByVal GrpPnlText As String, ByVal DetailTab As Boolean, ByVal CardCaptionFormat As String, ByVal BandPanel As Long, ByVal BandPanelBackground As Long, ByVal ColumnFilterButton As Long, ByVal ColumnFilterButtonActive As Long, ByVal DetailTip As Long, ByVal Empty As Long, ByVal EvenRow As Long, ByVal FilterCloseButton As Long, ByVal FilterPanel As Long, ByVal FixedLine As Long, ByVal FocusedCell As Long, ByVal FocusedRow As Long, ByVal FooterPanel As Long, ByVal GroupButton As Long, ByVal GroupFooter As Long, ByVal GroupPanel As Long, ByVal GroupRow As Long, ByVal HeaderPanel As Long, ByVal HeaderPanelBackground As Long, ByVal HideSelectionRow As Long, ByVal HorzLine As Long, ByVal OddRow As Long, ByVal Preview As Long, ByVal Row As Long, ByVal RowSeparator As Long, ByVal SelectedRow As Long, ByVal VertLine As Long, ByVal CardBorder As Long, ByVal CardButton As Long, ByVal CardCaption As Long, ByVal EmptySpace As Long, ByVal FieldCaption As Long, ByVal FieldValue As Long, ByVal FocusedCardCaption As Long, ByVal SeparatorLine As Long, ByVal IsTopRows As Boolean, ByVal TopColumnId As Long, ByVal TopRows As Long) As RptLevelRow
            Dim rowRptLevelRow As RptLevelRow = CType(Me.NewRow,RptLevelRow)
            Dim columnValuesArray() As Object = New Object() {RptID, RptLevelId, DomainID, RptLevelNm, LevelHead, QueryID, ParentLevelId, ParentKeys, ChildKeys, ViewType, BorderStyle, GrFtrShMod, GrpPnlText, DetailTab, CardCaptionFormat, BandPanel, BandPanelBackground, ColumnFilterButton, ColumnFilterButtonActive, DetailTip, Empty, EvenRow, FilterCloseButton, FilterPanel, FixedLine, FocusedCell, FocusedRow, FooterPanel, GroupButton, GroupFooter, GroupPanel, GroupRow, HeaderPanel, HeaderPanelBackground, HideSelectionRow, HorzLine, OddRow, Preview, Row, RowSeparator, SelectedRow, VertLine, CardBorder, CardButton, CardCaption, EmptySpace, FieldCaption, FieldValue, FocusedCardCaption, SeparatorLine, IsTopRows, TopColumnId, TopRows}
            rowRptLevelRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRptLevelRow)
            Return rowRptLevelRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByRptIDRptLevelIdDomainID(ByVal RptID As String, ByVal RptLevelId As String, ByVal DomainID As Long) As RptLevelRow
            Return CType(Me.Rows.Find(New Object() {RptID, RptLevelId, DomainID}),RptLevelRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RptLevelDataTable = CType(MyBase.Clone,RptLevelDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RptLevelDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnRptID = MyBase.Columns("RptID")
            Me.columnRptLevelId = MyBase.Columns("RptLevelId")
            Me.columnDomainID = MyBase.Columns("DomainID")
            Me.columnRptLevelNm = MyBase.Columns("RptLevelNm")
            Me.columnLevelHead = MyBase.Columns("LevelHead")
            Me.columnQueryID = MyBase.Columns("QueryID")
            Me.columnParentLevelId = MyBase.Columns("ParentLevelId")
            Me.columnParentKeys = MyBase.Columns("ParentKeys")
            Me.columnChildKeys = MyBase.Columns("ChildKeys")
            Me.columnViewType = MyBase.Columns("ViewType")
            Me.columnBorderStyle = MyBase.Columns("BorderStyle")
            Me.columnGrFtrShMod = MyBase.Columns("GrFtrShMod")
            Me.columnGrpPnlText = MyBase.Columns("GrpPnlText")
            Me.columnDetailTab = MyBase.Columns("DetailTab")
            Me.columnCardCaptionFormat = MyBase.Columns("CardCaptionFormat")
            Me.columnBandPanel = MyBase.Columns("BandPanel")
            Me.columnBandPanelBackground = MyBase.Columns("BandPanelBackground")
            Me.columnColumnFilterButton = MyBase.Columns("ColumnFilterButton")
            Me.columnColumnFilterButtonActive = MyBase.Columns("ColumnFilterButtonActive")
            Me.columnDetailTip = MyBase.Columns("DetailTip")
            Me.columnEmpty = MyBase.Columns("Empty")
            Me.columnEvenRow = MyBase.Columns("EvenRow")
            Me.columnFilterCloseButton = MyBase.Columns("FilterCloseButton")
            Me.columnFilterPanel = MyBase.Columns("FilterPanel")
            Me.columnFixedLine = MyBase.Columns("FixedLine")
            Me.columnFocusedCell = MyBase.Columns("FocusedCell")
            Me.columnFocusedRow = MyBase.Columns("FocusedRow")
            Me.columnFooterPanel = MyBase.Columns("FooterPanel")
            Me.columnGroupButton = MyBase.Columns("GroupButton")
            Me.columnGroupFooter = MyBase.Columns("GroupFooter")
            Me.columnGroupPanel = MyBase.Columns("GroupPanel")
            Me.columnGroupRow = MyBase.Columns("GroupRow")
            Me.columnHeaderPanel = MyBase.Columns("HeaderPanel")
            Me.columnHeaderPanelBackground = MyBase.Columns("HeaderPanelBackground")
            Me.columnHideSelectionRow = MyBase.Columns("HideSelectionRow")
            Me.columnHorzLine = MyBase.Columns("HorzLine")
            Me.columnOddRow = MyBase.Columns("OddRow")
            Me.columnPreview = MyBase.Columns("Preview")
            Me.columnRow = MyBase.Columns("Row")
            Me.columnRowSeparator = MyBase.Columns("RowSeparator")
            Me.columnSelectedRow = MyBase.Columns("SelectedRow")
            Me.columnVertLine = MyBase.Columns("VertLine")
            Me.columnCardBorder = MyBase.Columns("CardBorder")
            Me.columnCardButton = MyBase.Columns("CardButton")
            Me.columnCardCaption = MyBase.Columns("CardCaption")
            Me.columnEmptySpace = MyBase.Columns("EmptySpace")
            Me.columnFieldCaption = MyBase.Columns("FieldCaption")
            Me.columnFieldValue = MyBase.Columns("FieldValue")
            Me.columnFocusedCardCaption = MyBase.Columns("FocusedCardCaption")
            Me.columnSeparatorLine = MyBase.Columns("SeparatorLine")
            Me.columnIsTopRows = MyBase.Columns("IsTopRows")
            Me.columnTopColumnId = MyBase.Columns("TopColumnId")
            Me.columnTopRows = MyBase.Columns("TopRows")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnRptID = New Global.System.Data.DataColumn("RptID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRptID)
            Me.columnRptLevelId = New Global.System.Data.DataColumn("RptLevelId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRptLevelId)
            Me.columnDomainID = New Global.System.Data.DataColumn("DomainID", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDomainID)
            Me.columnRptLevelNm = New Global.System.Data.DataColumn("RptLevelNm", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRptLevelNm)
            Me.columnLevelHead = New Global.System.Data.DataColumn("LevelHead", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLevelHead)
            Me.columnQueryID = New Global.System.Data.DataColumn("QueryID", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQueryID)
            Me.columnParentLevelId = New Global.System.Data.DataColumn("ParentLevelId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnParentLevelId)
            Me.columnParentKeys = New Global.System.Data.DataColumn("ParentKeys", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnParentKeys)
            Me.columnChildKeys = New Global.System.Data.DataColumn("ChildKeys", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnChildKeys)
            Me.columnViewType = New Global.System.Data.DataColumn("ViewType", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnViewType)
            Me.columnBorderStyle = New Global.System.Data.DataColumn("BorderStyle", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBorderStyle)
            Me.columnGrFtrShMod = New Global.System.Data.DataColumn("GrFtrShMod", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGrFtrShMod)
            Me.columnGrpPnlText = New Global.System.Data.DataColumn("GrpPnlText", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGrpPnlText)
            Me.columnDetailTab = New Global.System.Data.DataColumn("DetailTab", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDetailTab)
            Me.columnCardCaptionFormat = New Global.System.Data.DataColumn("CardCaptionFormat", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCardCaptionFormat)
            Me.columnBandPanel = New Global.System.Data.DataColumn("BandPanel", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBandPanel)
            Me.columnBandPanelBackground = New Global.System.Data.DataColumn("BandPanelBackground", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBandPanelBackground)
            Me.columnColumnFilterButton = New Global.System.Data.DataColumn("ColumnFilterButton", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumnFilterButton)
            Me.columnColumnFilterButtonActive = New Global.System.Data.DataColumn("ColumnFilterButtonActive", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumnFilterButtonActive)
            Me.columnDetailTip = New Global.System.Data.DataColumn("DetailTip", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDetailTip)
            Me.columnEmpty = New Global.System.Data.DataColumn("Empty", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEmpty)
            Me.columnEvenRow = New Global.System.Data.DataColumn("EvenRow", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEvenRow)
            Me.columnFilterCloseButton = New Global.System.Data.DataColumn("FilterCloseButton", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFilterCloseButton)
            Me.columnFilterPanel = New Global.System.Data.DataColumn("FilterPanel", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFilterPanel)
            Me.columnFixedLine = New Global.System.Data.DataColumn("FixedLine", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFixedLine)
            Me.columnFocusedCell = New Global.System.Data.DataColumn("FocusedCell", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFocusedCell)
            Me.columnFocusedRow = New Global.System.Data.DataColumn("FocusedRow", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFocusedRow)
            Me.columnFooterPanel = New Global.System.Data.DataColumn("FooterPanel", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFooterPanel)
            Me.columnGroupButton = New Global.System.Data.DataColumn("GroupButton", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGroupButton)
            Me.columnGroupFooter = New Global.System.Data.DataColumn("GroupFooter", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGroupFooter)
            Me.columnGroupPanel = New Global.System.Data.DataColumn("GroupPanel", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGroupPanel)
            Me.columnGroupRow = New Global.System.Data.DataColumn("GroupRow", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGroupRow)
            Me.columnHeaderPanel = New Global.System.Data.DataColumn("HeaderPanel", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHeaderPanel)
            Me.columnHeaderPanelBackground = New Global.System.Data.DataColumn("HeaderPanelBackground", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHeaderPanelBackground)
            Me.columnHideSelectionRow = New Global.System.Data.DataColumn("HideSelectionRow", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHideSelectionRow)
            Me.columnHorzLine = New Global.System.Data.DataColumn("HorzLine", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHorzLine)
            Me.columnOddRow = New Global.System.Data.DataColumn("OddRow", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOddRow)
            Me.columnPreview = New Global.System.Data.DataColumn("Preview", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPreview)
            Me.columnRow = New Global.System.Data.DataColumn("Row", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRow)
            Me.columnRowSeparator = New Global.System.Data.DataColumn("RowSeparator", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRowSeparator)
            Me.columnSelectedRow = New Global.System.Data.DataColumn("SelectedRow", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSelectedRow)
            Me.columnVertLine = New Global.System.Data.DataColumn("VertLine", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVertLine)
            Me.columnCardBorder = New Global.System.Data.DataColumn("CardBorder", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCardBorder)
            Me.columnCardButton = New Global.System.Data.DataColumn("CardButton", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCardButton)
            Me.columnCardCaption = New Global.System.Data.DataColumn("CardCaption", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCardCaption)
            Me.columnEmptySpace = New Global.System.Data.DataColumn("EmptySpace", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEmptySpace)
            Me.columnFieldCaption = New Global.System.Data.DataColumn("FieldCaption", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFieldCaption)
            Me.columnFieldValue = New Global.System.Data.DataColumn("FieldValue", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFieldValue)
            Me.columnFocusedCardCaption = New Global.System.Data.DataColumn("FocusedCardCaption", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFocusedCardCaption)
            Me.columnSeparatorLine = New Global.System.Data.DataColumn("SeparatorLine", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSeparatorLine)
            Me.columnIsTopRows = New Global.System.Data.DataColumn("IsTopRows", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIsTopRows)
            Me.columnTopColumnId = New Global.System.Data.DataColumn("TopColumnId", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTopColumnId)
            Me.columnTopRows = New Global.System.Data.DataColumn("TopRows", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTopRows)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("RptLevelKey1", New Global.System.Data.DataColumn() {Me.columnRptID, Me.columnRptLevelId, Me.columnDomainID}, true))
            Me.columnRptID.AllowDBNull = false
            Me.columnRptLevelId.AllowDBNull = false
            Me.columnDomainID.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewRptLevelRow() As RptLevelRow
            Return CType(Me.NewRow,RptLevelRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RptLevelRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RptLevelRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.RptLevelRowChangedEvent) Is Nothing) Then
                RaiseEvent RptLevelRowChanged(Me, New RptLevelRowChangeEvent(CType(e.Row,RptLevelRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.RptLevelRowChangingEvent) Is Nothing) Then
                RaiseEvent RptLevelRowChanging(Me, New RptLevelRowChangeEvent(CType(e.Row,RptLevelRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.RptLevelRowDeletedEvent) Is Nothing) Then
                RaiseEvent RptLevelRowDeleted(Me, New RptLevelRowChangeEvent(CType(e.Row,RptLevelRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.RptLevelRowDeletingEvent) Is Nothing) Then
                RaiseEvent RptLevelRowDeleting(Me, New RptLevelRowChangeEvent(CType(e.Row,RptLevelRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveRptLevelRow(ByVal row As RptLevelRow)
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
            attribute2.FixedValue = "RptLevelDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>Represents the strongly named DataTable class.</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class RptColumnDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnRptId As Global.System.Data.DataColumn
        
        Private columnRptLevelId As Global.System.Data.DataColumn
        
        Private columnRptBandId As Global.System.Data.DataColumn
        
        Private columnRptColId As Global.System.Data.DataColumn
        
        Private columnDomainID As Global.System.Data.DataColumn
        
        Private columnColName As Global.System.Data.DataColumn
        
        Private columnColCaption As Global.System.Data.DataColumn
        
        Private columnAutoFilldn As Global.System.Data.DataColumn
        
        Private columnBestFit As Global.System.Data.DataColumn
        
        Private columnFieldName As Global.System.Data.DataColumn
        
        Private columnColumnType As Global.System.Data.DataColumn
        
        Private columnDisplayFmt As Global.System.Data.DataColumn
        
        Private columnHeaderStyle As Global.System.Data.DataColumn
        
        Private columnImageAlign As Global.System.Data.DataColumn
        
        Private columnImgIndex As Global.System.Data.DataColumn
        
        Private columnminwidth As Global.System.Data.DataColumn
        
        Private columnrCount As Global.System.Data.DataColumn
        
        Private columnShowBtnMod As Global.System.Data.DataColumn
        
        Private columnsortorder As Global.System.Data.DataColumn
        
        Private columnstyle As Global.System.Data.DataColumn
        
        Private columnsmyfieldnm As Global.System.Data.DataColumn
        
        Private columnsmydisplayfmt As Global.System.Data.DataColumn
        
        Private columnSmytype As Global.System.Data.DataColumn
        
        Private columncolvisible As Global.System.Data.DataColumn
        
        Private columnwidth As Global.System.Data.DataColumn
        
        Private columncolorder As Global.System.Data.DataColumn
        
        Private columnGrpFieldNm As Global.System.Data.DataColumn
        
        Private columnGrpDisplayFmt As Global.System.Data.DataColumn
        
        Private columnGrpSmyType As Global.System.Data.DataColumn
        
        Private columnBandRowId As Global.System.Data.DataColumn
        
        Private columnGroupIndex As Global.System.Data.DataColumn
        
        Private columnIsEditable As Global.System.Data.DataColumn
        
        Private columncolfixed As Global.System.Data.DataColumn
        
        Private columnIsPivot As Global.System.Data.DataColumn
        
        Private columnPivotArea As Global.System.Data.DataColumn
        
        Private columnSummaryCatg As Global.System.Data.DataColumn
        
        Private columnSummaryType As Global.System.Data.DataColumn
        
        Private columnSummaryVariationType As Global.System.Data.DataColumn
        
        Private columnGroupInterval As Global.System.Data.DataColumn
        
        Private columnIsDefault As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "RptColumn"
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
        Public ReadOnly Property RptIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRptId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RptLevelIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRptLevelId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RptBandIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRptBandId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RptColIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRptColId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DomainIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDomainID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ColNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ColCaptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColCaption
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AutoFilldnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAutoFilldn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BestFitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBestFit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FieldNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFieldName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ColumnTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumnType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DisplayFmtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplayFmt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property HeaderStyleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHeaderStyle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImageAlignColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImageAlign
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImgIndexColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgIndex
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property minwidthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnminwidth
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property rCountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrCount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ShowBtnModColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShowBtnMod
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property sortorderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsortorder
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property styleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstyle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property smyfieldnmColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsmyfieldnm
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property smydisplayfmtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsmydisplayfmt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SmytypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSmytype
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property colvisibleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncolvisible
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property widthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnwidth
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property colorderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncolorder
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GrpFieldNmColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGrpFieldNm
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GrpDisplayFmtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGrpDisplayFmt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GrpSmyTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGrpSmyType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BandRowIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBandRowId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GroupIndexColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGroupIndex
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IsEditableColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIsEditable
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property colfixedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncolfixed
            End Get
        End Property
        
    End Class
    
End Class
