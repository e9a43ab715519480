' Copies one stored report level onto a view object so that a saved layout can be rebuilt. The
' level is row i of dsRpt.Tables(tborptlevel). CreateStructure reads that row column by column and
' assigns each value to the matching member of the view. Null columns are skipped, so the view
' keeps whatever value it already had. Progress is reported through dlg, and style columns pass
' through GetStyleName before being assigned. The form's dsRpt, tborptlevel and dlg must therefore
' be filled before the call.
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region " Create Structure "
    ''' <summary>
    ''' view is typed As Object, so every member is resolved at run time and a missing member shows
    ''' up only as a run-time exception. i must be a valid row index of the level table, and that
    ''' table must contain every column read below, or Item throws. card limits which settings are
    ''' applied.
    ''' </summary>
    Private Sub CreateStructure(ByVal view As Object, ByVal rptid As Integer, ByVal i As Short, ByVal card As Boolean)
        ' The ordinal suffix is always "th" and i is the row index itself. For example, i = 4
        ' shows "Creating 4th Structure".
        dlg.Caption = "Creating " & i & "th Structure"
        With view
            ' The name is the level id converted to text. A null id leaves the view's existing
            ' name unchanged.
            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i).Item("RptLevelId")) Then
                .Name = CStr(dsRpt.Tables(tborptlevel).Rows(i).Item("RptLevelId"))
            End If
            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i).Item("BorderStyle")) Then
                ' CByte requires a stored value between 0 and 255. A larger number or a
                ' non-numeric text raises a conversion error.
                .BorderStyle = CByte(dsRpt.Tables(tborptlevel).Rows(i).Item("BorderStyle"))
            End If

            ' Group footer mode, group panel text and detail tabs are applied only when card is
            ' False. The style columns further down are applied in both cases.
            If Not card Then
                If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i).Item("GrFtrShMod")) Then
                    ' The stored value goes through the same CByte range rule as BorderStyle.
                    .GroupFooterShowMode = CByte(dsRpt.Tables(tborptlevel).Rows(i).Item("GrFtrShMod"))
                End If
                If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i).Item("GrpPnlText")) Then
                    ' Trim turns the stored value into text without leading or trailing spaces
                    ' before it becomes the panel caption.
                    .GroupPanelText = Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("GrpPnlText"))
                End If
                If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i).Item("DetailTab")) Then
                    ' Trim yields a String, which is then compared with True, so the text is
                    ' converted to Boolean. "True" or "false" in any case works, and numeric text
                    ' counts as True when nonzero. For example, "1" turns tabs on and "0" turns
                    ' them off. Any other text throws.
                    If Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("DetailTab")) = True Then
                        .OptionsDetail.ShowDetailTabs = True
                    Else
                        .OptionsDetail.ShowDetailTabs = False
                    End If
                End If
            End If

            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i).Item("BandPanel")) Then
                ' Each style column holds a style name. The name is trimmed, mapped by
                ' GetStyleName, and stored in the ViewStyles slot whose key equals the column
                ' name. The same pattern repeats for every slot below.
                .ViewStyles("BandPanel") = GetStyleName(Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("BandPanel")))
            End If
            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i).Item("BandPanelBackground")) Then
                .ViewStyles("BandPanelBackground") = GetStyleName(Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("BandPanelBackground")))
            End If
            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i).Item("ColumnFilterButton")) Then
                .ViewStyles("ColumnFilterButton") = GetStyleName(Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("ColumnFilterButton")))
            End If
            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i).Item("ColumnFilterButtonActive")) Then
                .ViewStyles("ColumnFilterButtonActive") = GetStyleName(Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("ColumnFilterButtonActive")))
            End If
            ' Each slot is independent of the others. A null column leaves only that slot
            ' untouched, so a row may set any subset of styles.
            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i).Item("DetailTip")) Then
                .ViewStyles("DetailTip") = GetStyleName(Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("DetailTip")))
            End If
            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i).Item("Empty")) Then
                .ViewStyles("Empty") = GetStyleName(Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("Empty")))
            End If
            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i).Item("EvenRow")) Then
                .ViewStyles("EvenRow") = GetStyleName(Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("EvenRow")))
            End If

            ' Keys are passed to ViewStyles as literal strings. If a column is renamed, the key
            ' must stay equal to what the view expects, not to the new column name.
            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i).Item("FilterCloseButton")) Then
                .ViewStyles("FilterCloseButton") = GetStyleName(Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("FilterCloseButton")))
            End If

            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i).Item("FilterPanel")) Then
                .ViewStyles("FilterPanel") = GetStyleName(Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("FilterPanel")))
            End If

            ' Line and cell styles follow the same null-skip rule. For example, a row with only
            ' FixedLine filled changes just that one slot.
            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i).Item("FixedLine")) Then
                .ViewStyles("FixedLine") = GetStyleName(Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("FixedLine")))
            End If
            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i).Item("FocusedCell")) Then
                .ViewStyles("FocusedCell") = GetStyleName(Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("FocusedCell")))
            End If
            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i).Item("FocusedRow")) Then
                .ViewStyles("FocusedRow") = GetStyleName(Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("FocusedRow")))
            End If
            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i).Item("FooterPanel")) Then
                .ViewStyles("FooterPanel") = GetStyleName(Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("FooterPanel")))
            End If
            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i).Item("GroupButton")) Then
                .ViewStyles("GroupButton") = GetStyleName(Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("GroupButton")))
            End If
            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i).Item("GroupFooter")) Then
                .ViewStyles("GroupFooter") = GetStyleName(Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("GroupFooter")))
            End If
            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i).Item("GroupPanel")) Then
                .ViewStyles("GroupPanel") = GetStyleName(Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("GroupPanel")))
            End If
            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i).Item("GroupRow")) Then
                .ViewStyles("GroupRow") = GetStyleName(Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("GroupRow")))
            End If
            ' Header styles are assigned after the group styles. Because each write targets its
            ' own key, this order has no effect on the result.
            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i).Item("HeaderPanel")) Then
                .ViewStyles("HeaderPanel") = GetStyleName(Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("HeaderPanel")))
            End If
            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i).Item("HeaderPanelBackground")) Then
                .ViewStyles("HeaderPanelBackground") = GetStyleName(Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("HeaderPanelBackground")))
            End If
            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i).Item("HideSelectionRow")) Then
                .ViewStyles("HideSelectionRow") = GetStyleName(Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("HideSelectionRow")))
            End If
            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i).Item("HorzLine")) Then
                .ViewStyles("HorzLine") = GetStyleName(Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("HorzLine")))
            End If
            ' EvenRow and OddRow are set from separate columns, so alternating rows get distinct
            ' styles only when both columns hold a name.
            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i).Item("OddRow")) Then
                .ViewStyles("OddRow") = GetStyleName(Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("OddRow")))
            End If
            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i).Item("Preview")) Then
                .ViewStyles("Preview") = GetStyleName(Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("Preview")))
            End If
            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i).Item("Row")) Then
                .ViewStyles("Row") = GetStyleName(Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("Row")))
            End If
            ' RowSeparator and SelectedRow are applied for card views too, because this part is
            ' outside the card check.
            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i).Item("RowSeparator")) Then
                .ViewStyles("RowSeparator") = GetStyleName(Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("RowSeparator")))
            End If
            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i).Item("SelectedRow")) Then
                .ViewStyles("SelectedRow") = GetStyleName(Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("SelectedRow")))
            End If
            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i).Item("VertLine")) Then
                .ViewStyles("VertLine") = GetStyleName(Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("VertLine")))
            End If
            ' The card styles are read even when card is False. The level table must therefore
            ' carry these columns for every level, not just card ones.
            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i).Item("CardBorder")) Then
                .ViewStyles("CardBorder") = GetStyleName(Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("CardBorder")))
            End If
            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i).Item("CardButton")) Then
                .ViewStyles("CardButton") = GetStyleName(Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("CardButton")))
            End If
            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i).Item("CardCaption")) Then
                .ViewStyles("CardCaption") = GetStyleName(Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("CardCaption")))
            End If

            ' EmptySpace, FieldCaption and FieldValue follow the same pattern: a null column
            ' leaves the slot as it was.
            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i).Item("EmptySpace")) Then
                .ViewStyles("EmptySpace") = GetStyleName(Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("EmptySpace")))
            End If
            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i).Item("FieldCaption")) Then
                .ViewStyles("FieldCaption") = GetStyleName(Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("FieldCaption")))
            End If
            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i).Item("FieldValue")) Then
                .ViewStyles("FieldValue") = GetStyleName(Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("FieldValue")))
            End If
            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i).Item("FocusedCardCaption")) Then
                .ViewStyles("FocusedCardCaption") = GetStyleName(Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("FocusedCardCaption")))
            End If
            ' SeparatorLine is the last slot written. No value is returned, and the view is
            ' changed in place, so the caller sees every update through its own reference.
            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i).Item("SeparatorLine")) Then
                .ViewStyles("SeparatorLine") = GetStyleName(Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("SeparatorLine")))
            End If
        End With
    End Sub
#End Region
End Class
