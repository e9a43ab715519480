' Wires the main form's view, look-and-feel and print commands to the DevExpress grid and bar
' manager. PropertySet applies one named display option to a grid view and keeps the matching
' toolbar button and menu item in step with it. InitSkins builds one menu item per registered
' skin, and each item's click goes to OnSkinClick; the fixed skin buttons and the paint-style menu
' items switch the look of the bars and the grid together. The preview command sets print options
' on the grid views, binds MyGrid to PrintableComponentLink1 and shows a preview, and that link's
' header event draws page numbers, the date, the company name and the report heading. The handlers
' rely on form fields such as skinMask, the view arrays and their counts, and the report heading
' values.
Imports DevExpress.XtraPrinting

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Controls"
#End Region

#Region " Property Sets"
    ''' <summary>
    ''' Gridview is typed Object, so its members are resolved at run time and any view that exposes
    ''' them works. For each toggle, value sets the grid option and also syncs the toolbar button's
    ''' Hint, Checked state and the menu item's Down state. For example, "Show Indicator" with True
    ''' turns ShowIndicator on, checks tlbindicator, presses mnuindicator and sets the hint to "Hide
    ''' Indicator", which names what the next click does. A propertyname matching no Case changes
    ''' nothing.
    ''' </summary>
    Private Sub PropertySet(ByVal Gridview As Object, ByVal propertyname As String, ByVal value As Boolean)
        Dim wait As Cursor
        ' The previous cursor is saved here so that the last line can put it back after the wait
        ' cursor.
        wait = Cursor.Current
        Cursor.Current = Cursors.WaitCursor
        Select Case propertyname
            Case "Show Group Panel"
                Gridview.OptionsView.ShowGroupPanel = value
                If value = True Then
                    tlbgrouppanel.Hint = "Hide Group Panel"
                    tlbgrouppanel.Checked = True
                    mnugroup.Down = True
                Else
                    tlbgrouppanel.Hint = "Show Group Panel"
                    tlbgrouppanel.Checked = False
                    mnugroup.Down = False
                End If
            Case "Show Indicator"
                Gridview.OptionsView.ShowIndicator = value
                If value = True Then
                    tlbindicator.Hint = "Hide Indicator"
                    tlbindicator.Checked = True
                    mnuindicator.Down = True
                Else
                    tlbindicator.Hint = "Show Indicator"
                    tlbindicator.Checked = False
                    mnuindicator.Down = False
                End If
            Case "Show Summary Footer"
                Gridview.OptionsView.ShowFooter = value
                If value = True Then
                    tlbsummaryfot.Hint = "Hide Summary Footer"
                    tlbsummaryfot.Checked = True
                    mnusummary.Down = True
                Else
                    tlbsummaryfot.Hint = "Show Summary Footer"
                    tlbsummaryfot.Checked = False
                    mnusummary.Down = False
                End If
            Case "Show Group Summary Footer"
                ' Group footers use a mode enum rather than a Boolean, so True maps to
                ' VisibleAlways and False maps to Hidden.
                If value = True Then
                    Gridview.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.VisibleAlways
                Else
                    Gridview.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.Hidden
                End If
                If value = True Then
                    tlbgrpsummary.Hint = "Hide Group Summary Footer"
                    tlbgrpsummary.Checked = True
                    mnugrpfooter.Down = True
                Else
                    tlbgrpsummary.Hint = "Show Group Summary Footer"
                    tlbgrpsummary.Checked = False
                    mnugrpfooter.Down = False
                End If
            Case "Show Headers"
                Gridview.OptionsView.ShowColumnHeaders = value
                If value = True Then
                    tlbheader.Hint = "Hide Headers"
                    tlbheader.Checked = True
                    mnuheaders.Down = True
                Else
                    tlbheader.Hint = "Show Headers"
                    tlbheader.Checked = False
                    mnuheaders.Down = False
                End If
            Case "Show Bands"
                ' Only an AdvBandedGridView has bands. For any other view type this case does
                ' nothing, and the toolbar and menu state stay as they were.
                If TypeOf Gridview Is DevExpress.XtraGrid.Views.BandedGrid.AdvBandedGridView Then
                    Gridview.OptionsView.ShowBands = value
                    If value = True Then
                        tlbbands.Hint = "Hide Bands"
                        tlbbands.Checked = True
                        mnubands.Down = True
                    Else
                        tlbbands.Hint = "Show Bands"
                        tlbbands.Checked = False
                        mnubands.Down = False
                    End If
                End If
            Case "Show Vertical Lines"
                Gridview.OptionsView.ShowVertLines = value
                If value = True Then
                    tlbvertical.Hint = "Hide Vertical Lines"
                    tlbvertical.Checked = True
                    mnuvertical.Down = True
                Else
                    tlbvertical.Hint = "Show Vertical Lines"
                    tlbvertical.Checked = False
                    mnuvertical.Down = False
                End If
            Case "Show Horizontal Lines"
                Gridview.OptionsView.ShowHorzLines = value
                If value = True Then
                    tlbhorizontal.Hint = "Hide Horizontal Lines"
                    tlbhorizontal.Checked = True
                    mnuhorizontal.Down = True
                Else
                    tlbhorizontal.Hint = "Show Horizontal Lines"
                    tlbhorizontal.Checked = False
                    mnuhorizontal.Down = False
                End If
            ' Here the hint states the current selection mode ("Multi" when on) rather than the
            ' action the next click would take.
            Case "Multiselection Row"
                Gridview.OptionsSelection.MultiSelect = value
                If value = True Then
                    tlbmulticol.Hint = "Multi Selection Lines"
                    tlbmulticol.Checked = True
                    mnumultirow.Down = True
                Else
                    tlbmulticol.Hint = "Single Selection Lines"
                    tlbmulticol.Checked = False
                    mnumultirow.Down = False
                End If
            ' These two options and BestFit have no toolbar or menu state to keep in step. BestFit
            ' ignores value and resizes every column to fit its content.
            Case "Tool Tips"
                Gridview.OptionsDetail.EnableDetailToolTip = value
            Case "Incremental Search"
                Gridview.OptionsBehavior.AllowIncrementalSearch = value

            Case "BestFit"
                Gridview.BestFitColumns()
        End Select
        Cursor.Current = wait
    End Sub

