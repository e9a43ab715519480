Option Strict Off
Option Explicit On

Partial Public Class ds
    Inherits Global.System.Data.DataSet

    Partial Public Class RptLevelRow
        Inherits Global.System.Data.DataRow

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsQueryIDNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.QueryIDColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetQueryIDNull()
            Me(Me.tableRptLevel.QueryIDColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsParentLevelIdNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.ParentLevelIdColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetParentLevelIdNull()
            Me(Me.tableRptLevel.ParentLevelIdColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsParentKeysNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.ParentKeysColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetParentKeysNull()
            Me(Me.tableRptLevel.ParentKeysColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsChildKeysNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.ChildKeysColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetChildKeysNull()
            Me(Me.tableRptLevel.ChildKeysColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsViewTypeNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.ViewTypeColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetViewTypeNull()
            Me(Me.tableRptLevel.ViewTypeColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsBorderStyleNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.BorderStyleColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetBorderStyleNull()
            Me(Me.tableRptLevel.BorderStyleColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsGrFtrShModNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.GrFtrShModColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetGrFtrShModNull()
            Me(Me.tableRptLevel.GrFtrShModColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsGrpPnlTextNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.GrpPnlTextColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetGrpPnlTextNull()
            Me(Me.tableRptLevel.GrpPnlTextColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsDetailTabNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.DetailTabColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetDetailTabNull()
            Me(Me.tableRptLevel.DetailTabColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsCardCaptionFormatNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.CardCaptionFormatColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetCardCaptionFormatNull()
            Me(Me.tableRptLevel.CardCaptionFormatColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsBandPanelNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.BandPanelColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetBandPanelNull()
            Me(Me.tableRptLevel.BandPanelColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsBandPanelBackgroundNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.BandPanelBackgroundColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetBandPanelBackgroundNull()
            Me(Me.tableRptLevel.BandPanelBackgroundColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsColumnFilterButtonNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.ColumnFilterButtonColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetColumnFilterButtonNull()
            Me(Me.tableRptLevel.ColumnFilterButtonColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsColumnFilterButtonActiveNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.ColumnFilterButtonActiveColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetColumnFilterButtonActiveNull()
            Me(Me.tableRptLevel.ColumnFilterButtonActiveColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsDetailTipNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.DetailTipColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetDetailTipNull()
            Me(Me.tableRptLevel.DetailTipColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsEmptyNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.EmptyColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetEmptyNull()
            Me(Me.tableRptLevel.EmptyColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsEvenRowNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.EvenRowColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetEvenRowNull()
            Me(Me.tableRptLevel.EvenRowColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsFilterCloseButtonNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.FilterCloseButtonColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetFilterCloseButtonNull()
            Me(Me.tableRptLevel.FilterCloseButtonColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsFilterPanelNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.FilterPanelColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetFilterPanelNull()
            Me(Me.tableRptLevel.FilterPanelColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsFixedLineNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.FixedLineColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetFixedLineNull()
            Me(Me.tableRptLevel.FixedLineColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsFocusedCellNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.FocusedCellColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetFocusedCellNull()
            Me(Me.tableRptLevel.FocusedCellColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsFocusedRowNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.FocusedRowColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetFocusedRowNull()
            Me(Me.tableRptLevel.FocusedRowColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsFooterPanelNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.FooterPanelColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetFooterPanelNull()
            Me(Me.tableRptLevel.FooterPanelColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsGroupButtonNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.GroupButtonColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetGroupButtonNull()
            Me(Me.tableRptLevel.GroupButtonColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsGroupFooterNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.GroupFooterColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetGroupFooterNull()
            Me(Me.tableRptLevel.GroupFooterColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsGroupPanelNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.GroupPanelColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetGroupPanelNull()
            Me(Me.tableRptLevel.GroupPanelColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsGroupRowNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.GroupRowColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetGroupRowNull()
            Me(Me.tableRptLevel.GroupRowColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsHeaderPanelNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.HeaderPanelColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetHeaderPanelNull()
            Me(Me.tableRptLevel.HeaderPanelColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsHeaderPanelBackgroundNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.HeaderPanelBackgroundColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetHeaderPanelBackgroundNull()
            Me(Me.tableRptLevel.HeaderPanelBackgroundColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsHideSelectionRowNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.HideSelectionRowColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetHideSelectionRowNull()
            Me(Me.tableRptLevel.HideSelectionRowColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsHorzLineNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.HorzLineColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetHorzLineNull()
            Me(Me.tableRptLevel.HorzLineColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsOddRowNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.OddRowColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetOddRowNull()
            Me(Me.tableRptLevel.OddRowColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsPreviewNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.PreviewColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetPreviewNull()
            Me(Me.tableRptLevel.PreviewColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsRowNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.RowColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetRowNull()
            Me(Me.tableRptLevel.RowColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsRowSeparatorNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.RowSeparatorColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetRowSeparatorNull()
            Me(Me.tableRptLevel.RowSeparatorColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsSelectedRowNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.SelectedRowColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetSelectedRowNull()
            Me(Me.tableRptLevel.SelectedRowColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsVertLineNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.VertLineColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetVertLineNull()
            Me(Me.tableRptLevel.VertLineColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsCardBorderNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.CardBorderColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetCardBorderNull()
            Me(Me.tableRptLevel.CardBorderColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsCardButtonNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.CardButtonColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetCardButtonNull()
            Me(Me.tableRptLevel.CardButtonColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsCardCaptionNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.CardCaptionColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetCardCaptionNull()
            Me(Me.tableRptLevel.CardCaptionColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsEmptySpaceNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.EmptySpaceColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetEmptySpaceNull()
            Me(Me.tableRptLevel.EmptySpaceColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsFieldCaptionNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.FieldCaptionColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetFieldCaptionNull()
            Me(Me.tableRptLevel.FieldCaptionColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsFieldValueNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.FieldValueColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetFieldValueNull()
            Me(Me.tableRptLevel.FieldValueColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsFocusedCardCaptionNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.FocusedCardCaptionColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetFocusedCardCaptionNull()
            Me(Me.tableRptLevel.FocusedCardCaptionColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsSeparatorLineNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.SeparatorLineColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetSeparatorLineNull()
            Me(Me.tableRptLevel.SeparatorLineColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIsTopRowsNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.IsTopRowsColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIsTopRowsNull()
            Me(Me.tableRptLevel.IsTopRowsColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsTopColumnIdNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.TopColumnIdColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetTopColumnIdNull()
            Me(Me.tableRptLevel.TopColumnIdColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsTopRowsNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.TopRowsColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetTopRowsNull()
            Me(Me.tableRptLevel.TopRowsColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function GetRptBandRows() As RptBandRow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("Band")), RptBandRow())
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function GetRptColumnRows() As RptColumnRow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("Columns")), RptColumnRow())
        End Function
    End Class

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Partial Public Class RptColumnRow
        Inherits Global.System.Data.DataRow

        Private tableRptColumn As RptColumnDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRptColumn = CType(Me.Table, RptColumnDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property RptId() As String
            Get
                Return CType(Me(Me.tableRptColumn.RptIdColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.tableRptColumn.RptIdColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property RptLevelId() As String
            Get
                Return CType(Me(Me.tableRptColumn.RptLevelIdColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.tableRptColumn.RptLevelIdColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property RptBandId() As Long
            Get
                Try
                    Return CType(Me(Me.tableRptColumn.RptBandIdColumn), Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RptBandId' in table 'RptColumn' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Long)
                Me(Me.tableRptColumn.RptBandIdColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property RptColId() As Long
            Get
                Return CType(Me(Me.tableRptColumn.RptColIdColumn), Long)
            End Get
            Set(ByVal value As Long)
                Me(Me.tableRptColumn.RptColIdColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property DomainID() As Long
            Get
                Return CType(Me(Me.tableRptColumn.DomainIDColumn), Long)
            End Get
            Set(ByVal value As Long)
                Me(Me.tableRptColumn.DomainIDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ColName() As String
            Get
                Try
                    Return CType(Me(Me.tableRptColumn.ColNameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ColName' in table 'RptColumn' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRptColumn.ColNameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ColCaption() As String
            Get
                Try
                    Return CType(Me(Me.tableRptColumn.ColCaptionColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ColCaption' in table 'RptColumn' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRptColumn.ColCaptionColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property AutoFilldn() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableRptColumn.AutoFilldnColumn), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AutoFilldn' in table 'RptColumn' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableRptColumn.AutoFilldnColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property BestFit() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableRptColumn.BestFitColumn), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BestFit' in table 'RptColumn' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableRptColumn.BestFitColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property FieldName() As String
            Get
                Try
                    Return CType(Me(Me.tableRptColumn.FieldNameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FieldName' in table 'RptColumn' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRptColumn.FieldNameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ColumnType() As String
            Get
                Try
                    Return CType(Me(Me.tableRptColumn.ColumnTypeColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ColumnType' in table 'RptColumn' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRptColumn.ColumnTypeColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property DisplayFmt() As String
            Get
                Try
                    Return CType(Me(Me.tableRptColumn.DisplayFmtColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DisplayFmt' in table 'RptColumn' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRptColumn.DisplayFmtColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property HeaderStyle() As Long
            Get
                Try
                    Return CType(Me(Me.tableRptColumn.HeaderStyleColumn), Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HeaderStyle' in table 'RptColumn' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Long)
                Me(Me.tableRptColumn.HeaderStyleColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ImageAlign() As Long
            Get
                Try
                    Return CType(Me(Me.tableRptColumn.ImageAlignColumn), Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImageAlign' in table 'RptColumn' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Long)
                Me(Me.tableRptColumn.ImageAlignColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ImgIndex() As Long
            Get
                Try
                    Return CType(Me(Me.tableRptColumn.ImgIndexColumn), Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImgIndex' in table 'RptColumn' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Long)
                Me(Me.tableRptColumn.ImgIndexColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property minwidth() As Long
            Get
                Try
                    Return CType(Me(Me.tableRptColumn.minwidthColumn), Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'minwidth' in table 'RptColumn' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Long)
                Me(Me.tableRptColumn.minwidthColumn) = value
            End Set
        End Property

    End Class

End Class
