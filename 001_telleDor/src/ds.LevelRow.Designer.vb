Option Strict Off
Option Explicit On

Partial Public Class ds
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RptLevelRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ViewType() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.ViewTypeColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ViewType' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.ViewTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BorderStyle() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.BorderStyleColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BorderStyle' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.BorderStyleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GrFtrShMod() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.GrFtrShModColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GrFtrShMod' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.GrFtrShModColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GrpPnlText() As String
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.GrpPnlTextColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GrpPnlText' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.GrpPnlTextColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DetailTab() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.DetailTabColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DetailTab' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.DetailTabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CardCaptionFormat() As String
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.CardCaptionFormatColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CardCaptionFormat' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.CardCaptionFormatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BandPanel() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.BandPanelColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BandPanel' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.BandPanelColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BandPanelBackground() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.BandPanelBackgroundColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BandPanelBackground' in table 'RptLevel' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.BandPanelBackgroundColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ColumnFilterButton() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.ColumnFilterButtonColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ColumnFilterButton' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.ColumnFilterButtonColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ColumnFilterButtonActive() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.ColumnFilterButtonActiveColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ColumnFilterButtonActive' in table 'RptLevel' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.ColumnFilterButtonActiveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DetailTip() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.DetailTipColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DetailTip' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.DetailTipColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Empty() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.EmptyColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Empty' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.EmptyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EvenRow() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.EvenRowColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EvenRow' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.EvenRowColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FilterCloseButton() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.FilterCloseButtonColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FilterCloseButton' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.FilterCloseButtonColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FilterPanel() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.FilterPanelColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FilterPanel' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.FilterPanelColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FixedLine() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.FixedLineColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FixedLine' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.FixedLineColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FocusedCell() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.FocusedCellColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FocusedCell' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.FocusedCellColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FocusedRow() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.FocusedRowColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FocusedRow' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.FocusedRowColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FooterPanel() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.FooterPanelColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FooterPanel' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.FooterPanelColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GroupButton() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.GroupButtonColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GroupButton' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.GroupButtonColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GroupFooter() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.GroupFooterColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GroupFooter' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.GroupFooterColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GroupPanel() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.GroupPanelColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GroupPanel' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.GroupPanelColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GroupRow() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.GroupRowColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GroupRow' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.GroupRowColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property HeaderPanel() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.HeaderPanelColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HeaderPanel' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.HeaderPanelColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property HeaderPanelBackground() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.HeaderPanelBackgroundColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HeaderPanelBackground' in table 'RptLevel' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.HeaderPanelBackgroundColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property HideSelectionRow() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.HideSelectionRowColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HideSelectionRow' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.HideSelectionRowColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property HorzLine() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.HorzLineColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HorzLine' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.HorzLineColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OddRow() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.OddRowColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OddRow' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.OddRowColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Preview() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.PreviewColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Preview' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.PreviewColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Row() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.RowColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Row' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.RowColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RowSeparator() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.RowSeparatorColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RowSeparator' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.RowSeparatorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SelectedRow() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.SelectedRowColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SelectedRow' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.SelectedRowColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VertLine() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.VertLineColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VertLine' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.VertLineColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CardBorder() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.CardBorderColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CardBorder' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.CardBorderColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CardButton() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.CardButtonColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CardButton' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.CardButtonColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CardCaption() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.CardCaptionColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CardCaption' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.CardCaptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EmptySpace() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.EmptySpaceColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EmptySpace' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.EmptySpaceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FieldCaption() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.FieldCaptionColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FieldCaption' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.FieldCaptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FieldValue() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.FieldValueColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FieldValue' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.FieldValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FocusedCardCaption() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.FocusedCardCaptionColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FocusedCardCaption' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.FocusedCardCaptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SeparatorLine() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.SeparatorLineColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SeparatorLine' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.SeparatorLineColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IsTopRows() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.IsTopRowsColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IsTopRows' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.IsTopRowsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TopColumnId() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.TopColumnIdColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TopColumnId' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.TopColumnIdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TopRows() As Long
            Get
                Try 
                    Return CType(Me(Me.tableRptLevel.TopRowsColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TopRows' in table 'RptLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptLevel.TopRowsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RptMainRowParent() As RptMainRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Level")),RptMainRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("Level"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRptLevelNmNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.RptLevelNmColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRptLevelNmNull()
            Me(Me.tableRptLevel.RptLevelNmColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLevelHeadNull() As Boolean
            Return Me.IsNull(Me.tableRptLevel.LevelHeadColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLevelHeadNull()
            Me(Me.tableRptLevel.LevelHeadColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
End Class
