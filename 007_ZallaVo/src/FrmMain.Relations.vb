' Builds DataRelations between the per-level data tables of a report and loads the report's level
' definitions that drive them. CreateLevel reads the level, data-server and query-store rows for
' the current domain into dsRpt, then hands dsRpt to FillingDataInDataSet. CreateRelation walks
' the level rows in dsRpt and links each non-root level's table to its parent level's table. It
' records each relation's name and child table in RelationNames and the count in RelationCnt.
' strid(k) must name the data table for level row k, because both searches and lookups index it by
' row position.
#Region " Imports "

Imports System.io
Imports System.Data.OleDb
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Security.Cryptography
Imports System.Windows.Forms

#End Region

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region " Variable Declaration "

#End Region
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''     Create the relation between all data table in the dataset containing the
    '''     data
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Function CreateRelation(ByVal dsdata As DataSet) As DataSet
#Region "Variable Declaration"
        Dim mTbl1, mTbl2 As Short
        Dim mcnt As Short
        Dim NewDs As New DataSet
        Dim strTemp As String = FindParentId(dsRpt)
        Dim relationlocal As System.Data.DataRelation
        Dim Cols() As String = New String(10) {}
        Dim strParentFind As Boolean
        Dim ChildTbl As Short

        Dim sColumns1(), sColumns2()  As System.Data.DataColumn
        Dim i, j As Short
#End Region

        ' mcnt counts relations added so far and is 1-based, so relation k is stored in row k-1 of
        ' RelationNames.
        mcnt = 1

        dlg.Caption = "Creating Relationship..."

        Try
            ' RelationNames is rebuilt for each call, with one row per level row. Only columns 0
            ' (the LevelHead name) and 1 (the child table name) are filled.
            ReDim RelationNames(dsRpt.Tables(tborptlevel).Rows.Count - 1, dsRpt.Tables(tborptlevel).Rows.Count - 1)

            For mTbl1 = 0 To CShort(dsRpt.Tables(tborptlevel).Rows.Count - 1)    'creating keys on the basis of the dataview 
                ' The root level returned by FindParentId has no parent, so no relation is made
                ' for it.
                If (Trim(dsRpt.Tables(tborptlevel).Rows(mTbl1)("RptLevelId"))) <> strTemp Then
                    If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(mTbl1)("ParentLevelid")) Then
                        For i = 0 To CShort(dsRpt.Tables(tborptlevel).Rows.Count - 1)
                            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(mTbl1)("ParentLevelid")) Then
                                If strid(i) = Trim(dsRpt.Tables(tborptlevel).Rows(mTbl1)("ParentLevelid")) Then
                                    ChildTbl = i
                                    strParentFind = True
                                    Exit For
                                End If
                            End If
                            ' On a match, Exit For leaves the flag True. Any non-match resets it,
                            ' so after the loop it is True only if some strid entry equals this
                            ' row's ParentLevelid.
                            strParentFind = False
                        Next
                        If strParentFind Then
                            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(mTbl1)("ParentKeys")) And Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(mTbl1)("ChildKeys")) Then
                                RelationNames(mcnt - 1, 0) = Trim(dsRpt.Tables(tborptlevel).Rows(mTbl1)("LevelHead"))
                                Cols = KeyMaker(Trim(dsRpt.Tables(tborptlevel).Rows(mTbl1)("ParentKeys")))
                                ' Both column loops run to Keycnt - 1 right after KeyMaker, so
                                ' Keycnt must hold the number of keys just parsed.
                                ReDim sColumns1(Keycnt - 1)
                                For j = 0 To CShort(Keycnt - 1)
                                    sColumns1(j) = dsdata.Tables(strid(ChildTbl)).Columns(Cols(j))
                                Next j
                                Cols = KeyMaker(Trim(dsRpt.Tables(tborptlevel).Rows(mTbl1)("ChildKeys")))
                                ReDim sColumns2(Keycnt - 1)
                                For j = 0 To CShort(Keycnt - 1)
                                    sColumns2(j) = dsdata.Tables(strid(mTbl1)).Columns(Cols(j))
                                Next j

                                RelationNames(mcnt - 1, 1) = strid(mTbl1)
                                ' Passing False creates no unique or foreign-key constraints, so
                                ' duplicate parent keys or child rows without a parent do not
                                ' raise here. For example, levels L1 (root), L2 under L1 and L3
                                ' under L2 give two relations and RelationCnt = 2.
                                relationlocal = New System.Data.DataRelation(RelationNames(mcnt - 1, 0), sColumns1, sColumns2, False)
                                dsdata.Relations.Add(relationlocal)
                                RelationCnt = mcnt
                                mcnt += 1
                            End If
                        End If
                    End If
                End If
            Next
            ' If an exception occurs before this line, the caller receives an empty new DataSet,
            ' not dsdata.
            NewDs = dsdata
        Catch ex As Exception
            ' Only error number 5 closes the form and clears isRelationSet. Any other error just
            ' shows its message.
            If Err.Number = 5 Then
                MsgBox("Relation can not be established", MsgBoxStyle.OKOnly)
                Me.Close()
                isRelationSet = False
            Else
                MsgBox(ex.Message & "Source=" & ex.Source, MsgBoxStyle.Critical)
            End If
        End Try
        Return NewDs
    End Function

    ''' <summary>
    ''' Compares names case-insensitively against the TABLE_NAME column and returns on the first
    ''' match. If no row matches, the function ends and returns the default False.
    ''' </summary>
    Private Function CheckTableNameInDb(ByVal ConTbl As DataTable, ByVal Tblname As String) As Boolean
        Dim dr As DataRow

        For Each dr In ConTbl.Rows
            If UCase(dr.Item("TABLE_NAME")) = UCase(Tblname) Then
                Return True
            End If

        Next
    End Function

#Region " Create Level "

    Private Sub CreateLevel(ByVal rptid As String)

#Region " Variable Declaration "

        Dim mCnt As Integer

#End Region

        Try
            ' Single quotes in rptid are doubled before it is placed in the SQL text. Ordering by
            ' RptLevelId fixes the row positions that later code uses as indexes.
            sStr = " Select * From " & tborptlevel & " WHERE rptid = '" & Replace(rptid, "'", "''") & "' AND DomainID = " & goSvr.DomainID & " Order By (RptLevelId)"
            goCn.OpenRecordsetEditable(dsRpt, sStr, mCn, tborptlevel)

            ' Opening of Table DataServer and querystore

            sStr = "Select * From " & tboDataServer & " Where DomainID = " & goSvr.DomainID
            goCn.OpenRecordsetEditable(dsRpt, sStr, mCn, tboDataServer)

            sStr = "Select * From " & tboQueryStore & " Where DomainID = " & goSvr.DomainID
            goCn.OpenRecordsetEditable(dsRpt, sStr, mCn, tboQueryStore)

            dsleveldata = FillingDataInDataSet(dsRpt)

            ' When no level rows exist for rptid, the form is closed instead of building grid
            ' columns.
            If isRelationSet Then
                If dsRpt.Tables(tborptlevel).Rows.Count <> 0 Then
                    CreateGridColumn(rptid)
                Else
                    Me.Close()
                End If
            End If
        Catch ex As Exception
            MyMain.CloseConnection(mCn)
            ' The loop is inclusive of ConCnt, so contmp must have at least ConCnt + 1 entries.
            For mCnt = 0 To ConCnt
                MyMain.CloseConnection(contmp(mCnt))
            Next
            MyMain.CloseConnection(mCn)
            MyMain.CloseConnection(TmpCon)
            MsgBox(ex.Message & "Source=" & ex.Source, MsgBoxStyle.Critical)
        End Try
    End Sub

#End Region

End Class