#End Region
#Region " Skins"
    ''' <summary>
    ''' ForceInitialize runs first so that the bar controller and items exist before the paint style
    ''' is read. When skins are active, the caption shows skinMask followed by the active skin name.
    ''' The loop then adds one button per registered skin to the iPaintStyle1 submenu, named "bi"
    ''' plus the skin name, with a fresh Id from the bar manager. Every one of these buttons shares
    ''' the OnSkinClick handler.
    ''' </summary>
    Public Sub InitSkins()
        BarManager1.ForceInitialize()
        If BarManager1.GetController().PaintStyleName = "Skin" Then
            iPaintStyle1.Caption = skinMask + DevExpress.LookAndFeel.UserLookAndFeel.Default.ActiveSkinName
            iPaintStyle1.Hint = iPaintStyle1.Caption
        End If
        Dim cnt As DevExpress.Skins.SkinContainer
        For Each cnt In DevExpress.Skins.SkinManager.Default.Skins
            Dim item As New DevExpress.XtraBars.BarButtonItem(BarManager1, skinMask + cnt.SkinName)
            item.Name = "bi" + cnt.SkinName
            item.Id = BarManager1.GetNewItemId()
            iPaintStyle1.AddItem(item)
            AddHandler item.ItemClick, AddressOf OnSkinClick
        Next cnt
    End Sub
    Public Sub OnSkinClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        ' InitSkins builds each caption as skinMask plus the skin name, so removing the prefix
        ' recovers the name that SetSkinStyle expects.
        Dim skinName As String = e.Item.Caption.Replace(skinMask, "")
        DevExpress.LookAndFeel.UserLookAndFeel.Default.SetSkinStyle(skinName)
        ' Setting the bar paint style to "Skin" makes the bars follow the skin just applied. The
        ' submenu caption then shows that choice, and ImageIndex -1 removes any image so the text
        ' stands alone.
        BarManager1.GetController().PaintStyleName = "Skin"
        iPaintStyle1.Caption = e.Item.Caption
        iPaintStyle1.Hint = iPaintStyle1.Caption
        iPaintStyle1.ImageIndex = -1
    End Sub
    ''' <summary>
    ''' Buttons 17 to 21 apply the skins at positions 0 to 4 in the skin manager's list, so the skin
    ''' each one selects depends on registration order. An index at or past the skin count throws.
    ''' Unlike OnSkinClick, these handlers leave the iPaintStyle1 caption unchanged.
    ''' </summary>
    Private Sub BarButtonItem17_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem17.ItemClick

        Dim skinName As String = DevExpress.Skins.SkinManager.Default.Skins()(0).SkinName
        DevExpress.LookAndFeel.UserLookAndFeel.Default.SetSkinStyle(skinName)
        BarManager1.GetController().PaintStyleName = "Skin"
    End Sub
    Private Sub BarButtonItem18_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem18.ItemClick

        Dim skinName As String = DevExpress.Skins.SkinManager.Default.Skins()(1).SkinName
        DevExpress.LookAndFeel.UserLookAndFeel.Default.SetSkinStyle(skinName)
        BarManager1.GetController().PaintStyleName = "Skin"
    End Sub
    Private Sub BarButtonItem19_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem19.ItemClick

        Dim skinName As String = DevExpress.Skins.SkinManager.Default.Skins()(2).SkinName
        DevExpress.LookAndFeel.UserLookAndFeel.Default.SetSkinStyle(skinName)
        BarManager1.GetController().PaintStyleName = "Skin"
    End Sub
    Private Sub BarButtonItem20_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem20.ItemClick

        Dim skinName As String = DevExpress.Skins.SkinManager.Default.Skins()(3).SkinName
        DevExpress.LookAndFeel.UserLookAndFeel.Default.SetSkinStyle(skinName)
        BarManager1.GetController().PaintStyleName = "Skin"
    End Sub
    Private Sub BarButtonItem21_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem21.ItemClick

        Dim skinName As String = DevExpress.Skins.SkinManager.Default.Skins()(4).SkinName
        DevExpress.LookAndFeel.UserLookAndFeel.Default.SetSkinStyle(skinName)
        BarManager1.GetController().PaintStyleName = "Skin"
    End Sub

