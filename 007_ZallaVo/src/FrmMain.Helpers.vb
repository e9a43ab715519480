' Support routines for the main form. They style the export progress bar and paint bar captions as
' vertical gradient strips with shadowed, rotated text. They keep menu and toolbar toggle states
' matched to the options of CurrentView, and change those options on one view or on every view.
' They also export the current view, save and restore its XML layout, and open the exported file.
' Export progress moves the shared progress bar through Export_Progerss, and OpenFile later resets
' it to zero. ShowSaveFileDialog returns an empty string on cancel, which the layout routines
' treat as "do nothing".
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Export
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports System.Data.OleDb
Imports Microsoft.VisualBasic

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Progress Bar"
    ''' <summary>
    ''' Sets a fixed position and size, a percent readout and a purple-to-light-yellow broken style
    ''' on the progress bar that export progress later drives.
    ''' </summary>
    Private Sub SetProgressBar()

        progress.Properties.PercentView = True
        progress.Left = 200
        progress.Top = 5
        progress.Width = 300
        progress.Properties.ProgressViewStyle = DevExpress.XtraEditors.Controls.ProgressViewStyle.Broken
        progress.Properties.StartColor = Color.Purple
        progress.Properties.EndColor = Color.LightYellow

    End Sub
#End Region
#Region "Paint command bar functions"
    ''' <summary>
    ''' Rotates the Graphics by -90 degrees and leaves it rotated, so the caller must call
    ''' ResetTransform after drawing. In the rotated space, X is shifted by the bar's height and the
    ''' width becomes that height, so text runs along the bar's long side. For r = (10, 20, 24,
    ''' 100), the result is X = 10 - 100 + 5 = -85, with width 100 and height 100.
    ''' </summary>
    Private Function CaptionTransform(ByVal g As Graphics, ByVal r As Rectangle) As RectangleF
        g.RotateTransform(-90)
        Dim result As New RectangleF(r.X, r.Y, r.Width, r.Height)
        result.X = r.X - r.Height + 5
        result.Width = result.Height
        Return result
    End Function

    ''' <summary>
    ''' Copies the view's option flags into the matching menu buttons (Down) and toolbar items
    ''' (Checked). Each hint names the action a click would take, so a checked item offers "Hide".
    ''' </summary>
    Private Sub MenuApply()


        ' Band toggles exist only for advanced banded views; other view types leave them
        ' untouched.
        If TypeOf CurrentView Is AdvBandedGridView Then
            mnubands.Down = CurrentView.OptionsView.ShowBands
            tlbbands.Checked = CurrentView.OptionsView.ShowBands
            If tlbbands.Checked Then
                tlbbands.Hint = "Hide bands"
            Else
                tlbbands.Hint = "Show bands"
            End If
        End If
        ' Card views lack these grid options, so every item in the Else branch keeps its previous
        ' state.
        If TypeOf CurrentView Is CardView Then

        Else
            mnugroup.Down = CurrentView.OptionsView.ShowGroupPanel
            mnuindicator.Down = CurrentView.OptionsView.ShowIndicator
            mnuheaders.Down = CurrentView.OptionsView.ShowColumnHeaders
            mnuhorizontal.Down = CurrentView.OptionsView.ShowHorzLines
            mnuvertical.Down = CurrentView.OptionsView.ShowVertLines
            ' These menu items are set to fixed values rather than read from the view.
            mnucolumn.Down = False
            mnuautopre.Down = CurrentView.OptionsView.ShowPreview
            mnumultirow.Down = CurrentView.OptionsSelection.MultiSelect
            ' Any footer mode other than Hidden counts as shown.
            If CurrentView.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.Hidden Then
                mnugrpfooter.Down = False
            Else
                mnugrpfooter.Down = True
            End If
            mnucomgroup.Down = False
            mnusummary.Down = True
            tlbgrouppanel.Checked = CurrentView.OptionsView.ShowGroupPanel

            If tlbgrouppanel.Checked Then
                tlbgrouppanel.Hint = "Hide Group Panel"
            Else
                tlbgrouppanel.Hint = "Show Group Panel"
            End If

            tlbindicator.Checked = CurrentView.OptionsView.ShowIndicator

            If tlbindicator.Checked Then
                tlbindicator.Hint = "Hide Indicator"
            Else
                tlbindicator.Hint = "Show Indicator"
            End If

            tlbheader.Checked = CurrentView.OptionsView.ShowColumnHeaders

            If tlbheader.Checked Then
                tlbheader.Hint = "Hide Headers"
            Else
                tlbheader.Hint = "Show Headers"
            End If

            tlbhorizontal.Checked = CurrentView.OptionsView.ShowHorzLines
            If tlbhorizontal.Checked Then
                tlbhorizontal.Hint = "Hide Horizontal Lines"
            Else
                tlbhorizontal.Hint = "Show Horizontal Lines"
            End If


            tlbvertical.Checked = CurrentView.OptionsView.ShowVertLines
            If tlbvertical.Checked = True Then
                tlbvertical.Hint = "Hide Vertical Lines"
            Else
                tlbvertical.Hint = "Show Vertical Lines"
            End If

            tlbmulticol.Checked = CurrentView.OptionsSelection.MultiSelect
            If tlbmulticol.Checked = True Then
                tlbmulticol.Hint = "Single Selection Lines"
            Else
                tlbmulticol.Hint = "Multi Selection Lines"
            End If

            If CurrentView.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.Hidden Then
                tlbgrpsummary.Checked = False
            Else
                tlbgrpsummary.Checked = True
            End If

            If tlbgrpsummary.Checked Then
                tlbgrpsummary.Hint = "Hide Group Summary Footer"
            Else
                tlbgrpsummary.Hint = "Show Group Summary Footer"
            End If

            tlbsummaryfot.Checked = True

            If tlbsummaryfot.Checked Then
                tlbsummaryfot.Hint = "Hide Summary Footer"
            Else
                tlbsummaryfot.Hint = "Show Summary Footer"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Custom-draws a command bar: a gradient background, then the caption drawn twice for a
    ''' drop-shadow effect. It sets Handled so the bar's default painting is skipped.
    ''' </summary>
    Private Sub Item_PaintMenuBar(ByVal e As DevExpress.XtraBars.BarCustomDrawEventArgs, ByVal C1 As System.Drawing.Color, ByVal C2 As System.Drawing.Color, ByVal Caption As String)

        Dim r As RectangleF = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        ' Growing the brush rectangle past the bounds keeps the gradient from wrapping a band of
        ' the opposite color onto the edge pixels.
        r.Inflate(1, 1)
        Dim b As New LinearGradientBrush(r, C1, C2, -90)
        e.Graphics.FillRectangle(b, e.Bounds)
        b.Dispose()
        ' From here on, e.Graphics is rotated until the ResetTransform below.
        r = CaptionTransform(e.Graphics, e.Bounds)

        Dim f As Font = New Font("Verdana", 9, FontStyle.Bold)
        e.Graphics.DrawString(Caption, f, Brushes.Black, r)
        ' The white pass is offset one pixel up-left of the black pass, so the black shows as a
        ' shadow.
        r.X = r.X - 1
        r.Y = r.Y - 1
        e.Graphics.DrawString(Caption, f, Brushes.White, r)
        f.Dispose()
        e.Graphics.ResetTransform()
        e.Handled = True
    End Sub
