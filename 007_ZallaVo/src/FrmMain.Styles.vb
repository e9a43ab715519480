' Loads grid appearance styles from the report style table into DevExpress ViewStyleEx objects and
' registers them on MyGrid, and handles several grid view events. StyleEditor reads every style
' row and adds or replaces a named style, GetStyleFromDb builds one style by StyleId, and
' GetStyleName looks up only its name. All three write their query text to the shared sStr and
' read through goCn with mCn, so sStr holds only the latest query. The remaining handlers build
' row preview text from ColPreview, switch editing by focused column, load a saved scheme from
' styles.xml, paint the group panel, and track whether the column customization form is shown.
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

#Region " Variables "

#End Region

#Region " Style Editing "

    ''' <summary>
    ''' Turns each row of the style table in dsRpt into a ViewStyleEx. Any column holding DBNull
    ''' leaves that property at its default, and a row whose StyleName is null is built and then
    ''' dropped.
    ''' </summary>
    Private Sub StyleEditor()
        Dim i As Int16
        sStr = "Select * From " & tboRptStyle
        dlg.Caption = "Setting Default Styles"
        ' Fills the dsRpt table named by tboRptStyle, which the loop below reads by that same
        ' name.
        goCn.OpenRecordsetEditable(dsRpt, sStr, mCn, tboRptStyle)
        For i = 0 To dsRpt.Tables(tboRptStyle).Rows.Count - 1
            ' A new style object per row keeps properties from one row out of the next.
            Dim MyStyles As New DevExpress.Utils.ViewStyleEx
            If IsDBNull(dsRpt.Tables(tboRptStyle).Rows(i).Item("BackColor")) = False Then
                ' Colors are stored as Win32 integers, in which the low byte is red, so a stored
                ' 255 becomes pure red.
                MyStyles.BackColor = ColorTranslator.FromWin32(dsRpt.Tables(tboRptStyle).Rows(i).Item("BackColor"))
            End If
            If IsDBNull(dsRpt.Tables(tboRptStyle).Rows(i).Item("BackColor2")) = False Then
                MyStyles.BackColor2 = ColorTranslator.FromWin32(dsRpt.Tables(tboRptStyle).Rows(i).Item("BackColor2"))
            End If
            If IsDBNull(dsRpt.Tables(tboRptStyle).Rows(i).Item("ForeColor")) = False Then
                MyStyles.ForeColor = ColorTranslator.FromWin32(dsRpt.Tables(tboRptStyle).Rows(i).Item("ForeColor"))
            End If
            ' A font is set only when both FontType and FontStrikeout are present. FontUnderline
            ' is checked for null inside the expression, while FontName and FontSize are read
            ' without a check.
            If IsDBNull(dsRpt.Tables(tboRptStyle).Rows(i).Item("FontType")) = False And IsDBNull(dsRpt.Tables(tboRptStyle).Rows(i).Item("FontStrikeout")) = False Then
                ' FontType "1" gives Bold, "2" Italic and "3" both, and these are OR'ed with the
                ' strikeout and underline flags. For example "3" with strikeout true and underline
                ' null gives 1 Or 2 Or 8 = 11, Bold Italic Strikeout. Any other code adds no flag.
                Dim FontType As FontStyle = IIf(CStr(dsRpt.Tables(tboRptStyle).Rows(i).Item("FontType")).Trim = "1" Or CStr(dsRpt.Tables(tboRptStyle).Rows(i).Item("FontType")).Trim = "3", FontStyle.Bold, 0) Or IIf(CStr(dsRpt.Tables(tboRptStyle).Rows(i).Item("FontType")).Trim = "2" Or CStr(dsRpt.Tables(tboRptStyle).Rows(i).Item("FontType")).Trim = "3", FontStyle.Italic, 0) Or IIf(CBool(dsRpt.Tables(tboRptStyle).Rows(i).Item("FontStrikeout")) = True, FontStyle.Strikeout, 0) Or IIf(IsDBNull(dsRpt.Tables(tboRptStyle).Rows(i).Item("FontUnderline")) = False AndAlso CBool(dsRpt.Tables(tboRptStyle).Rows(i).Item("FontUnderline")) = True, FontStyle.Underline, 0)
                If FontType <> FontStyle.Regular And FontType <> FontStyle.Regular Then
                    MyStyles.Font = New Font(CStr(dsRpt.Tables(tboRptStyle).Rows(i).Item("FontName")), CType(CStr(dsRpt.Tables(tboRptStyle).Rows(i).Item("FontSize")), Single), FontType)
                Else
                    MyStyles.Font = New Font(CStr(dsRpt.Tables(tboRptStyle).Rows(i).Item("FontName")), CType(dsRpt.Tables(tboRptStyle).Rows(i).Item("FontSize"), Single), FontStyle.Regular)
                End If
            End If
            ' GradientMode and the two alignments are stored as integers and assigned as the
            ' matching enum values.
            If IsDBNull(dsRpt.Tables(tboRptStyle).Rows(i).Item("GradientMode")) = False Then
                MyStyles.GradientMode = CInt(dsRpt.Tables(tboRptStyle).Rows(i).Item("GradientMode"))
            End If
            If IsDBNull(dsRpt.Tables(tboRptStyle).Rows(i).Item("HAlignment")) = False Then
                MyStyles.HAlignment = CInt(dsRpt.Tables(tboRptStyle).Rows(i).Item("HAlignment"))
            End If
            If IsDBNull(dsRpt.Tables(tboRptStyle).Rows(i).Item("VAlignment")) = False Then
                MyStyles.VAlignment = CInt(dsRpt.Tables(tboRptStyle).Rows(i).Item("VAlignment"))
            End If
            If IsDBNull(dsRpt.Tables(tboRptStyle).Rows(i).Item("WordWrap")) = False Then
                If (CBool(dsRpt.Tables(tboRptStyle).Rows(i).Item("WordWrap"))) = True Then
                    MyStyles.WordWrap = True
                Else
                    MyStyles.WordWrap = False
                End If
            End If
            ' Assigns the stored name of the style this one inherits from.
            If IsDBNull(dsRpt.Tables(tboRptStyle).Rows(i).Item("ParentStyleName")) = False Then
                MyStyles.ParentStyleName = CStr(dsRpt.Tables(tboRptStyle).Rows(i).Item("ParentStyleName"))
            End If
            ' The name is trimmed. An existing style of that name is replaced and a new name is
            ' added, so running StyleEditor again refreshes existing entries rather than adding
            ' them twice.
            If IsDBNull(dsRpt.Tables(tboRptStyle).Rows(i).Item("StyleName")) = False Then
                If MyGrid.Styles.Contains(Trim(CStr(dsRpt.Tables(tboRptStyle).Rows(i).Item("StyleName")))) = True Then
                    MyGrid.Styles.AddReplace(Trim(CStr(dsRpt.Tables(tboRptStyle).Rows(i).Item("StyleName"))), MyStyles)
                Else
                    MyGrid.Styles.Add(Trim(CStr(dsRpt.Tables(tboRptStyle).Rows(i).Item("StyleName"))), MyStyles)
                End If
            End If
        Next
    End Sub


    ''' <summary>
    ''' Returns the trimmed StyleName for a StyleId, or an empty string both when the row has a null
    ''' name and when no row exists.
    ''' </summary>
    Private Function GetStyleName(ByVal styleid As Integer) As String
        Dim dsNewStyle As DataSet
        Dim StyleName As String = ""
        dsNewStyle = New DataSet
        sStr = "Select * From " & tboRptStyle & " Where StyleId = " & styleid & " "
        goCn.OpenRecordsetEditable(dsNewStyle, sStr, mCn, tboRptStyle)
        If dsNewStyle.Tables(tboRptStyle).Rows.Count > 0 Then
            If IsDBNull(dsNewStyle.Tables(tboRptStyle).Rows(0).Item("StyleName")) = False Then
                StyleName = Trim(CStr(dsNewStyle.Tables(tboRptStyle).Rows(0).Item("StyleName")))
                Return StyleName
            End If
        Else
            ' The message appears only when no row matches. A null name returns the empty string
            ' without any message.
            MsgBox("There Is no Style At StyleId = " & styleid & " In RptStyle", MsgBoxStyle.OkOnly, "Style Not Found")
        End If
        ' Runs only on the two paths that fall through, because the successful lookup has already
        ' returned.
        dsNewStyle.Clear()
        Return StyleName
    End Function

    ''' <summary>
    ''' Builds a single style by StyleId using the same column mapping as StyleEditor. The StyleId
    ''' must exist, because the first row is read with no count check.
    ''' </summary>
    Private Function GetStyleFromDb(ByVal styleid As Integer) As DevExpress.Utils.ViewStyleEx
        Dim MyStyles As DevExpress.Utils.ViewStyleEx
        Dim dsNewStyle As DataSet
        MyStyles = New DevExpress.Utils.ViewStyleEx
        dsNewStyle = New DataSet
        sStr = "Select * from " & tboRptStyle & " Where StyleId=" & styleid & ""
        goCn.OpenRecordsetEditable(dsNewStyle, sStr, mCn, tboRptStyle)
        If Not IsDBNull(dsNewStyle.Tables(tboRptStyle).Rows(0).Item("BackColor")) Then
            MyStyles.BackColor = ColorTranslator.FromWin32(dsNewStyle.Tables(tboRptStyle).Rows(0).Item("BackColor"))
        End If
        If Not IsDBNull(dsNewStyle.Tables(tboRptStyle).Rows(0).Item("BackColor2")) Then
            MyStyles.BackColor2 = ColorTranslator.FromWin32(dsNewStyle.Tables(tboRptStyle).Rows(0).Item("BackColor2"))
        End If
        If Not IsDBNull(dsNewStyle.Tables(tboRptStyle).Rows(0).Item("ForeColor")) Then
            MyStyles.ForeColor = ColorTranslator.FromWin32(dsNewStyle.Tables(tboRptStyle).Rows(0).Item("ForeColor"))
        End If
        ' Here FontUnderLine must also be non-null before any font is set, which is stricter than
        ' in StyleEditor.
        If Not IsDBNull(dsNewStyle.Tables(tboRptStyle).Rows(0).Item("FontType")) And Not IsDBNull(dsNewStyle.Tables(tboRptStyle).Rows(0).Item("FontStrikeout")) And Not IsDBNull(dsNewStyle.Tables(tboRptStyle).Rows(0).Item("FontUnderLine")) Then
            Dim FontType As FontStyle = IIf(CStr(dsNewStyle.Tables(tboRptStyle).Rows(0).Item("FontType")).Trim = "1" Or CStr(dsNewStyle.Tables(tboRptStyle).Rows(0).Item("FontType")).Trim = "3", FontStyle.Bold, 0) Or IIf(CStr(dsNewStyle.Tables(tboRptStyle).Rows(0).Item("FontType")).Trim = "2" Or CStr(dsNewStyle.Tables(tboRptStyle).Rows(0).Item("FontType")).Trim = "3", FontStyle.Italic, 0) Or IIf(CBool(dsNewStyle.Tables(tboRptStyle).Rows(0).Item("FontStrikeout")) = True, FontStyle.Strikeout, 0) Or IIf(CBool(dsNewStyle.Tables(tboRptStyle).Rows(0).Item("FontUnderline")) = True, FontStyle.Underline, 0)
            If FontType <> FontStyle.Regular And FontType <> FontStyle.Regular Then
                MyStyles.Font = New Font(CStr(dsNewStyle.Tables(tboRptStyle).Rows(0).Item("FontName")), CType(CStr(dsNewStyle.Tables(tboRptStyle).Rows(0).Item("FontSize")), Single), FontType)
            Else
                MyStyles.Font = New Font(CStr(dsNewStyle.Tables(tboRptStyle).Rows(0).Item("FontName")), CType(dsNewStyle.Tables(tboRptStyle).Rows(0).Item("FontSize"), Single), FontStyle.Regular)
            End If
        End If
        If Not IsDBNull(dsNewStyle.Tables(tboRptStyle).Rows(0).Item("GradientMode")) Then
            ' CByte requires stored values from 0 to 255, whereas StyleEditor converts the same
            ' columns with CInt.
            MyStyles.GradientMode = CByte(dsNewStyle.Tables(tboRptStyle).Rows(0).Item("GradientMode"))
        End If
        If Not IsDBNull(dsNewStyle.Tables(tboRptStyle).Rows(0).Item("HAlignment")) Then
            MyStyles.HAlignment = CByte(dsNewStyle.Tables(tboRptStyle).Rows(0).Item("HAlignment"))
        End If
        If Not IsDBNull(dsNewStyle.Tables(tboRptStyle).Rows(0).Item("VAlignment")) Then
            MyStyles.VAlignment = CByte(dsNewStyle.Tables(tboRptStyle).Rows(0).Item("VAlignment"))
        End If
        If Not IsDBNull(dsNewStyle.Tables(tboRptStyle).Rows(0).Item("WordWrap")) Then
            If (CBool(dsNewStyle.Tables(tboRptStyle).Rows(0).Item("WordWrap"))) = True Then
                MyStyles.WordWrap = True
            Else
                MyStyles.WordWrap = False
            End If
        End If
        If Not IsDBNull(dsNewStyle.Tables(tboRptStyle).Rows(0).Item("ParentStyleName")) Then
            ' The value is assigned without CStr or Trim and relies on implicit conversion.
            MyStyles.ParentStyleName = dsNewStyle.Tables(tboRptStyle).Rows(0).Item("ParentStyleName")
        End If
        ' Empties the temporary dataset. The returned style already holds copies of the property
        ' values.
        dsNewStyle.Clear()
        Return MyStyles
    End Function

#End Region

#Region " Preview Related Events "

    ''' <summary>
    ''' Joins "label: value" pairs for the row, using ColPreview(i, 0) as the label and
    ''' ColPreview(i, 1) as the field name. Field names are matched against view columns without
    ''' regard to case, and entries with no matching column are skipped. For example, the entries
    ''' ("Name", "NAME") and ("City", "CITY") give "Name: x", a newline, then "City: y".
    ''' </summary>
    Private Sub CurrentView_CalcPreviewText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CalcPreviewTextEventArgs)
        Dim PrevText As String = ""
        Dim i As Int16
        Dim ColPre As Int16
        For i = 0 To colPreCnt - 1
            For ColPre = 0 To CurrentView.Columns.Count - 1
                If UCase(CurrentView.Columns(ColPre).FieldName) = UCase(ColPreview(i, 1)) Then
                    ' Only the last entry omits the newline. If that last entry has no matching
                    ' column, the text ends with a newline.
                    If i = colPreCnt - 1 Then
                        PrevText = PrevText & ColPreview(i, 0) & ": " & CurrentView.GetRowCellValue(e.RowHandle, CurrentView.Columns(ColPre)).ToString
                    Else
                        PrevText = PrevText & ColPreview(i, 0) & ": " + CurrentView.GetRowCellValue(e.RowHandle, CurrentView.Columns(ColPre)).ToString + vbNewLine
                    End If
                    ' Leaves only the inner loop, stopping at the first column that matches.
                    Exit For
                End If
            Next
        Next
        e.PreviewText = PrevText
    End Sub
#End Region

#Region "Set the Group Panel "

    '//This Function Sets the Image in the custom Draw Panel
    Private Sub CurrentView_CustomDrawGroupPanel(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomDrawEventArgs)
        ' Reads the row with StyleId 16 from the database on every paint of the group panel.
        Dim myStyleEx As DevExpress.Utils.ViewStyleEx
        myStyleEx = GetStyleFromDb(16)
        ' Without an image, e.Handled stays false and the grid draws its default panel.
        If Not IsNothing(GroupPanelImage) Then
            Dim brush As Brush
            ' The gradient runs from BackColor to BackColor2 at a 1 degree angle, which is nearly
            ' horizontal.
            brush = New System.Drawing.Drawing2D.LinearGradientBrush(e.Bounds, myStyleEx.BackColor, myStyleEx.BackColor2, 1.0F)
            e.Graphics.FillRectangle(brush, e.Bounds)
            brush.Dispose()
            With GroupPanelImage 'Draws Image at the right end of the Group Panel, vertically centred
                ' With bounds X=0, Width=400, Y=0, Height=30 and a 16x16 image, r starts at X=379
                ' and Y=7. An odd gap such as (31-16)/2=7.5 is rounded by CInt to 8.
                Dim r As New Rectangle(e.Bounds.X + e.Bounds.Width - .Size.Width - 5, CInt(e.Bounds.Y + (e.Bounds.Height - .Size.Height) / 2), .Width, .Height)
                e.Graphics.DrawImageUnscaled(GroupPanelImage, r)
            End With
            ' Stops the grid from painting its default panel over the custom drawing.
            e.Handled = True
        End If
    End Sub

    '// Thus FUnction is used to show the Column name on the Group Panel instead of the Master Column's Name
    Private Sub SetShowChildrenInGroupPanel(ByVal gridview As Object, ByVal show As Boolean)
        Dim i As Integer

        ' gridview is typed as Object, so these calls are late-bound. BeginUpdate and EndUpdate
        ' let the view redraw once after the option changes.
        gridview.BeginUpdate()
        gridview.OptionsView.ShowChildrenInGroupPanel = show
        For i = 0 To RelationCnt - 1
        Next
        gridview.EndUpdate()
    End Sub
#End Region

#Region " Updating Printing Property "
    ''' <summary>
    ''' Stores the focused column handle in colindex, then makes the view editable only when the
    ''' focused FieldName appears among the first colcntedit entries of ColInxEdit. Each mismatch
    ''' sets Editable to False until a match sets it to True and exits. When colcntedit is 0 the
    ''' loop never runs and Editable keeps its previous value.
    ''' </summary>
    Public Sub CurrentView_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs)
        Dim I As Int16
        colindex = e.FocusedColumn.ColumnHandle
        For I = 0 To colcntedit - 1
            If e.FocusedColumn.FieldName = ColInxEdit(I) Then
                CurrentView.OptionsBehavior.Editable = True
                Exit For
            Else
                CurrentView.OptionsBehavior.Editable = False
            End If
        Next
    End Sub
#End Region

#Region "  Setting Formats And Styles of the Grid "

    ''' <summary>
    ''' Loads the scheme file from Tmppath, lists its scheme names in the combo box and applies the
    ''' scheme at index 4. At least five schemes must exist, otherwise Items(4) fails. When the file
    ''' is missing, nothing is changed.
    ''' </summary>
    Private Sub InitFormat()
        If IO.File.Exists(Tmppath + "\styles.xml") Then
            xs = New DevExpress.XtraGrid.Design.XStyles(Tmppath + "\styles.xml")
            RepositoryItemComboBox1.Items.Clear()
            RepositoryItemComboBox1.Items.AddRange(xs.Styles)
            ' Keeps the selected scheme index as text, which Convert.ToInt32 turns back into a
            ' number on the next line.
            MyGrid.AccessibleDescription = "4"
            xs.LoadScheme(Nothing, RepositoryItemComboBox1.Items(Convert.ToInt32(MyGrid.AccessibleDescription)).ToString, MyGrid, MyGrid.MainView)
        Else
            '//Condition When Path not found
        End If
    End Sub
#End Region

#Region " ShowColumnSelector "

    ''' <summary>
    ''' Opens the customization form only when ShowForm is true and showCustomForm is also true.
    ''' </summary>
    Private Sub ShowColumnSelector(ByVal showCustomForm As Boolean)
        If Me.ShowForm Then
            If showCustomForm Then
                CurrentView.ColumnsCustomization()
            Else
            End If
        Else
        End If
    End Sub

    '//If the Customization form is Visible Then this function sets the ShowForm Variable's value to True
    Private Sub CurrentView_ShowCustomizationForm(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.ShowForm = True
        ' Because False is passed, ShowColumnSelector does nothing here, so this handler only
        ' records the flag.
        ShowColumnSelector(False)
    End Sub

    '//If the Customization form is Invisible Then this function sets the ShowForm Variable's value to False
    Private Sub CurrentView_HideCustomizationForm(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.ShowForm = False
        ShowColumnSelector(False)
    End Sub
#End Region
End Class
