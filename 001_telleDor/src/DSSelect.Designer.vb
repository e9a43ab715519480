Partial Public Class ds
    Inherits Global.System.Data.DataSet

    Partial Public Class RptColumnDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IsPivotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIsPivot
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property PivotAreaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPivotArea
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property SummaryCatgColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSummaryCatg
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property SummaryTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSummaryType
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property SummaryVariationTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSummaryVariationType
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property GroupIntervalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGroupInterval
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IsDefaultColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIsDefault
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        <Global.System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Default ReadOnly Property Item(ByVal index As Integer) As RptColumnRow
            Get
                Return CType(Me.Rows(index), RptColumnRow)
            End Get
        End Property

        Public Event RptColumnRowChanging As RptColumnRowChangeEventHandler

        Public Event RptColumnRowChanged As RptColumnRowChangeEventHandler

        Public Event RptColumnRowDeleting As RptColumnRowChangeEventHandler

        Public Event RptColumnRowDeleted As RptColumnRowChangeEventHandler

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Sub AddRptColumnRow(ByVal row As RptColumnRow)
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Function AddRptColumnRow(ByVal RptId As String, ByVal RptLevelId As String, ByVal RptBandId As Long, ByVal RptColId As Long, ByVal DomainID As Long, ByVal ColName As String, ByVal ColCaption As String, ByVal AutoFilldn As Boolean, ByVal BestFit As Boolean, ByVal FieldName As String, ByVal ColumnType As String, ByVal DisplayFmt As String, ByVal HeaderStyle As Long, ByVal ImageAlign As Long, ByVal ImgIndex As Long, ByVal minwidth As Long, ByVal rCount As Long, ByVal ShowBtnMod As Long, ByVal sortorder As String, ByVal style As Long, ByVal smyfieldnm As String, ByVal smydisplayfmt As String, ByVal Smytype As String, ByVal colvisible As Boolean, ByVal width As Long, ByVal colorder As Long, ByVal GrpFieldNm As String, ByVal GrpDisplayFmt As String, ByVal GrpSmyType As String, ByVal BandRowId As Long, ByVal GroupIndex As Long, ByVal IsEditable As Boolean, ByVal colfixed As Long, ByVal IsPivot As Boolean, ByVal PivotArea As Long, ByVal SummaryCatg As Long, ByVal SummaryType As Long, ByVal SummaryVariationType As Long, ByVal GroupInterval As Long, ByVal IsDefault As Boolean) As RptColumnRow
            Dim rowRptColumnRow As RptColumnRow = CType(Me.NewRow, RptColumnRow)
            Dim columnValuesArray() As Object = New Object() {RptId, RptLevelId, RptBandId, RptColId, DomainID, ColName, ColCaption, AutoFilldn, BestFit, FieldName, ColumnType, DisplayFmt, HeaderStyle, ImageAlign, ImgIndex, minwidth, rCount, ShowBtnMod, sortorder, style, smyfieldnm, smydisplayfmt, Smytype, colvisible, width, colorder, GrpFieldNm, GrpDisplayFmt, GrpSmyType, BandRowId, GroupIndex, IsEditable, colfixed, IsPivot, PivotArea, SummaryCatg, SummaryType, SummaryVariationType, GroupInterval, IsDefault}
            rowRptColumnRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRptColumnRow)
            Return rowRptColumnRow
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function FindByRptIdRptLevelIdRptColIdDomainID(ByVal RptId As String, ByVal RptLevelId As String, ByVal RptColId As Long, ByVal DomainID As Long) As RptColumnRow
            Return CType(Me.Rows.Find(New Object() {RptId, RptLevelId, RptColId, DomainID}), RptColumnRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RptColumnDataTable = CType(MyBase.Clone, RptColumnDataTable)
            cln.InitVars()
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RptColumnDataTable
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub InitVars()
            Me.columnRptId = MyBase.Columns("RptId")
            Me.columnRptLevelId = MyBase.Columns("RptLevelId")
            Me.columnRptBandId = MyBase.Columns("RptBandId")
            Me.columnRptColId = MyBase.Columns("RptColId")
            Me.columnDomainID = MyBase.Columns("DomainID")
            Me.columnColName = MyBase.Columns("ColName")
            Me.columnColCaption = MyBase.Columns("ColCaption")
            Me.columnAutoFilldn = MyBase.Columns("AutoFilldn")
            Me.columnBestFit = MyBase.Columns("BestFit")
            Me.columnFieldName = MyBase.Columns("FieldName")
            Me.columnColumnType = MyBase.Columns("ColumnType")
            Me.columnDisplayFmt = MyBase.Columns("DisplayFmt")
            Me.columnHeaderStyle = MyBase.Columns("HeaderStyle")
            Me.columnImageAlign = MyBase.Columns("ImageAlign")
            Me.columnImgIndex = MyBase.Columns("ImgIndex")
            Me.columnminwidth = MyBase.Columns("minwidth")
            Me.columnrCount = MyBase.Columns("rCount")
            Me.columnShowBtnMod = MyBase.Columns("ShowBtnMod")
            Me.columnsortorder = MyBase.Columns("sortorder")
            Me.columnstyle = MyBase.Columns("style")
            Me.columnsmyfieldnm = MyBase.Columns("smyfieldnm")
            Me.columnsmydisplayfmt = MyBase.Columns("smydisplayfmt")
            Me.columnSmytype = MyBase.Columns("Smytype")
            Me.columncolvisible = MyBase.Columns("colvisible")
            Me.columnwidth = MyBase.Columns("width")
            Me.columncolorder = MyBase.Columns("colorder")
            Me.columnGrpFieldNm = MyBase.Columns("GrpFieldNm")
            Me.columnGrpDisplayFmt = MyBase.Columns("GrpDisplayFmt")
            Me.columnGrpSmyType = MyBase.Columns("GrpSmyType")
            Me.columnBandRowId = MyBase.Columns("BandRowId")
            Me.columnGroupIndex = MyBase.Columns("GroupIndex")
            Me.columnIsEditable = MyBase.Columns("IsEditable")
            Me.columncolfixed = MyBase.Columns("colfixed")
            Me.columnIsPivot = MyBase.Columns("IsPivot")
            Me.columnPivotArea = MyBase.Columns("PivotArea")
            Me.columnSummaryCatg = MyBase.Columns("SummaryCatg")
            Me.columnSummaryType = MyBase.Columns("SummaryType")
            Me.columnSummaryVariationType = MyBase.Columns("SummaryVariationType")
            Me.columnGroupInterval = MyBase.Columns("GroupInterval")
            Me.columnIsDefault = MyBase.Columns("IsDefault")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub InitClass()
            Me.columnRptId = New Global.System.Data.DataColumn("RptId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRptId)
            Me.columnRptLevelId = New Global.System.Data.DataColumn("RptLevelId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRptLevelId)
            Me.columnRptBandId = New Global.System.Data.DataColumn("RptBandId", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRptBandId)
            Me.columnRptColId = New Global.System.Data.DataColumn("RptColId", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRptColId)
            Me.columnDomainID = New Global.System.Data.DataColumn("DomainID", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDomainID)
            Me.columnColName = New Global.System.Data.DataColumn("ColName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColName)
            Me.columnColCaption = New Global.System.Data.DataColumn("ColCaption", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColCaption)
            Me.columnAutoFilldn = New Global.System.Data.DataColumn("AutoFilldn", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAutoFilldn)
            Me.columnBestFit = New Global.System.Data.DataColumn("BestFit", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBestFit)
            Me.columnFieldName = New Global.System.Data.DataColumn("FieldName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFieldName)
            Me.columnColumnType = New Global.System.Data.DataColumn("ColumnType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumnType)
            Me.columnDisplayFmt = New Global.System.Data.DataColumn("DisplayFmt", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplayFmt)
            Me.columnHeaderStyle = New Global.System.Data.DataColumn("HeaderStyle", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHeaderStyle)
            Me.columnImageAlign = New Global.System.Data.DataColumn("ImageAlign", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImageAlign)
            Me.columnImgIndex = New Global.System.Data.DataColumn("ImgIndex", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgIndex)
            Me.columnminwidth = New Global.System.Data.DataColumn("minwidth", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnminwidth)
            Me.columnrCount = New Global.System.Data.DataColumn("rCount", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrCount)
            Me.columnShowBtnMod = New Global.System.Data.DataColumn("ShowBtnMod", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShowBtnMod)
            Me.columnsortorder = New Global.System.Data.DataColumn("sortorder", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsortorder)
            Me.columnstyle = New Global.System.Data.DataColumn("style", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstyle)
            Me.columnsmyfieldnm = New Global.System.Data.DataColumn("smyfieldnm", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsmyfieldnm)
            Me.columnsmydisplayfmt = New Global.System.Data.DataColumn("smydisplayfmt", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsmydisplayfmt)
            Me.columnSmytype = New Global.System.Data.DataColumn("Smytype", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSmytype)
            Me.columncolvisible = New Global.System.Data.DataColumn("colvisible", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncolvisible)
            Me.columnwidth = New Global.System.Data.DataColumn("width", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnwidth)
            Me.columncolorder = New Global.System.Data.DataColumn("colorder", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncolorder)
            Me.columnGrpFieldNm = New Global.System.Data.DataColumn("GrpFieldNm", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGrpFieldNm)
            Me.columnGrpDisplayFmt = New Global.System.Data.DataColumn("GrpDisplayFmt", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGrpDisplayFmt)
            Me.columnGrpSmyType = New Global.System.Data.DataColumn("GrpSmyType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGrpSmyType)
            Me.columnBandRowId = New Global.System.Data.DataColumn("BandRowId", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBandRowId)
            Me.columnGroupIndex = New Global.System.Data.DataColumn("GroupIndex", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGroupIndex)
            Me.columnIsEditable = New Global.System.Data.DataColumn("IsEditable", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIsEditable)
            Me.columncolfixed = New Global.System.Data.DataColumn("colfixed", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncolfixed)
            Me.columnIsPivot = New Global.System.Data.DataColumn("IsPivot", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIsPivot)
            Me.columnPivotArea = New Global.System.Data.DataColumn("PivotArea", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPivotArea)
            Me.columnSummaryCatg = New Global.System.Data.DataColumn("SummaryCatg", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSummaryCatg)
            Me.columnSummaryType = New Global.System.Data.DataColumn("SummaryType", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSummaryType)
            Me.columnSummaryVariationType = New Global.System.Data.DataColumn("SummaryVariationType", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSummaryVariationType)
            Me.columnGroupInterval = New Global.System.Data.DataColumn("GroupInterval", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGroupInterval)
            Me.columnIsDefault = New Global.System.Data.DataColumn("IsDefault", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIsDefault)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("RptColumnKey1", New Global.System.Data.DataColumn() {Me.columnRptId, Me.columnRptLevelId, Me.columnRptColId, Me.columnDomainID}, True))
            Me.columnRptId.AllowDBNull = False
            Me.columnRptLevelId.AllowDBNull = False
            Me.columnRptColId.AllowDBNull = False
            Me.columnDomainID.AllowDBNull = False
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function NewRptColumnRow() As RptColumnRow
            Return CType(Me.NewRow, RptColumnRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RptColumnRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RptColumnRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.RptColumnRowChangedEvent) Is Nothing) Then
                RaiseEvent RptColumnRowChanged(Me, New RptColumnRowChangeEvent(CType(e.Row, RptColumnRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.RptColumnRowChangingEvent) Is Nothing) Then
                RaiseEvent RptColumnRowChanging(Me, New RptColumnRowChangeEvent(CType(e.Row, RptColumnRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.RptColumnRowDeletedEvent) Is Nothing) Then
                RaiseEvent RptColumnRowDeleted(Me, New RptColumnRowChangeEvent(CType(e.Row, RptColumnRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.RptColumnRowDeletingEvent) Is Nothing) Then
                RaiseEvent RptColumnRowDeleting(Me, New RptColumnRowChangeEvent(CType(e.Row, RptColumnRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub RemoveRptColumnRow(ByVal row As RptColumnRow)
            Me.Rows.Remove(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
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
            attribute2.FixedValue = "RptColumnDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"), _
     Global.System.Serializable(), _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")> _
    Partial Public Class RptBandDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "RptBand"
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
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property RptIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRptID
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property RptLevelIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRptLevelId
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property RptBandIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRptBandId
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property DomainIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDomainID
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property RptBandCapColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRptBandCap
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property RptBandNmColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRptBandNm
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property AutoFillDnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAutoFillDn
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property HeaderStyleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHeaderStyle
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row_CountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRow_Count
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property BndVisibleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBndVisible
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property BndMinWidthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBndMinWidth
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property BndWidthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBndWidth
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property BndFixedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBndFixed
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property BndOrderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBndOrder
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property BndOwnColsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBndOwnCols
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        <Global.System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Default ReadOnly Property Item(ByVal index As Integer) As RptBandRow
            Get
                Return CType(Me.Rows(index), RptBandRow)
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Sub AddRptBandRow(ByVal row As RptBandRow)
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Function AddRptBandRow(ByVal RptID As String, ByVal RptLevelId As String, ByVal RptBandId As Long, ByVal DomainID As Long, ByVal RptBandCap As String, ByVal RptBandNm As String, ByVal AutoFillDn As Boolean, ByVal HeaderStyle As Long, ByVal Row_Count As Long, ByVal BndVisible As Boolean, ByVal BndMinWidth As Long, ByVal BndWidth As Long, ByVal BndFixed As Long, ByVal BndOrder As Long, ByVal BndOwnCols As Boolean) As RptBandRow
            Dim rowRptBandRow As RptBandRow = CType(Me.NewRow, RptBandRow)
            Dim columnValuesArray() As Object = New Object() {RptID, RptLevelId, RptBandId, DomainID, RptBandCap, RptBandNm, AutoFillDn, HeaderStyle, Row_Count, BndVisible, BndMinWidth, BndWidth, BndFixed, BndOrder, BndOwnCols}
            rowRptBandRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRptBandRow)
            Return rowRptBandRow
        End Function

    End Class

End Class
