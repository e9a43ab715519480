' Rebuilds the bands of a DevExpress banded grid view from the band rows stored for one report and
' level. Matching rows are loaded in bndorder order through the form's shared connection, and each
' row becomes one band with its caption, name, fill, style, size, visibility and pinning. When no
' rows match, a single default band captioned "Main" is created instead.
Imports EncDec
Imports System.Data.SqlTypes
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form
#Region "Member Variables"
#End Region

    ''' <summary>
    ''' gridview is late-bound, so its Bands members are resolved at run time, not checked when
    ''' compiling.
    ''' </summary>
    Private Sub CreateBands(ByVal gridview As Object, ByVal rptid As String, ByVal levelid As String)
        Dim sBand As String
        Dim ds As New DataSet
        ' Single quotes in rptid and levelid are doubled so they stay inside the SQL literals, so
        ' O'Neil becomes 'O''Neil'.
        sStr = "Select * From " & tboRptBand & " WHERE rptid='" & Replace(rptid, "'", "''") & "' And rptlevelid = '" & Replace(levelid, "'", "''") & "' Order By bndorder"
        goCn.OpenRecordsetEditable(ds, sStr, mCn, tboRptBand)
        With gridview
            ' With no stored bands, the grid still gets one visible band to hold its columns.
            If ds.Tables(tboRptBand).Rows.Count = 0 Then
                .Bands.Clear()
                sBand = "BandOther"
                Dim I As Int16 = 0
                .Bands.Add()
                .Bands(I).Caption = "Main"
                .Bands(I).AutoFillDown = True
                .Bands(I).RowCount = 1
                .Bands(I).Visible = True
                .Bands(I).MinWidth = 30
                .Bands(I).Fixed = DevExpress.XtraGrid.Columns.FixedStyle.None
                .Bands(I).HeaderStyle = GetStyleFromDb(21)
                Exit Sub
            Else
                ' The collection is emptied first so that Bands(I) is always the band just added
                ' for row I.
                .Bands.Clear()
                For I As Int16 = 0 To ds.Tables(tboRptBand).Rows.Count - 1
                    dlg.Caption = "Creating " & I & "th Bands"
                    .Bands.Add()
                    ' Every column is checked for DBNull first, and a null column leaves that band
                    ' property at its default.
                    If Not IsDBNull(ds.Tables(tboRptBand).Rows(I)("rptbandnm")) Then sBand = Trim(ds.Tables(tboRptBand).Rows(I)("rptbandnm"))
                    If Not IsDBNull(ds.Tables(tboRptBand).Rows(I)("RptBandCap")) Then .Bands(I).Caption = Trim(ds.Tables(tboRptBand).Rows(I)("RptBandCap"))
                    If Not IsDBNull(ds.Tables(tboRptBand).Rows(I)("RptBandNm")) Then .Bands(I).Name = Trim(ds.Tables(tboRptBand).Rows(I)("RptBandNm"))
                    If Not IsDBNull(ds.Tables(tboRptBand).Rows(I)("AutoFillDn")) Then
                        ' The trimmed text is converted implicitly to Boolean to pick the
                        ' AutoFillDown value.
                        If Trim(ds.Tables(tboRptBand).Rows(I)("AutoFillDn")) Then
                            .Bands(I).AutoFillDown = True
                        Else
                            .Bands(I).AutoFillDown = False
                        End If
                    End If
                    If Not IsDBNull(ds.Tables(tboRptBand).Rows(I)("HeaderStyle")) Then .Bands(I).HeaderStyle = GetStyleFromDb(Trim(ds.Tables(tboRptBand).Rows(I)("HeaderStyle")))
                    If Not IsDBNull(ds.Tables(tboRptBand).Rows(I)("Row_Count")) Then .Bands(I).RowCount = CInt(Trim(ds.Tables(tboRptBand).Rows(I)("Row_Count")))
                    If Not IsDBNull(ds.Tables(tboRptBand).Rows(I)("BndVisible")) Then .Bands(I).Visible = CBool(Trim(ds.Tables(tboRptBand).Rows(I)("BndVisible")))
                    If Not IsDBNull(ds.Tables(tboRptBand).Rows(I)("BndWidth")) Then
                    End If
                    If Not IsDBNull(ds.Tables(tboRptBand).Rows(I)("BndMinWidth")) Then .Bands(I).MinWidth = CInt(Trim(ds.Tables(tboRptBand).Rows(I)("BndMinWidth")))
                    ' BndFixed 0 means none, 1 left and 2 right, so a stored 1 pins the band to
                    ' the left edge, while any other number leaves the default.
                    If Not IsDBNull(ds.Tables(tboRptBand).Rows(I)("BndFixed")) Then
                        If CInt(Trim(ds.Tables(tboRptBand).Rows(I)("BndFixed"))) = 0 Then
                            .Bands(I).Fixed = DevExpress.XtraGrid.Columns.FixedStyle.None
                        ElseIf CInt(Trim(ds.Tables(tboRptBand).Rows(I)("BndFixed"))) = 1 Then
                            .Bands(I).Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
                        ElseIf CInt(Trim(ds.Tables(tboRptBand).Rows(I)("BndFixed"))) = 2 Then
                            .Bands(I).Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Right
                        End If
                    End If
                Next
            End If
        End With
    End Sub

End Class
