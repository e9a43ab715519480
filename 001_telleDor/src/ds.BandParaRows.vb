' Typed row classes for a report-definition DataSet, where each class wraps a DataRow and exposes
' its columns as typed properties. Every accessor indexes the row with a column object held by the
' row's typed table, which is cached once in the constructor. Columns read without a Try let a
' DBNull cell fail as InvalidCastException. The other columns turn that failure into a
' StrongTypingException naming the column and table, so callers should test IsXxxNull before
' reading and use SetXxxNull to store DBNull. Parent and child navigation looks up named relations
' on the row's table at each call: "Band", "Parameters", "Comments", "MIS_Summary" and
' "StyleConditions".
Partial Public Class ds
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RptColumnRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Test GroupInterval with this before reading it through a typed getter, since a DBNull
        ''' cell cannot be cast to a value type or String.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGroupIntervalNull() As Boolean
            ' IsNull compares the row's value for this column with DBNull, so an empty string or
            ' zero stored in the cell still counts as not null.
            Return Me.IsNull(Me.tableRptColumn.GroupIntervalColumn)
        End Function
        
        ''' <summary>
        ''' Marks GroupInterval as having no value; IsGroupIntervalNull returns True afterwards
        ''' until a real value is assigned.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGroupIntervalNull()
            ' Writing DBNull through the row indexer is a normal column edit: it raises
            ' column-changing events, is rejected if the column disallows DBNull, and changes the
            ' row state like any other assignment.
            Me(Me.tableRptColumn.GroupIntervalColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' The doubled "Is" comes from a column named IsDefault; this reports whether that column
        ''' holds DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIsDefaultNull() As Boolean
            Return Me.IsNull(Me.tableRptColumn.IsDefaultColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIsDefaultNull()
            ' Clears IsDefault to DBNull, after which a typed Boolean read of the column would
            ' fail the cast.
            Me(Me.tableRptColumn.IsDefaultColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Gives the style-condition rows linked to this column row through the "StyleConditions"
        ''' relation of its table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetRptStyleConditionsRows() As RptStyleConditionsRow()
            ' The relation is looked up by name on each call. GetChildRows returns an empty array,
            ' not Nothing, when no child row matches, so callers can loop over the result without
            ' a null check.
            Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("StyleConditions")),RptStyleConditionsRow())
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class RptBandRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Cached typed table; every property below reads its column objects from here instead of
        ''' casting Me.Table again on each access.
        ''' </summary>
        Private tableRptBand As RptBandDataTable
        
        ''' <summary>
        ''' Friend, so rows are created by the typed table, which passes its DataRowBuilder when it
        ''' builds a new or loaded row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast only succeeds because the builder attaches this row to an RptBandDataTable;
            ' a row bound to any other table type would fail here.
            Me.tableRptBand = CType(Me.Table,RptBandDataTable)
        End Sub
        
        ''' <summary>
        ''' RptID has no Try block, so a DBNull cell surfaces as a plain InvalidCastException rather
        ''' than the StrongTypingException used by the nullable columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RptID() As String
            Get
                Return CType(Me(Me.tableRptBand.RptIDColumn),String)
            End Get
            Set
                ' Assigning goes through the DataRow indexer, so the value is converted to the
                ' column's data type and any key or uniqueness constraints on the table apply.
                Me(Me.tableRptBand.RptIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Like RptID, read without a null guard; a band row is expected to always carry its level
        ''' identifier.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RptLevelId() As String
            Get
                Return CType(Me(Me.tableRptBand.RptLevelIdColumn),String)
            End Get
            Set
                Me(Me.tableRptBand.RptLevelIdColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Read by a direct cast to Long, so the cell must hold a number that converts to Int64;
        ''' DBNull throws InvalidCastException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RptBandId() As Long
            Get
                Return CType(Me(Me.tableRptBand.RptBandIdColumn),Long)
            End Get
            Set
                Me(Me.tableRptBand.RptBandIdColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' DomainID is read without a guard, so every band row needs a value here before this
        ''' getter is used.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DomainID() As Long
            Get
                Return CType(Me(Me.tableRptBand.DomainIDColumn),Long)
            End Get
            Set
                Me(Me.tableRptBand.DomainIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' First of the nullable band columns, all read the same way: cast the cell, and if the
        ''' cell is DBNull the cast fails and is rethrown with the column and table in the message.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RptBandCap() As String
            Get
                Try 
                    ' Example: after SetRptBandCapNull this cast throws InvalidCastException,
                    ' which the Catch below turns into a StrongTypingException for 'RptBandCap' in
                    ' 'RptBand'.
                    Return CType(Me(Me.tableRptBand.RptBandCapColumn),String)
                Catch e As Global.System.InvalidCastException
                    ' The original InvalidCastException is kept as the inner exception. A value of
                    ' the wrong type that fails the cast yields the same DBNull message, so the
                    ' text is only exact for the null case.
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RptBandCap' in table 'RptBand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptBand.RptBandCapColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same guarded pattern as RptBandCap; check IsRptBandNmNull first when the name may be
        ''' absent.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RptBandNm() As String
            Get
                Try 
                    Return CType(Me(Me.tableRptBand.RptBandNmColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RptBandNm' in table 'RptBand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptBand.RptBandNmColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Boolean reads fail on DBNull as well, so a missing flag cannot quietly read as False;
        ''' callers must decide a default themselves after IsAutoFillDnNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AutoFillDn() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableRptBand.AutoFillDnColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AutoFillDn' in table 'RptBand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptBand.AutoFillDnColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Numeric style value read as Long; DBNull is reported through StrongTypingException
        ''' rather than becoming zero.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property HeaderStyle() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptBand.HeaderStyleColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HeaderStyle' in table 'RptBand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptBand.HeaderStyleColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Row_Count may be DBNull; a caller wanting zero for "not set" must test IsRow_CountNull
        ''' rather than relying on this getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Row_Count() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptBand.Row_CountColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Row_Count' in table 'RptBand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptBand.Row_CountColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Visibility flag for the band; the getter throws on DBNull, so test IsBndVisibleNull when
        ''' the column may be unset.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BndVisible() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableRptBand.BndVisibleColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BndVisible' in table 'RptBand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptBand.BndVisibleColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' BndMinWidth and BndWidth are separate columns, and this code enforces no relation
        ''' between them; any ordering is up to the callers.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BndMinWidth() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptBand.BndMinWidthColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BndMinWidth' in table 'RptBand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptBand.BndMinWidthColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Width read as Long under the same DBNull guard as the other optional band columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BndWidth() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptBand.BndWidthColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BndWidth' in table 'RptBand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptBand.BndWidthColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Declared as Long although the name reads like a flag, so it can hold any integer the
        ''' column accepts.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BndFixed() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptBand.BndFixedColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BndFixed' in table 'RptBand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptBand.BndFixedColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Order value for the band; nothing here keeps it unique among sibling bands, so sorting
        ''' callers must handle ties.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BndOrder() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptBand.BndOrderColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BndOrder' in table 'RptBand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptBand.BndOrderColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Boolean column guarded like the others; DBNull reads throw instead of returning False.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BndOwnCols() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableRptBand.BndOwnColsColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BndOwnCols' in table 'RptBand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptBand.BndOwnColsColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Navigates to the level row linked through the "Band" relation of this table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RptLevelRowParent() As RptLevelRow
            Get
                ' GetParentRow returns Nothing when no level row has matching key values, so
                ' callers must check before using the result.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Band")),RptLevelRow)
            End Get
            Set
                ' SetParentRow copies the given parent's key values into this row's linking
                ' columns; the parent has to belong to the relation's parent table or the call
                ' throws.
                Me.SetParentRow(value, Me.Table.ParentRelations("Band"))
            End Set
        End Property
        
        ''' <summary>
        ''' Pairs with RptBandCap: True means the getter would throw, False means a cast can be
        ''' tried.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRptBandCapNull() As Boolean
            Return Me.IsNull(Me.tableRptBand.RptBandCapColumn)
        End Function
        
        ''' <summary>
        ''' The Set...Null methods are the way to clear optional columns, since the typed setters
        ''' accept only String, Long or Boolean values.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRptBandCapNull()
            Me(Me.tableRptBand.RptBandCapColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRptBandNmNull() As Boolean
            Return Me.IsNull(Me.tableRptBand.RptBandNmColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRptBandNmNull()
            Me(Me.tableRptBand.RptBandNmColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAutoFillDnNull() As Boolean
            Return Me.IsNull(Me.tableRptBand.AutoFillDnColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAutoFillDnNull()
            Me(Me.tableRptBand.AutoFillDnColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Test this before reading HeaderStyle, whose Long getter throws on DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsHeaderStyleNull() As Boolean
            Return Me.IsNull(Me.tableRptBand.HeaderStyleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetHeaderStyleNull()
            Me(Me.tableRptBand.HeaderStyleColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Lets callers tell "no count stored" apart from a stored count of zero.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRow_CountNull() As Boolean
            Return Me.IsNull(Me.tableRptBand.Row_CountColumn)
        End Function
        
        ''' <summary>
        ''' Resets Row_Count to DBNull so later reads must go through IsRow_CountNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRow_CountNull()
            Me(Me.tableRptBand.Row_CountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBndVisibleNull() As Boolean
            Return Me.IsNull(Me.tableRptBand.BndVisibleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBndVisibleNull()
            Me(Me.tableRptBand.BndVisibleColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Checked separately from IsBndWidthNull; either width column can be null while the other
        ''' holds a value.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBndMinWidthNull() As Boolean
            Return Me.IsNull(Me.tableRptBand.BndMinWidthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBndMinWidthNull()
            Me(Me.tableRptBand.BndMinWidthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBndWidthNull() As Boolean
            Return Me.IsNull(Me.tableRptBand.BndWidthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBndWidthNull()
            Me(Me.tableRptBand.BndWidthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBndFixedNull() As Boolean
            Return Me.IsNull(Me.tableRptBand.BndFixedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBndFixedNull()
            Me(Me.tableRptBand.BndFixedColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Use this before sorting on BndOrder, since rows with DBNull order would throw when the
        ''' getter is read.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBndOrderNull() As Boolean
            Return Me.IsNull(Me.tableRptBand.BndOrderColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBndOrderNull()
            Me(Me.tableRptBand.BndOrderColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guards BndOwnCols, the last optional band column.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBndOwnColsNull() As Boolean
            Return Me.IsNull(Me.tableRptBand.BndOwnColsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBndOwnColsNull()
            Me(Me.tableRptBand.BndOwnColsColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class RptParaRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Cached parameter table, filled once in the constructor and used by every accessor of
        ''' this row.
        ''' </summary>
        Private tableRptPara As RptParaDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Succeeds only for rows built by an RptParaDataTable through its DataRowBuilder.
            Me.tableRptPara = CType(Me.Table,RptParaDataTable)
        End Sub
        
        ''' <summary>
        ''' Unguarded: RptID and ParaName must hold values, since DBNull here throws a bare
        ''' InvalidCastException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RptID() As String
            Get
                Return CType(Me(Me.tableRptPara.RptIDColumn),String)
            End Get
            Set
                Me(Me.tableRptPara.RptIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Read without a guard, so every parameter row is expected to carry a name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ParaName() As String
            Get
                Return CType(Me(Me.tableRptPara.ParaNameColumn),String)
            End Get
            Set
                Me(Me.tableRptPara.ParaNameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Optional numeric column; DBNull is reported as StrongTypingException naming 'ParaQry' in
        ''' 'RptPara'.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ParaQry() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptPara.ParaQryColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ParaQry' in table 'RptPara' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptPara.ParaQryColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Boolean flag that may be DBNull; test IsIsActiveNull before treating the parameter as
        ''' active or inactive.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IsActive() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableRptPara.IsActiveColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IsActive' in table 'RptPara' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptPara.IsActiveColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' DomainID is unguarded on this table too, unlike the optional parameter columns around
        ''' it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DomainID() As Long
            Get
                Return CType(Me(Me.tableRptPara.DomainIDColumn),Long)
            End Get
            Set
                Me(Me.tableRptPara.DomainIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' String column that may be DBNull; the getter never turns DBNull into an empty string.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ParaType() As String
            Get
                Try 
                    Return CType(Me(Me.tableRptPara.ParaTypeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ParaType' in table 'RptPara' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptPara.ParaTypeColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Navigates to the main report row through the "Parameters" relation.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RptMainRowParent() As RptMainRow
            Get
                ' Returns Nothing for a parameter row whose key values match no main report row.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Parameters")),RptMainRow)
            End Get
            Set
                ' Assigning a main row copies its key values into this row's linking columns
                ' through the "Parameters" relation.
                Me.SetParentRow(value, Me.Table.ParentRelations("Parameters"))
            End Set
        End Property
        
        ''' <summary>
        ''' True when ParaQry holds DBNull, in which case the Long getter would throw.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsParaQryNull() As Boolean
            Return Me.IsNull(Me.tableRptPara.ParaQryColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetParaQryNull()
            Me(Me.tableRptPara.ParaQryColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIsActiveNull() As Boolean
            Return Me.IsNull(Me.tableRptPara.IsActiveColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIsActiveNull()
            Me(Me.tableRptPara.IsActiveColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guards ParaType before its string getter is read.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsParaTypeNull() As Boolean
            Return Me.IsNull(Me.tableRptPara.ParaTypeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetParaTypeNull()
            Me(Me.tableRptPara.ParaTypeColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class RptCommentsRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Cached comments table, assigned in the constructor and used by every accessor of this
        ''' row.
        ''' </summary>
        Private tableRptComments As RptCommentsDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast requires the row to be created by an RptCommentsDataTable.
            Me.tableRptComments = CType(Me.Table,RptCommentsDataTable)
        End Sub
        
        ''' <summary>
        ''' Required identifier columns here are RptID, DomainID and RptCommID, none of them guarded
        ''' against DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RptID() As String
            Get
                Return CType(Me(Me.tableRptComments.RptIDColumn),String)
            End Get
            Set
                Me(Me.tableRptComments.RptIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DomainID() As Long
            Get
                Return CType(Me(Me.tableRptComments.DomainIDColumn),Long)
            End Get
            Set
                Me(Me.tableRptComments.DomainIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Comment text may be DBNull; IsCommentsNull separates that from an empty string, which
        ''' reads back as stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Comments() As String
            Get
                Try 
                    Return CType(Me(Me.tableRptComments.CommentsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Comments' in table 'RptComments' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptComments.CommentsColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Optional active flag guarded the same way as on the parameter rows.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IsActive() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableRptComments.IsActiveColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IsActive' in table 'RptComments' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptComments.IsActiveColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Order of the comment; when it may be DBNull, sort code must test IsCommentOrderNull
        ''' first, since the getter throws.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CommentOrder() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptComments.CommentOrderColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CommentOrder' in table 'RptComments' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptComments.CommentOrderColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Long identifier read without a Try, so DBNull throws InvalidCastException directly.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RptCommID() As Long
            Get
                Return CType(Me(Me.tableRptComments.RptCommIDColumn),Long)
            End Get
            Set
                Me(Me.tableRptComments.RptCommIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Navigates to the main report row through the "Comments" relation.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RptMainRowParent() As RptMainRow
            Get
                ' Returns Nothing when no main row matches this comment's key values.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Comments")),RptMainRow)
            End Get
            Set
                ' Assigning a main row copies its key values into this comment's linking columns.
                Me.SetParentRow(value, Me.Table.ParentRelations("Comments"))
            End Set
        End Property
        
        ''' <summary>
        ''' Test this before reading Comments to avoid a StrongTypingException on DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCommentsNull() As Boolean
            Return Me.IsNull(Me.tableRptComments.CommentsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCommentsNull()
            Me(Me.tableRptComments.CommentsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIsActiveNull() As Boolean
            Return Me.IsNull(Me.tableRptComments.IsActiveColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIsActiveNull()
            Me(Me.tableRptComments.IsActiveColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Lets callers keep comments with no order value out of any ordering that reads
        ''' CommentOrder.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCommentOrderNull() As Boolean
            Return Me.IsNull(Me.tableRptComments.CommentOrderColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCommentOrderNull()
            Me(Me.tableRptComments.CommentOrderColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class RptMIS_SummaryRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Built only by the summary table through its DataRowBuilder, like the other row types.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Stores the owning table cast to RptMIS_SummaryDataTable for the column lookups used
            ' by every property below.
            Me.tableRptMIS_Summary = CType(Me.Table,RptMIS_SummaryDataTable)
        End Sub
        
        ''' <summary>
        ''' SummaryID, RptID and DomainID are read without a guard, so summary rows need values in
        ''' all three.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SummaryID() As Long
            Get
                Return CType(Me(Me.tableRptMIS_Summary.SummaryIDColumn),Long)
            End Get
            Set
                Me(Me.tableRptMIS_Summary.SummaryIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RptID() As String
            Get
                Return CType(Me(Me.tableRptMIS_Summary.RptIDColumn),String)
            End Get
            Set
                Me(Me.tableRptMIS_Summary.RptIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DomainID() As Long
            Get
                Return CType(Me(Me.tableRptMIS_Summary.DomainIDColumn),Long)
            End Get
            Set
                Me(Me.tableRptMIS_Summary.DomainIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Optional query reference read as Long; DBNull surfaces as StrongTypingException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QueryId() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptMIS_Summary.QueryIdColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'QueryId' in table 'RptMIS_Summary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptMIS_Summary.QueryIdColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Caption may be DBNull; use IsCaptionNull before reading.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Caption() As String
            Get
                Try 
                    Return CType(Me(Me.tableRptMIS_Summary.CaptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Caption' in table 'RptMIS_Summary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptMIS_Summary.CaptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IsActive() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableRptMIS_Summary.IsActiveColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IsActive' in table 'RptMIS_Summary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptMIS_Summary.IsActiveColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Date column guarded like the others; a DBNull cell throws instead of returning a default
        ''' Date.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Activated_from() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRptMIS_Summary.Activated_fromColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Activated_from' in table 'RptMIS_Summary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptMIS_Summary.Activated_fromColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Optional string column read under the same DBNull guard.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Created_By() As String
            Get
                Try 
                    Return CType(Me(Me.tableRptMIS_Summary.Created_ByColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Created_By' in table 'RptMIS_Summary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptMIS_Summary.Created_ByColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Navigates to the main report row through the "MIS_Summary" relation.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RptMainRowParent() As RptMainRow
            Get
                ' GetParentRow gives Nothing when the summary's key values match no main row.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("MIS_Summary")),RptMainRow)
            End Get
            Set
                ' SetParentRow writes the main row's key values into this summary row's linking
                ' columns.
                Me.SetParentRow(value, Me.Table.ParentRelations("MIS_Summary"))
            End Set
        End Property
        
        ''' <summary>
        ''' True when QueryId holds DBNull, in which case its Long getter would throw.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQueryIdNull() As Boolean
            Return Me.IsNull(Me.tableRptMIS_Summary.QueryIdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQueryIdNull()
            Me(Me.tableRptMIS_Summary.QueryIdColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guards the Caption getter; True means reading Caption would throw StrongTypingException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCaptionNull() As Boolean
            Return Me.IsNull(Me.tableRptMIS_Summary.CaptionColumn)
        End Function
        
    End Class
    
End Class