#End Region

#Region " CurrentView & MainView functions"
    ''' <summary>
    ''' FocusedView can be a detail view inside the grid rather than the top-level one, while
    ''' MainView is always the first entry in Views. Both properties are untyped, so callers use
    ''' them late-bound.
    ''' </summary>
    Private ReadOnly Property CurrentView()
        Get
            Return MyGrid.FocusedView
        End Get
    End Property
    Private ReadOnly Property MainView()
        Get
            Return MyGrid.Views(0)
        End Get
    End Property
#End Region
#Region "Click Procedures and DrawMenu Events"

    ''' <summary>
    ''' Each menu paint handler passes a background colour, a text colour and a title to the shared
    ''' Item_PaintMenuBar routine.
    ''' </summary>
    Private Sub mnufile_PaintMenuBar(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.BarCustomDrawEventArgs) Handles mnufile.PaintMenuBar
        Item_PaintMenuBar(e, SystemColors.ActiveCaption, Color.White, " ZallaVo")
    End Sub
    Private Sub mnuview_PaintMenuBar(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.BarCustomDrawEventArgs) Handles mnuview.PaintMenuBar
        Item_PaintMenuBar(e, SystemColors.ActiveCaption, Color.White, "L o o k   A n d   F e e l")
    End Sub

    Private Sub mnuhelp_PaintMenuBar(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.BarCustomDrawEventArgs) Handles mnuhelp.PaintMenuBar
        Item_PaintMenuBar(e, SystemColors.ActiveCaption, Color.White, " Help")
    End Sub
    ''' <summary>
    ''' Each style item first sets the bar paint style and resets the bar defaults. It then switches
    ''' the grid to a paired style and marks the chosen item through checkthestyle. The pairings are
    ''' Office2000 with UltraFlat, Office2003 with Style3D, WindowsXP with WindowsXP, and OfficeXP
    ''' with MixedXP.
    ''' </summary>
    Private Sub mnudefault_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnudefault.ItemClick
        BarManager1.GetController().PaintStyleName = "Default"
        BarManager1.GetController().ResetStyleDefaults()
        MyGrid.SwitchPaintStyle("Default")
        checkthestyle(mnudefault)
    End Sub
    Private Sub mnuuflat_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuuflat.ItemClick
        BarManager1.GetController().PaintStyleName = "Office2000"
        BarManager1.GetController().ResetStyleDefaults()
        MyGrid.SwitchPaintStyle("UltraFlat")
        checkthestyle(mnuuflat)
    End Sub
    Private Sub mnuoffice_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuoffice.ItemClick
        BarManager1.GetController().PaintStyleName = "Office2003"
        BarManager1.GetController().ResetStyleDefaults()
        MyGrid.SwitchPaintStyle("Style3D")
        checkthestyle(mnuoffice)
    End Sub
    Private Sub mnuxp_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuxp.ItemClick
        BarManager1.GetController().PaintStyleName = "WindowsXP"
        BarManager1.GetController().ResetStyleDefaults()
        MyGrid.SwitchPaintStyle("WindowsXP")
        checkthestyle(mnuxp)
    End Sub
    Private Sub mnumixed_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnumixed.ItemClick
        BarManager1.GetController().PaintStyleName = "OfficeXP"
        BarManager1.GetController().ResetStyleDefaults()
        MyGrid.SwitchPaintStyle("MixedXP")
        checkthestyle(mnumixed)
    End Sub
    Private Sub mnuexit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuexit.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each printed page header gets "Page n of m" on the far (right) side and the date as
    ''' dd-MM-yyyy on the near side. Both use a zero-width rectangle one font line high, and
    ''' AutoWidth sizes that rectangle to the text. The company name is centred at 12 pt in a box
    ''' 600 wide and 40 high. The heading is centred at 8 pt at y 30 with a height of 20, so it sits
    ''' over the lower part of the company box.
    ''' </summary>
    Private Sub PrintableComponentLink1_CreatePageHeader(ByVal sender As Object, ByVal e As DevExpress.XtraPrinting.CreateAreaEventArgs) Handles PrintableComponentLink1.CreateInnerPageHeaderArea
        Dim pageInfoBrick As DevExpress.XtraPrinting.PageInfoBrick
        Dim textBrick1 As DevExpress.XtraPrinting.TextBrick
        Dim textBrick2 As DevExpress.XtraPrinting.TextBrick
        Dim pageInfoStr As String
        Dim rect As RectangleF
        pageInfoStr = "Page {0} of {1}"
        e.Graph.Font = e.Graph.DefaultFont
        ' A transparent back colour keeps the header bricks from painting a fill behind the text.
        e.Graph.BackColor = Color.Transparent
        rect = New RectangleF(0, 0, 0, e.Graph.Font.Height)
        pageInfoBrick = e.Graph.DrawPageInfo(DevExpress.XtraPrinting.PageInfo.NumberOfTotal, pageInfoStr, Color.Black, rect, BorderSide.None)
        pageInfoBrick.Alignment = BrickAlignment.Far
        pageInfoBrick.AutoWidth = True

        pageInfoBrick = e.Graph.DrawPageInfo(DevExpress.XtraPrinting.PageInfo.DateTime, "dd-MM-yyyy", Color.Black, rect, BorderSide.None)
        pageInfoBrick.Alignment = BrickAlignment.Near
        pageInfoBrick.AutoWidth = True

        textBrick1 = e.Graph.DrawString(RptCoName, Color.Navy, New RectangleF(0, 0, 600, 40), BorderSide.None)
        textBrick1.Font = New Font("Arial", 12)
        textBrick1.StringFormat = New DevExpress.XtraPrinting.BrickStringFormat(StringAlignment.Center)
        If DateRange = False Then
            textBrick2 = e.Graph.DrawString(reporthead, Color.Navy, New RectangleF(0, 30, 600, 20), BorderSide.None)
        Else
            textBrick2 = e.Graph.DrawString(reporthead, Color.Navy, New RectangleF(0, 30, 600, 20), BorderSide.None)
        End If
        textBrick2.Font = New Font("Arial", 8)
        textBrick2.StringFormat = New DevExpress.XtraPrinting.BrickStringFormat(StringAlignment.Center)
    End Sub

    ''' <summary>
    ''' The Help menu and button 23 both open the about form modally.
    ''' </summary>
    Private Sub mnuhelp_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuhelp.ItemClick
        Dim objAbout As New frmAboutUs
        objAbout.ShowDialog()
    End Sub

    Private Sub BarButtonItem23_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem23.ItemClick
        Dim objAbout As New frmAboutUs
        objAbout.ShowDialog()
    End Sub

    ''' <summary>
    ''' This handler builds and shows a print preview. When GridDisplayTbName is "All", it prepares
    ''' every view in the three arrays: banded and plain grid views print their details with all
    ''' details and groups expanded, while card views only turn off print styles. Otherwise only the
    ''' focused view is changed. Turning off UsePrintStyles makes the printout use the on-screen
    ''' appearance. A zero count skips its loop.
    ''' </summary>
    Private Sub mnucolor_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnucolor.ItemClick
        Dim i As Short
        Dim wait As Cursor
        wait = Cursor.Current
        Cursor.Current = Cursors.WaitCursor
        ' The Finally block closes this wait dialog and restores the cursor even if building the
        ' document throws.
        dlg = New DevExpress.Utils.WaitDialogForm("Generating Preview...", "telleDor Reporting")
        Try
        If GridDisplayTbName = "All" Then
            For i = 0 To AdvGridCnt - 1
                AdGridViews(i).OptionsPrint.PrintDetails = True
                AdGridViews(i).OptionsPrint.ExpandAllDetails = True
                AdGridViews(i).OptionsPrint.ExpandAllGroups = True
                AdGridViews(i).OptionsPrint.UsePrintStyles = False
            Next
            For i = 0 To GridCnt - 1
                GridViews(i).OptionsPrint.PrintDetails = True
                GridViews(i).OptionsPrint.ExpandAllDetails = True
                GridViews(i).OptionsPrint.ExpandAllGroups = True
                GridViews(i).OptionsPrint.UsePrintStyles = False
            Next
            For i = 0 To CardCnt - 1
                CardViews(i).OptionsPrint.UsePrintStyles = False
            Next
        Else
            CurrentView.OptionsPrint.UsePrintStyles = False
        End If
        ' The preview is built only when the printing library is available; otherwise the user
        ' gets a message instead.
        If DevExpress.XtraPrinting.PrintHelper.IsPrintingAvailable Then
            ' The component is set each time so that the link renders MyGrid with the options just
            ' applied. CreateDocument raises the page header event handled above.
            Me.PrintableComponentLink1.Component = MyGrid
            Me.PrintableComponentLink1.CreateDocument()
            Me.PrintableComponentLink1.ShowPreview()
        Else
            MessageBox.Show(Me, "XtraPrinting Library is not found...", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Finally
            dlg.Close()
            Cursor.Current = wait
        End Try
    End Sub
#End Region
End Class