#End Region
#Region "Can be placed into module"

    ''' <summary>
    ''' Makes the five style buttons act like radio buttons. All are cleared first and the given one
    ''' is set last, so it stays down even when it is one of the five.
    ''' </summary>
    Public Sub checkthestyle(ByVal mnuname As DevExpress.XtraBars.BarButtonItem)

        mnudefault.Down = False
        mnuuflat.Down = False
        mnuoffice.Down = False
        mnuxp.Down = False
        mnumixed.Down = False
        mnuname.Down = True

    End Sub
    ''' <summary>
    ''' Asks, then starts the file through the shell "Open" verb. Any failure to start it is
    ''' reported, not thrown. The progress bar is reset whether or not the file was opened.
    ''' </summary>
    Private Sub OpenFile(ByVal fileName As String)
        If MessageBox.Show("Do you want to open this file?", "Export To...", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Try
                Dim proc As New Process()
                proc.StartInfo.FileName = fileName
                proc.StartInfo.Verb = "Open"
                proc.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                proc.Start()
            Catch
                MessageBox.Show(Me, "Cannot find an application on your system suitable for openning the file with exported data.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Hand)

            End Try
        End If
        progress.Position = 0
    End Sub

    ''' <summary>
    ''' Exports CurrentView through the given provider. The wait cursor is shown until ExportTo
    ''' returns, and progress events feed the progress bar.
    ''' </summary>
    Private Sub ExportTo(ByVal provider As DevExpress.XtraExport.IExportProvider, ByVal expanded As Boolean)
        Dim oldCursor As System.Windows.Forms.Cursor
        oldCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        dlg.Caption = "Exporting Report....."

        Dim link As BaseExportLink = CurrentView.CreateExportLink(provider)
        ' Card views produce a link that is not a GridViewExportLink, so the cast and the
        ' ExpandAll setting are skipped for them.
        If MyGrid.MainView.GetType.ToString <> "DevExpress.XtraGrid.Views.Card.CardView" Then
            If expanded = True Then
                CType(link, GridViewExportLink).ExpandAll = True
            ElseIf expanded = False Then
                CType(link, GridViewExportLink).ExpandAll = False
            End If
        End If


        ' The handler is attached before ExportTo starts, so progress from the whole run reaches
        ' the bar.
        AddHandler link.Progress, AddressOf Export_Progerss
        link.ExportTo(True)
        System.Windows.Forms.Cursor.Current = oldCursor
    End Sub
    Private Sub Export_Progerss(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Export.ProgressEventArgs)
        ' Only the Document phase moves the bar. Update repaints at once, because the export runs
        ' on the UI thread and normal painting would wait until it finishes.
        If e.Phase = DevExpress.XtraGrid.Export.ExportPhase.Document Then
            progress.Position = e.Position
            Me.Update()
        End If
    End Sub
    ''' <summary>
    ''' Returns the chosen path, or an empty string when the dialog is cancelled. The local dlg
    ''' hides the form's dlg field inside this function.
    ''' </summary>
    Private Function ShowSaveFileDialog(ByVal title As String, ByVal filter As String) As [String]
        Dim dlg As New SaveFileDialog()
        Dim ind As Integer
        Dim fileName As [String] = Application.ProductName
        ' The default name is the text after the last dot of ProductName. For example,
        ' "Suite.Viewer" gives ind = 6 and the name "Viewer". With no dot, LastIndexOf returns -1,
        ' ind becomes 0, and the whole name is kept.
        ind = fileName.LastIndexOf(".") + 1
        If ind > 0 Then
            fileName = fileName.Substring(ind, fileName.Length - ind)
        End If
        dlg.Title = "Export To " + title
        dlg.FileName = fileName
        dlg.Filter = filter
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Return dlg.FileName
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' Trim makes a name made only of spaces count as none. The layout is read into CurrentView.
    ''' </summary>
    Private Sub RestoreLayoutFromXmlFile(ByVal fname As String, ByVal gridview As Object, ByVal conn As OleDbConnection, ByVal query As String)

        If Trim(fname) <> "" Then
            dlg.Caption = "Restoreing Layout"
            CurrentView.RestoreLayoutFromXml(fname)
        End If
    End Sub

    ''' <summary>
    ''' An empty name, such as a cancelled ShowSaveFileDialog, leaves the layout unsaved.
    ''' </summary>
    Private Sub SaveLayoutToXml(ByVal fname As String, ByVal gridview As Object)
        If fname = "" Then Exit Sub
        dlg.Caption = "Saveing Layout"
        CurrentView.SaveLayoutToXml(fname)
    End Sub




    ''' <summary>
    ''' "BestFit" acts only on CurrentView. Any other property name goes to PropertySet, either for
    ''' every banded and plain grid view when GridDisplayTbName is "All", or for CurrentView only.
    ''' </summary>
    Private Sub GridProperties(ByVal PropertyName As String, ByVal value As Boolean)
        Dim cnt, upper, k As Short

        If PropertyName = "BestFit" Then
            If CurrentView.GetType().Name <> "CardView" Then
                CurrentView.BestFitColumns()
            Else
                MsgBox("This Feature is not available for CardView")
            End If
        Else
            If GridDisplayTbName = "All" Then
                ' The loops cover only the stored advanced banded and plain grid views. Card views
                ' are not included.
                For cnt = 0 To AdvGridCnt - 1
                    PropertySet(AdGridViews(cnt), PropertyName, value)
                Next
                For cnt = 0 To GridCnt - 1
                    PropertySet(GridViews(cnt), PropertyName, value)
                Next

                ' The message appears only when card views are the only views present, because
                ' then neither loop changed anything.
                If CardCnt > 0 And AdvGridCnt = 0 And GridCnt = 0 Then
                    MsgBox("This feature is not applicable for CardView")
                End If

            Else
                PropertySet(CurrentView, PropertyName, value)
            End If
        End If
    End Sub
#End Region

End Class
