' Gives typed access to the cells of one row of the RptColumn table in the ds DataSet, extending
' the RptColumnRow class that other partial parts declare. Each typed property finds its
' DataColumn through the owning table object (tableRptColumn) and reads the cell through the
' DataRow indexer. It converts the cell with CType and turns the InvalidCastException that a
' DBNull cell raises into a StrongTypingException that names the column. The setters take
' non-nullable values, so the SetXxxNull methods are the way to empty a cell, and the IsXxxNull
' functions are the guard to call before a typed read. RptLevelRowParent follows the DataSet
' relation named Columns to reach the owning RptLevelRow.
Option Strict Off
Option Explicit On

Partial Public Class ds
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RptColumnRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Long-typed view of the rCount cell. There is no fallback value: an empty cell makes the
        ''' getter throw instead of returning 0. Code reading rows that may lack this value has to
        ''' call IsrCountNull first.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property rCount() As Long
            Get
                ' The Try wraps only the conversion, so the only error it rewraps is the failed
                ' cast. The caller gets a message naming the column, and the original cast error
                ' stays reachable as InnerException.
                Try 
                    ' With Option Strict Off, CType from Object to Long goes through the Visual
                    ' Basic runtime conversion. A stored Integer, Double or numeric string still
                    ' comes back as a Long, but DBNull.Value has no conversion and raises
                    ' InvalidCastException.
                    Return CType(Me(Me.tableRptColumn.rCountColumn),Long)
                Catch e As Global.System.InvalidCastException
                    ' StrongTypingException is the System.Data exception that typed rows use for a
                    ' null cell read through a non-nullable property.
                    Throw New Global.System.Data.StrongTypingException("The value for column 'rCount' in table 'RptColumn' is DBNull.", e)
                End Try
            End Get
            Set
                ' The boxed Long goes to the DataRow indexer, which stores it and raises the
                ' table's ColumnChanging and ColumnChanged events. DBNull cannot be passed through
                ' this Long setter, which is why SetrCountNull exists.
                Me(Me.tableRptColumn.rCountColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Long view of ShowBtnMod with the same read rule as rCount: check IsShowBtnModNull before
        ''' reading a row whose cell may be empty.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ShowBtnMod() As Long
            Get
                Try 
                    ' A stored value of 1 comes back as 1L. A DBNull cell fails here and surfaces
                    ' as the StrongTypingException below.
                    Return CType(Me(Me.tableRptColumn.ShowBtnModColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ShowBtnMod' in table 'RptColumn' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptColumn.ShowBtnModColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' String view of sortorder. An empty cell is DBNull rather than Nothing, so the getter
        ''' throws instead of returning Nothing. IssortorderNull tells the two cases apart.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property sortorder() As String
            Get
                Try 
                    ' CType from Object to String accepts anything the runtime can render as text.
                    ' A number stored in the cell, for example 3, comes back as "3"; only DBNull
                    ' fails.
                    Return CType(Me(Me.tableRptColumn.sortorderColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'sortorder' in table 'RptColumn' is DBNull.", e)
                End Try
            End Get
            Set
                ' Whatever String is passed is written through the indexer as is; the getter
                ' applies no trimming or case rule, so sort text is stored exactly as given.
                Me(Me.tableRptColumn.sortorderColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Long view of style, following the same empty-cell rule as the other Long properties:
        ''' IsstyleNull first, then read.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property style() As Long
            Get
                Try 
                    ' Each getter converts on every read and caches nothing. Code that reads in a
                    ' loop pays the runtime conversion each time, but it always sees the current
                    ' cell value.
                    Return CType(Me(Me.tableRptColumn.styleColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'style' in table 'RptColumn' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptColumn.styleColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' String view of smyfieldnm. A row that has never been given this value throws on read, so
        ''' guard with IssmyfieldnmNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property smyfieldnm() As String
            Get
                Try 
                    Return CType(Me(Me.tableRptColumn.smyfieldnmColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'smyfieldnm' in table 'RptColumn' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptColumn.smyfieldnmColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' String view of smydisplayfmt. The text is stored and returned unchanged; nothing here
        ''' checks it is a usable format string.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property smydisplayfmt() As String
            Get
                Try 
                    Return CType(Me(Me.tableRptColumn.smydisplayfmtColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'smydisplayfmt' in table 'RptColumn' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptColumn.smydisplayfmtColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' String view of Smytype. The cell is held as text, and the getter does not map it to any
        ''' enumeration.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Smytype() As String
            Get
                Try 
                    Return CType(Me(Me.tableRptColumn.SmytypeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Smytype' in table 'RptColumn' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptColumn.SmytypeColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Boolean view of colvisible. An unset cell does not read as False; it throws, so
        ''' IscolvisibleNull is the only way to tell "not set" from False.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property colvisible() As Boolean
            Get
                Try 
                    ' The runtime Boolean conversion maps a stored number to False for 0 and True
                    ' for anything else (0 gives False, -1 gives True). It also parses "True" or
                    ' "False" text. Only DBNull ends in the catch.
                    Return CType(Me(Me.tableRptColumn.colvisibleColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'colvisible' in table 'RptColumn' is DBNull.", e)
                End Try
            End Get
            Set
                ' The Boolean is boxed and stored as is; to clear the flag back to unset, use
                ' SetcolvisibleNull rather than assigning False.
                Me(Me.tableRptColumn.colvisibleColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Long view of width. The getter imposes no range, so a negative or zero width stored in
        ''' the cell is returned unchanged.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property width() As Long
            Get
                Try 
                    ' A stored 120 reads back as 120L. After SetwidthNull, the same read fails and
                    ' is rethrown with the column named.
                    Return CType(Me(Me.tableRptColumn.widthColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'width' in table 'RptColumn' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptColumn.widthColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Long view of colorder. The row does not keep these values unique or contiguous across
        ''' rows; any such rule lives in the code that assigns them.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property colorder() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptColumn.colorderColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'colorder' in table 'RptColumn' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptColumn.colorderColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' String view of GrpFieldNm, with the same guard rule: IsGrpFieldNmNull before reading.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GrpFieldNm() As String
            Get
                Try 
                    Return CType(Me(Me.tableRptColumn.GrpFieldNmColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GrpFieldNm' in table 'RptColumn' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptColumn.GrpFieldNmColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' String view of GrpDisplayFmt, stored and returned exactly as written.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GrpDisplayFmt() As String
            Get
                Try 
                    Return CType(Me(Me.tableRptColumn.GrpDisplayFmtColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GrpDisplayFmt' in table 'RptColumn' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptColumn.GrpDisplayFmtColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' String view of GrpSmyType. Like Smytype it is plain text, with no conversion to a code.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GrpSmyType() As String
            Get
                Try 
                    Return CType(Me(Me.tableRptColumn.GrpSmyTypeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GrpSmyType' in table 'RptColumn' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptColumn.GrpSmyTypeColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Long view of BandRowId. It is an ordinary data column here; the getter does not look up
        ''' any band row from it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BandRowId() As Long
            Get
                Try 
                    ' The Long conversion also accepts a stored Integer key, so a column typed as
                    ' Int32 in the schema still reads through this property.
                    Return CType(Me(Me.tableRptColumn.BandRowIdColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BandRowId' in table 'RptColumn' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptColumn.BandRowIdColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Long view of GroupIndex, following the same rule: an empty cell throws on read.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GroupIndex() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptColumn.GroupIndexColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GroupIndex' in table 'RptColumn' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptColumn.GroupIndexColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Boolean view of IsEditable. Use IsIsEditableNull to tell an unset cell from False before
        ''' reading.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IsEditable() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableRptColumn.IsEditableColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IsEditable' in table 'RptColumn' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptColumn.IsEditableColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Long view of colfixed. The value is kept as a number, and this class attaches no meaning
        ''' to particular values.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property colfixed() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptColumn.colfixedColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'colfixed' in table 'RptColumn' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptColumn.colfixedColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Boolean view of IsPivot. The name begins with Is, so its null check is called
        ''' IsIsPivotNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IsPivot() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableRptColumn.IsPivotColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IsPivot' in table 'RptColumn' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptColumn.IsPivotColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Long view of PivotArea, read with the same DBNull-to-StrongTypingException rule.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PivotArea() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptColumn.PivotAreaColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PivotArea' in table 'RptColumn' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptColumn.PivotAreaColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Long view of SummaryCatg, read the same way; no range check is done on it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SummaryCatg() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptColumn.SummaryCatgColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SummaryCatg' in table 'RptColumn' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptColumn.SummaryCatgColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Long view of SummaryType, read the same way.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SummaryType() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptColumn.SummaryTypeColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SummaryType' in table 'RptColumn' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptColumn.SummaryTypeColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Long view of SummaryVariationType, read the same way.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SummaryVariationType() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptColumn.SummaryVariationTypeColumn),Long)
                Catch e As Global.System.InvalidCastException
                    ' The message is split with & _ only to keep the line short; the two pieces
                    ' join into the same wording the other properties use.
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SummaryVariationType' in table 'RptColumn' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableRptColumn.SummaryVariationTypeColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Long view of GroupInterval, read the same way; a zero stored in the cell is returned as
        ''' 0, not treated as missing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GroupInterval() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptColumn.GroupIntervalColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GroupInterval' in table 'RptColumn' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptColumn.GroupIntervalColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Boolean view of IsDefault. Nothing in this row stops several rows from holding True; any
        ''' one-default rule is kept elsewhere.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IsDefault() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableRptColumn.IsDefaultColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IsDefault' in table 'RptColumn' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptColumn.IsDefaultColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RptLevelRowParent() As RptLevelRow
            Get
                ' GetParentRow matches this row's child key values in the relation named Columns
                ' against the parent table, returning the RptLevelRow found. When no parent has
                ' those values it returns Nothing, which CType passes through, so callers must
                ' test for Nothing. The relation is looked up by name on every access.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Columns")),RptLevelRow)
            End Get
            Set
                ' SetParentRow copies the parent row's key values into this row's child columns of
                ' the Columns relation, which moves the row under that level. The parent must come
                ' from the relation's parent table; passing Nothing clears the link columns.
                Me.SetParentRow(value, Me.Table.ParentRelations("Columns"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRptBandIdNull() As Boolean
            ' DataRow.IsNull inspects the cell without converting it, so it does not throw for an
            ' empty value. It is the check to make before reading RptBandId.
            Return Me.IsNull(Me.tableRptColumn.RptBandIdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRptBandIdNull()
            ' Convert.DBNull is the same object as DBNull.Value. Writing it empties the cell,
            ' after which IsRptBandIdNull returns True.
            Me(Me.tableRptColumn.RptBandIdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColNameNull() As Boolean
            ' True when ColName holds DBNull; any other value, including text, gives False.
            Return Me.IsNull(Me.tableRptColumn.ColNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColNameNull()
            ' Empties ColName through the indexer, so the table's column-change events fire just
            ' as for a normal assignment.
            Me(Me.tableRptColumn.ColNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColCaptionNull() As Boolean
            ' Null check for ColCaption, done on the raw cell.
            Return Me.IsNull(Me.tableRptColumn.ColCaptionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColCaptionNull()
            Me(Me.tableRptColumn.ColCaptionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAutoFilldnNull() As Boolean
            ' Null check for AutoFilldn.
            Return Me.IsNull(Me.tableRptColumn.AutoFilldnColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAutoFilldnNull()
            Me(Me.tableRptColumn.AutoFilldnColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBestFitNull() As Boolean
            ' Null check for BestFit.
            Return Me.IsNull(Me.tableRptColumn.BestFitColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBestFitNull()
            Me(Me.tableRptColumn.BestFitColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFieldNameNull() As Boolean
            ' Null check for FieldName.
            Return Me.IsNull(Me.tableRptColumn.FieldNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFieldNameNull()
            ' Clears FieldName to DBNull. The change belongs to the row's current edit just like
            ' any other write through the indexer.
            Me(Me.tableRptColumn.FieldNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumnTypeNull() As Boolean
            ' Null check for ColumnType.
            Return Me.IsNull(Me.tableRptColumn.ColumnTypeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumnTypeNull()
            Me(Me.tableRptColumn.ColumnTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisplayFmtNull() As Boolean
            ' Null check for DisplayFmt.
            Return Me.IsNull(Me.tableRptColumn.DisplayFmtColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisplayFmtNull()
            Me(Me.tableRptColumn.DisplayFmtColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsHeaderStyleNull() As Boolean
            ' Null check for HeaderStyle.
            Return Me.IsNull(Me.tableRptColumn.HeaderStyleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetHeaderStyleNull()
            Me(Me.tableRptColumn.HeaderStyleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImageAlignNull() As Boolean
            ' Null check for ImageAlign.
            Return Me.IsNull(Me.tableRptColumn.ImageAlignColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImageAlignNull()
            Me(Me.tableRptColumn.ImageAlignColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImgIndexNull() As Boolean
            ' Null check for ImgIndex. A stored 0 is a value, not null, so this returns False for
            ' it.
            Return Me.IsNull(Me.tableRptColumn.ImgIndexColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImgIndexNull()
            Me(Me.tableRptColumn.ImgIndexColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsminwidthNull() As Boolean
            ' Null check for minwidth.
            Return Me.IsNull(Me.tableRptColumn.minwidthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetminwidthNull()
            Me(Me.tableRptColumn.minwidthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsrCountNull() As Boolean
            ' Pairs with the rCount property. After SetrCountNull this returns True and reading
            ' rCount throws; assigning rCount = 5 then makes it False again.
            Return Me.IsNull(Me.tableRptColumn.rCountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetrCountNull()
            ' This is the only way to put rCount back to empty, since the Long setter cannot carry
            ' DBNull.
            Me(Me.tableRptColumn.rCountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsShowBtnModNull() As Boolean
            ' Guard for ShowBtnMod; call it before the typed read.
            Return Me.IsNull(Me.tableRptColumn.ShowBtnModColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetShowBtnModNull()
            Me(Me.tableRptColumn.ShowBtnModColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IssortorderNull() As Boolean
            ' Guard for sortorder.
            Return Me.IsNull(Me.tableRptColumn.sortorderColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetsortorderNull()
            Me(Me.tableRptColumn.sortorderColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsstyleNull() As Boolean
            ' Guard for style.
            Return Me.IsNull(Me.tableRptColumn.styleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetstyleNull()
            Me(Me.tableRptColumn.styleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IssmyfieldnmNull() As Boolean
            ' Guard for smyfieldnm.
            Return Me.IsNull(Me.tableRptColumn.smyfieldnmColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetsmyfieldnmNull()
            Me(Me.tableRptColumn.smyfieldnmColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IssmydisplayfmtNull() As Boolean
            ' Guard for smydisplayfmt.
            Return Me.IsNull(Me.tableRptColumn.smydisplayfmtColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetsmydisplayfmtNull()
            Me(Me.tableRptColumn.smydisplayfmtColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSmytypeNull() As Boolean
            ' Guard for Smytype.
            Return Me.IsNull(Me.tableRptColumn.SmytypeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSmytypeNull()
            Me(Me.tableRptColumn.SmytypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscolvisibleNull() As Boolean
            ' Guard for colvisible, the only way to tell an unset flag from False.
            Return Me.IsNull(Me.tableRptColumn.colvisibleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcolvisibleNull()
            ' Returns colvisible to the unset state; assigning False would store a real False
            ' instead.
            Me(Me.tableRptColumn.colvisibleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IswidthNull() As Boolean
            ' Guard for width.
            Return Me.IsNull(Me.tableRptColumn.widthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetwidthNull()
            Me(Me.tableRptColumn.widthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscolorderNull() As Boolean
            ' Guard for colorder.
            Return Me.IsNull(Me.tableRptColumn.colorderColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcolorderNull()
            Me(Me.tableRptColumn.colorderColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGrpFieldNmNull() As Boolean
            ' Guard for GrpFieldNm.
            Return Me.IsNull(Me.tableRptColumn.GrpFieldNmColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGrpFieldNmNull()
            Me(Me.tableRptColumn.GrpFieldNmColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGrpDisplayFmtNull() As Boolean
            ' Guard for GrpDisplayFmt.
            Return Me.IsNull(Me.tableRptColumn.GrpDisplayFmtColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGrpDisplayFmtNull()
            Me(Me.tableRptColumn.GrpDisplayFmtColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGrpSmyTypeNull() As Boolean
            ' Guard for GrpSmyType.
            Return Me.IsNull(Me.tableRptColumn.GrpSmyTypeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGrpSmyTypeNull()
            Me(Me.tableRptColumn.GrpSmyTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBandRowIdNull() As Boolean
            ' Guard for BandRowId.
            Return Me.IsNull(Me.tableRptColumn.BandRowIdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBandRowIdNull()
            Me(Me.tableRptColumn.BandRowIdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGroupIndexNull() As Boolean
            ' Guard for GroupIndex.
            Return Me.IsNull(Me.tableRptColumn.GroupIndexColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGroupIndexNull()
            Me(Me.tableRptColumn.GroupIndexColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIsEditableNull() As Boolean
            ' Guard for IsEditable.
            Return Me.IsNull(Me.tableRptColumn.IsEditableColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIsEditableNull()
            Me(Me.tableRptColumn.IsEditableColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscolfixedNull() As Boolean
            ' Guard for colfixed.
            Return Me.IsNull(Me.tableRptColumn.colfixedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcolfixedNull()
            Me(Me.tableRptColumn.colfixedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIsPivotNull() As Boolean
            ' Guard for IsPivot.
            Return Me.IsNull(Me.tableRptColumn.IsPivotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIsPivotNull()
            Me(Me.tableRptColumn.IsPivotColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPivotAreaNull() As Boolean
            ' Guard for PivotArea.
            Return Me.IsNull(Me.tableRptColumn.PivotAreaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPivotAreaNull()
            Me(Me.tableRptColumn.PivotAreaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSummaryCatgNull() As Boolean
            ' Guard for SummaryCatg.
            Return Me.IsNull(Me.tableRptColumn.SummaryCatgColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSummaryCatgNull()
            Me(Me.tableRptColumn.SummaryCatgColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSummaryTypeNull() As Boolean
            ' Guard for SummaryType.
            Return Me.IsNull(Me.tableRptColumn.SummaryTypeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSummaryTypeNull()
            Me(Me.tableRptColumn.SummaryTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSummaryVariationTypeNull() As Boolean
            ' Guard for SummaryVariationType.
            Return Me.IsNull(Me.tableRptColumn.SummaryVariationTypeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSummaryVariationTypeNull()
            ' Empties SummaryVariationType. Its getter then raises the StrongTypingException whose
            ' message is built from the two joined strings above.
            Me(Me.tableRptColumn.SummaryVariationTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
