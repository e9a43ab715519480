using System;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraBars;
using DevExpress.XtraPrinting;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraPrinting.Localization;

namespace DevExpress.XtraPrinting.Preview {
	using DevExpress.XtraPrinting.Control;

	/// <summary>
	/// A configurator for a PrintBarManager object.
	/// </summary>
	public class PrintBarManagerConfigurator: BarManagerConfigurator {
		/// <summary>
		/// Registry subkey path, written as a verbatim string so the backslashes stay literal.
		/// </summary>
		internal const string LayoutVersionKey = @"Software\Developer Express\XtraPrinting\PrintBarManager";
		internal const string LayoutVersionName = "PreviewLayoutVersion";
		internal const string LayoutVersionValue = "1.0";
		DevExpress.XtraBars.Bar previewBar;
		DevExpress.XtraBars.Bar previewStatus;
		DevExpress.XtraBars.Bar menuBar;
		bool itemsEnabled;
		MultiplePagesControlContainer multiplePagesControlContainer;
		ColorPopupControlContainer colorPopupControlContainer;

		/// <summary>
		/// Gets a configured PrintBarManager object.
		/// </summary>
		public PrintBarManager PrintBarManager { get { return manager as PrintBarManager; } }

		/// <summary>
		/// Maps each PrintingSystemCommand to the one bar item created for it. The menu builder
		/// looks items up here, so each command can own only one item.
		/// </summary>
		System.Collections.Hashtable itemTable = new System.Collections.Hashtable();

		/// <summary>
		/// Initializes a new instance of the PrintBarManagerConfigurator  class.
		/// </summary>
		/// <param name="manager">A PrintBarManager object to be configured.</param>
		public PrintBarManagerConfigurator(PrintBarManager manager) : base(manager) {
		}

		/// <summary>
		/// Configures a PrintBarManager object.
		/// </summary>
		public override void Configure() {
			// Only forwards to the base; all building happens in GonfigInternal.
			base.Configure();
		}

		#region internal members
		/// <summary>
		/// Performs component layout configuration.
		/// </summary>
		protected override void GonfigInternal() {
			// Bars must exist before items, because the item builders add links to the previewBar,
			// previewStatus and menuBar fields, which are null until this runs.
			CreateBars();
			CreateItems();
		}
		#endregion

		#region Create
		/// <summary>
		/// Creates a toolbar, status and menu bars.
		/// </summary>
		protected virtual void CreateBars() {
			// The toolbar is handed to PrintBarManager so the manager can reach it later.
			previewBar = AddBar("Toolbar", 0, 0, BarDockStyle.Top, PreviewLocalizer.GetString(PreviewStringId.BarText_Toolbar));
			PrintBarManager.PreviewBar = previewBar;
			previewStatus = AddStatusBar("Status Bar", 0, 0, BarDockStyle.Bottom, PreviewLocalizer.GetString(PreviewStringId.BarText_StatusBar));
			menuBar = AddMainMenuBar("Main Menu", 0, 0, BarDockStyle.Top, PreviewLocalizer.GetString(PreviewStringId.BarText_MainMenu));
		}
		/// <summary>
		/// Creates the default bar item for a specific bar manager.
		/// </summary>
		/// <param name="barLinksHolder">A BarLinksHolder object, to which the created item should be added.</param>
		/// <param name="barItem">A BarItem object.</param>
		/// <param name="caption">A string value that specifies the item caption.</param>
		/// <param name="id">An integer value that specifies the item identifier.</param>
		/// <param name="name">A string value that specifies the item name.</param>
		/// <param name="enabled">A Boolean value that specifies whether the item is enabled.</param>
		/// <param name="hint">A string value that specifies the item hint.</param>
		/// <param name="imageIndex">An integer value that binds the item to the one of the images in the Images collection of a form that uses the item.</param>
		/// <param name="beginGroup">true to display the item within a new group; otherwise, false.</param>
		protected override BarItem AddBarItem(BarLinksHolder barLinksHolder, BarItem barItem, string caption, int 
			id, string name, bool enabled, string hint, int imageIndex, bool beginGroup) {
			// The base return value is ignored; the same instance that was passed in is returned.
			base.AddBarItem(barLinksHolder, barItem, caption, id, name, enabled, hint, imageIndex, beginGroup);
			if(barItem is PrintPreviewBarItem) {
				// Hashtable.Add throws ArgumentException if the command is already a key, so a
				// second item for the same command fails here.
				itemTable.Add(((PrintPreviewBarItem)barItem).Command, barItem);
			}
			return barItem;
		}
		/// <summary>
		/// Creates and returns a new DevExpress.XtraBars.Bar object.
		/// </summary>
		/// <returns>A new DevExpress.XtraBars.Bar object.</returns>
		protected override DevExpress.XtraBars.Bar CreateBar() {
			// Bars requested through CreateBar are PreviewBar instances rather than plain Bar
			// objects.
			return new PreviewBar();
		}
		/// <summary>
		/// Creates a PrintPreviewStaticItem object from the default bar item using the specified parameters.
		/// </summary>
		/// <param name="barLinksHolder">A BarLinksHolder object, to which the created item should be added.</param>
		/// <param name="barItem">A PrintPreviewStaticItem object from which the return value is created.</param>
		/// <param name="caption">A string value that specifies the item caption.</param>
		/// <param name="id">An integer value that specifies the item identifier.</param>
		/// <param name="name">A string value that specifies the item name.</param>
		/// <param name="enabled">A Boolean value that specifies whether the item is enabled.</param>
		/// <param name="hint">A string value that specifies the item hint.</param>
		/// <param name="imageIndex">An integer value that binds the item to the one of the images in the Images collection of a form that uses the item.</param>
		/// <param name="beginGroup">true to display the item within a new group; otherwise, false.</param>
		protected virtual PrintPreviewStaticItem AddPrintPreviewStaticItem(BarLinksHolder barLinksHolder,
			PrintPreviewStaticItem barItem, string caption, int id, string name, bool enabled, string hint, int 
				imageIndex, bool beginGroup) {
			AddBarItem(barLinksHolder, barItem, caption, id, name, enabled, hint, imageIndex, beginGroup);
			// Sizes the item to its content; the width of 200 is set afterwards.
			barItem.AutoSize = DevExpress.XtraBars.BarStaticItemSize.Content;
			barItem.Width = 200;
			return barItem;
		}
		/// <summary>
		/// Creates the bar items for preview, toolbar, status and menu bars.
		/// </summary>
		void CreateItems() {
			// The order matters: the menu builder finds its items in itemTable, which is filled
			// only by the toolbar builder. Running menus first would leave them empty without any
			// error.
			CreatePreviewStatusItems();
			CreatePreviewBarItems();
			CreateMenuItems();
			CreateDropDownMenusItems();
		}
		/// <summary>
		/// Creates the status bar items.
		/// </summary>
		void CreatePreviewStatusItems() {
			// Status items are always enabled, whatever itemsEnabled says. They have no image (-1)
			// and an empty hint.
			AddPrintPreviewStaticItem(previewStatus, new PrintPreviewStaticItem("CurrentPageNo"), 
					PreviewLocalizer.GetString(PreviewStringId.SB_CurrentPageNo), 0, "bsiCurrentPageNo", true, 
					System.String.Empty, -1, false);
			AddPrintPreviewStaticItem(previewStatus, new PrintPreviewStaticItem("TotalPageNo"), 
				PreviewLocalizer.GetString(PreviewStringId.SB_TotalPageNo), 0, "bsiTotalPageNo", true, 
				System.String.Empty, -1, false);
			AddPrintPreviewStaticItem(previewStatus, new PrintPreviewStaticItem("ZoomFactor"), 
				PreviewLocalizer.GetString(PreviewStringId.SB_ZoomFactor), 0, "bsiZoomFactor", true, 
				System.String.Empty, -1, false);
		}
		/// <summary>
		/// Creates the preview toolbar items.
		/// </summary>
		void CreatePreviewBarItems() {
			// Each command item is created exactly once. Creating another with the same command
			// would throw when it is registered in itemTable.
			PrintPreviewBarItem bbiDocMap = new PrintPreviewBarItem(PrintingSystemCommand.DocumentMap);
			PrintPreviewBarItem bbiFind = new PrintPreviewBarItem(PrintingSystemCommand.Find);
			PrintPreviewBarItem bbiHandTool = new PrintPreviewBarItem(PrintingSystemCommand.HandTool);
			PrintPreviewBarItem bbiCustomize = new PrintPreviewBarItem(PrintingSystemCommand.Customize);
			PrintPreviewBarItem bbiPrint = new PrintPreviewBarItem(PrintingSystemCommand.Print);
			PrintPreviewBarItem bbiPrintDirect = new PrintPreviewBarItem(PrintingSystemCommand.PrintDirect);
			PrintPreviewBarItem bbiPageSetup = new PrintPreviewBarItem(PrintingSystemCommand.PageSetup);
			PrintPreviewBarItem bbiEditPageHF = new PrintPreviewBarItem(PrintingSystemCommand.EditPageHF);
			PrintPreviewBarItem bbiMagnifier = new PrintPreviewBarItem(PrintingSystemCommand.Magnifier);
			PrintPreviewBarItem bbiZoomIn = new PrintPreviewBarItem(PrintingSystemCommand.ZoomIn);
			PrintPreviewBarItem bbiZoomOut = new PrintPreviewBarItem(PrintingSystemCommand.ZoomOut);
			PrintPreviewBarItem bbiShowFirstPage = new PrintPreviewBarItem(PrintingSystemCommand.ShowFirstPage);
			PrintPreviewBarItem bbiShowPrevPage = new PrintPreviewBarItem(PrintingSystemCommand.ShowPrevPage);
			PrintPreviewBarItem bbiShowNextPage = new PrintPreviewBarItem(PrintingSystemCommand.ShowNextPage);
			PrintPreviewBarItem bbiShowLastPage = new PrintPreviewBarItem(PrintingSystemCommand.ShowLastPage);
			PrintPreviewBarItem bbiMultiplePages = new PrintPreviewBarItem(PrintingSystemCommand.MultiplePages);
			PrintPreviewBarItem bbiFillBackground = new PrintPreviewBarItem(PrintingSystemCommand.FillBackground);
			PrintPreviewBarItem bbiWaterMark = new PrintPreviewBarItem(PrintingSystemCommand.Watermark);
			PrintPreviewBarItem bbiExportFile = new PrintPreviewBarItem(PrintingSystemCommand.ExportFile);
			PrintPreviewBarItem bbiSendFile = new PrintPreviewBarItem(PrintingSystemCommand.SendFile);
			PrintPreviewBarItem bbiClosePreview = new PrintPreviewBarItem(PrintingSystemCommand.ClosePreview);
			
			// This must run before the container assignments below; until then both container
			// fields are null.
			CreateContainers();

			colorPopupControlContainer.Item = bbiFillBackground;

			// itemsEnabled is never assigned in this class, so it keeps its default of false and
			// the toolbar items are added disabled.
			AddBarItem(previewBar, bbiDocMap, PreviewLocalizer.GetString(PreviewStringId.TB_TTip_Map), 0, "bbiDocumentMap", 
				itemsEnabled, PreviewLocalizer.GetString(PreviewStringId.TB_TTip_Map), 19, false);
			bbiDocMap.ButtonStyle = BarButtonStyle.Check;

			AddBarItem(previewBar, bbiFind, PreviewLocalizer.GetString(PreviewStringId.TB_TTip_Search), 0, "bbiFind", itemsEnabled, 
				PreviewLocalizer.GetString(PreviewStringId.TB_TTip_Search), 20, false);
			// Hidden items are still added and registered in itemTable, so their commands keep a
			// bar item.
			bbiFind.Visibility = BarItemVisibility.Never;

			AddBarItem(previewBar, bbiCustomize, PreviewLocalizer.GetString(PreviewStringId.TB_TTip_Customize), 0, "bbiCustomize", 
				itemsEnabled, PreviewLocalizer.GetString(PreviewStringId.TB_TTip_Customize), 14, true);
			bbiCustomize.ButtonStyle = BarButtonStyle.Check;
			bbiCustomize.Visibility = BarItemVisibility.Never;

			AddBarItem(previewBar, bbiPrint, PreviewLocalizer.GetString(PreviewStringId.MenuItem_Print), 0, "bbiPrint", itemsEnabled, 
				PreviewLocalizer.GetString(PreviewStringId.TB_TTip_Print), 0, true);
			bbiPrint.ButtonStyle = BarButtonStyle.Check;

			AddBarItem(previewBar, bbiPrintDirect, PreviewLocalizer.GetString(PreviewStringId.MenuItem_PrintDirect), 0, 
				"bbiPrintDirect", itemsEnabled, PreviewLocalizer.GetString(PreviewStringId.TB_TTip_PrintDirect), 1, false);

			AddBarItem(previewBar, bbiPageSetup, PreviewLocalizer.GetString(PreviewStringId.MenuItem_PageSetup), 0, "bbiPageSetup", 
				itemsEnabled, PreviewLocalizer.GetString(PreviewStringId.TB_TTip_PageSetup), 2, false);
			bbiPageSetup.ButtonStyle = BarButtonStyle.Check;

			AddBarItem(previewBar, bbiEditPageHF, PreviewLocalizer.GetString(PreviewStringId.TB_TTip_EditPageHF), 0, "bbiEditPageHF", 
				itemsEnabled, PreviewLocalizer.GetString(PreviewStringId.TB_TTip_EditPageHF), 15, false);
			bbiEditPageHF.Visibility = BarItemVisibility.Never;

			AddBarItem(previewBar, bbiHandTool, PreviewLocalizer.GetString(PreviewStringId.TB_TTip_HandTool), 0, "bbiFind", 
				itemsEnabled, PreviewLocalizer.GetString(PreviewStringId.TB_TTip_HandTool), 16, true);
			bbiHandTool.ButtonStyle = BarButtonStyle.Check;

			AddBarItem(previewBar, bbiMagnifier, PreviewLocalizer.GetString(PreviewStringId.TB_TTip_Magnifier), 0, "bbiMagnifier", 
				itemsEnabled, PreviewLocalizer.GetString(PreviewStringId.TB_TTip_Magnifier), 3, false);
			bbiMagnifier.ButtonStyle = BarButtonStyle.Check;

			AddBarItem(previewBar, bbiZoomOut, PreviewLocalizer.GetString(PreviewStringId.TB_TTip_ZoomOut), 0, "bbiZoomOut", itemsEnabled, 
				PreviewLocalizer.GetString(PreviewStringId.TB_TTip_ZoomOut), 5, true);

			// Called at this point so the zoom box is added after Zoom Out and before Zoom In.
			CreateZoomItem();

			AddBarItem(previewBar, bbiZoomIn, PreviewLocalizer.GetString(PreviewStringId.TB_TTip_ZoomIn), 0, "bbiZoomIn", itemsEnabled, 
				PreviewLocalizer.GetString(PreviewStringId.TB_TTip_ZoomIn), 4, false);

			AddBarItem(previewBar, bbiShowFirstPage, PreviewLocalizer.GetString(PreviewStringId.TB_TTip_FirstPage), 0, 
				"bbiShowFirstPage", itemsEnabled, PreviewLocalizer.GetString(PreviewStringId.TB_TTip_FirstPage), 7, true);

			AddBarItem(previewBar, bbiShowPrevPage, PreviewLocalizer.GetString(PreviewStringId.TB_TTip_PreviousPage), 0, 
				"bbiShowPrevPage", itemsEnabled, PreviewLocalizer.GetString(PreviewStringId.TB_TTip_PreviousPage), 8, false);

			AddBarItem(previewBar, bbiShowNextPage, PreviewLocalizer.GetString(PreviewStringId.TB_TTip_NextPage), 0, "bbiShowNextPage", 
				itemsEnabled, PreviewLocalizer.GetString(PreviewStringId.TB_TTip_NextPage), 9, false);

			AddBarItem(previewBar, bbiShowLastPage, PreviewLocalizer.GetString(PreviewStringId.TB_TTip_LastPage), 0, 
				"bbiShowLastPage", itemsEnabled, PreviewLocalizer.GetString(PreviewStringId.TB_TTip_LastPage), 10, false);

			AddBarItem(previewBar, bbiMultiplePages, PreviewLocalizer.GetString(PreviewStringId.TB_TTip_MultiplePages), 0, 
				"bbiMultiplePages", itemsEnabled, PreviewLocalizer.GetString(PreviewStringId.TB_TTip_MultiplePages), 11, true);
			bbiMultiplePages.ButtonStyle = BarButtonStyle.DropDown;
			// The multiple-pages container built in CreateContainers serves as this button's
			// drop-down.
			bbiMultiplePages.DropDownControl = multiplePagesControlContainer;
			// The whole button opens the drop-down, not only its arrow.
			bbiMultiplePages.ActAsDropDown = true;

			AddBarItem(previewBar, bbiFillBackground, PreviewLocalizer.GetString(PreviewStringId.MenuItem_BackgrColor), 
				0, "bbiFillBackground", itemsEnabled, PreviewLocalizer.GetString(PreviewStringId.TB_TTip_Backgr), 12, false);
			bbiFillBackground.ButtonStyle = BarButtonStyle.DropDown;
			bbiFillBackground.DropDownControl = colorPopupControlContainer;
			bbiFillBackground.ActAsDropDown = true;
			// Binds the item to the manager being configured.
			bbiFillBackground.Manager = manager;

			AddBarItem(previewBar, bbiWaterMark, PreviewLocalizer.GetString(PreviewStringId.MenuItem_Watermark), 0, "bbiWatermark", 
				itemsEnabled, PreviewLocalizer.GetString(PreviewStringId.TB_TTip_Watermark), 21, false);

			AddBarItem(previewBar, bbiExportFile, PreviewLocalizer.GetString(PreviewStringId.TB_TTip_Export), 0, "bbiExportFile", 
				itemsEnabled, PreviewLocalizer.GetString(PreviewStringId.TB_TTip_Export), 18, true);
			bbiExportFile.ButtonStyle = BarButtonStyle.DropDown;

			AddBarItem(previewBar, bbiSendFile, PreviewLocalizer.GetString(PreviewStringId.TB_TTip_Send), 0, "bbiSendFile", itemsEnabled, 
				PreviewLocalizer.GetString(PreviewStringId.TB_TTip_Send), 17, false);
			bbiSendFile.ButtonStyle = BarButtonStyle.DropDown;

			AddBarItem(previewBar, bbiClosePreview, PreviewLocalizer.GetString(PreviewStringId.MenuItem_Exit), 0, "bbiClosePreview", 
				itemsEnabled, PreviewLocalizer.GetString(PreviewStringId.TB_TTip_Close), 13, true);
		}
		/// <summary>
		/// Creates the containers providing advanced preview actions.
		/// </summary>
		void CreateContainers() {
			multiplePagesControlContainer = new MultiplePagesControlContainer();
			
			// The container's own Label is placed inside it so it is displayed.
			multiplePagesControlContainer.Controls.Add(multiplePagesControlContainer.Label);
			multiplePagesControlContainer.Size = new System.Drawing.Size(0, 0);
			multiplePagesControlContainer.Manager = PrintBarManager;
			
			colorPopupControlContainer = new ColorPopupControlContainer();
			colorPopupControlContainer.Manager = PrintBarManager;
			// Starts hidden; it appears only as the Fill Background drop-down.
			colorPopupControlContainer.Visible = false;
			colorPopupControlContainer.DrawColorRectangle = false;

			// Registering both containers with the component container ties their lifetime to the
			// form's components.
			AddComponentToContainer(multiplePagesControlContainer);
			AddComponentToContainer(colorPopupControlContainer);

			// Both containers are published on the manager so it can use them after configuration.
			PrintBarManager.MultiplePagesControlContainer = multiplePagesControlContainer;
			PrintBarManager.ColorPopupControlContainer = colorPopupControlContainer;
		}
		/// <summary>
		/// Creates the preview menu and its items.
		/// </summary>
		void CreateMenuItems() {
			BarSubItem miFile = AddBarSubItem(menuBar, new BarSubItem(), PreviewLocalizer.GetString(PreviewStringId.MenuItem_File), 
				0, "miFile", true, System.String.Empty, -1, false);
			BarSubItem miView = AddBarSubItem(menuBar, new BarSubItem(), PreviewLocalizer.GetString(PreviewStringId.MenuItem_View), 
				0, "miView", true, System.String.Empty, -1, false);
			BarSubItem miBackground = AddBarSubItem(menuBar, new BarSubItem(), PreviewLocalizer.GetString(PreviewStringId.MenuItem_Background), 
				0, "miBackground", true, System.String.Empty, -1, false);

			// These entries reuse the toolbar's own items, so the menu entry and the toolbar
			// button share one BarItem and its state.
			AddItemFromTable(miFile, PrintingSystemCommand.PageSetup, false);
			AddItemFromTable(miFile, PrintingSystemCommand.Print, false);
			AddItemFromTable(miFile, PrintingSystemCommand.PrintDirect, false);
			AddItemFromTable(miFile, PrintingSystemCommand.ExportFile, true);
			AddItemFromTable(miFile, PrintingSystemCommand.SendFile, false);
			AddItemFromTable(miFile, PrintingSystemCommand.ClosePreview, true);

			BarSubItem miPageLayout = AddBarSubItem(miView, new BarSubItem(), PreviewLocalizer.GetString(PreviewStringId.MenuItem_PageLayout), 0,
				"miPageLayout", true, System.String.Empty, -1, true);			
			PrintPreviewBarItem bbiPageLayoutFacing = new PrintPreviewBarItem(PrintingSystemCommand.PageLayoutFacing);
			AddBarItem(miPageLayout, bbiPageLayoutFacing, PreviewLocalizer.GetString(PreviewStringId.MenuItem_ViewFacing), 0, 
				"miPageLayoutFacing", true, System.String.Empty, -1, false);
			bbiPageLayoutFacing.ButtonStyle = BarButtonStyle.Check;
			// Both layout items share GroupIndex 100, which makes the Facing and Continuous check
			// items mutually exclusive.
			bbiPageLayoutFacing.GroupIndex = 100;
			PrintPreviewBarItem bbiPageLayoutContinuous = new PrintPreviewBarItem(PrintingSystemCommand.PageLayoutContinuous);
			AddBarItem(miPageLayout, bbiPageLayoutContinuous, PreviewLocalizer.GetString(PreviewStringId.MenuItem_ViewContinuous), 
				0, "miPageLayoutContinuous", true, System.String.Empty, -1, false);
			bbiPageLayoutContinuous.ButtonStyle = BarButtonStyle.Check;
			bbiPageLayoutContinuous.GroupIndex = 100;
			// The Page Layout submenu is stored on the manager.
			PrintBarManager.PageLayoutItem = miPageLayout;

			AddBarItem(miView, new BarToolbarsListItem(), "Bars", 0, "miToolbars", true, System.String.Empty, -1,
				true);
			
			AddItemFromTable(miBackground, PrintingSystemCommand.FillBackground, false);
			AddItemFromTable(miBackground, PrintingSystemCommand.Watermark, false);
		}
		/// <summary>
		/// Adds a preview command item to the specified bar item holder.
		/// </summary>
		/// <param name="holder">A bar item holder, to which the command item should be added.</param>
		/// <param name="command">A DevExpress.XtraPrinting.PrintingSystemCommand object,
		/// that represents an item corresponding to the specific action that should be invoked.</param>
		/// <param name="beginGroup">true to begin a new group before the command item is added; otherwise, false.</param>
		void AddItemFromTable(BarLinksHolder holder, PrintingSystemCommand command, bool beginGroup) {
			// The Hashtable indexer returns null for a missing key, so a command without an item
			// is skipped silently.
			BarItem bi = itemTable[command] as BarItem;
			if(bi != null) {
				AddItemInfo(holder, bi, beginGroup);
			}
		}
		/// <summary>
		/// Creates a zoom item.
		/// </summary>
		void CreateZoomItem() {
			ZoomBarEditItem zoomEditItem = new ZoomBarEditItem();
			AddBarItem(previewBar, zoomEditItem, PreviewLocalizer.GetString(PreviewStringId.TB_TTip_Zoom), 0, "bbiZoom", 
				itemsEnabled, PreviewLocalizer.GetString(PreviewStringId.TB_TTip_Zoom), -1, false);
			this.PrintBarManager.ZoomItem = zoomEditItem;

			PrintPreviewRepositoryItemComboBox ri = new PrintPreviewRepositoryItemComboBox();
			// BeginInit/EndInit bracket the setup so the repository item applies its property
			// changes as one batch.
			ri.BeginInit();
			// The repository item is registered with the manager before being assigned as the
			// editor.
			this.PrintBarManager.RepositoryItems.Add(ri);
			zoomEditItem.Edit = ri;
			zoomEditItem.Width = 70;
			// The initial value is the text "100%", not a number.
			zoomEditItem.EditValue = "100%";
			ri.AutoHeight = true;
			ri.AutoComplete = false;
			ri.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default;
			// The Down button gives the combo box its drop-down arrow.
			ri.Buttons.Add(new EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Down));
			// Adding the repository item to the component container ties its disposal to the form.
			AddComponentToContainer(ri);
			ri.EndInit();
		}
		/// <summary>
		/// Creates the items for drop-down menus.
		/// </summary>
		void CreateDropDownMenusItems() {
			// The Export and Send entries reuse the same captions and differ only by their
			// command.
			PrintPreviewBarCheckItem[] itemArray = new PrintPreviewBarCheckItem[] {
				new PrintPreviewBarCheckItem(PreviewLocalizer.GetString(PreviewStringId.MenuItem_PdfDocument), PrintingSystemCommand.ExportPdf),
				new PrintPreviewBarCheckItem(PreviewLocalizer.GetString(PreviewStringId.MenuItem_HtmDocument), PrintingSystemCommand.ExportHtm),
				new PrintPreviewBarCheckItem(PreviewLocalizer.GetString(PreviewStringId.MenuItem_TxtDocument), PrintingSystemCommand.ExportTxt),
				new PrintPreviewBarCheckItem(PreviewLocalizer.GetString(PreviewStringId.MenuItem_CsvDocument), PrintingSystemCommand.ExportCsv),
				new PrintPreviewBarCheckItem(PreviewLocalizer.GetString(PreviewStringId.MenuItem_MhtDocument), PrintingSystemCommand.ExportMht),
				new PrintPreviewBarCheckItem(PreviewLocalizer.GetString(PreviewStringId.MenuItem_XlsDocument), PrintingSystemCommand.ExportXls),
				new PrintPreviewBarCheckItem(PreviewLocalizer.GetString(PreviewStringId.MenuItem_RtfDocument), PrintingSystemCommand.ExportRtf),
				new PrintPreviewBarCheckItem(PreviewLocalizer.GetString(PreviewStringId.MenuItem_GraphicDocument), PrintingSystemCommand.ExportGraphic),

				new PrintPreviewBarCheckItem(PreviewLocalizer.GetString(PreviewStringId.MenuItem_PdfDocument), PrintingSystemCommand.SendPdf),
				new PrintPreviewBarCheckItem(PreviewLocalizer.GetString(PreviewStringId.MenuItem_TxtDocument), PrintingSystemCommand.SendTxt),
				new PrintPreviewBarCheckItem(PreviewLocalizer.GetString(PreviewStringId.MenuItem_CsvDocument), PrintingSystemCommand.SendCsv),
				new PrintPreviewBarCheckItem(PreviewLocalizer.GetString(PreviewStringId.MenuItem_MhtDocument), PrintingSystemCommand.SendMht),
				new PrintPreviewBarCheckItem(PreviewLocalizer.GetString(PreviewStringId.MenuItem_XlsDocument), PrintingSystemCommand.SendXls),
				new PrintPreviewBarCheckItem(PreviewLocalizer.GetString(PreviewStringId.MenuItem_RtfDocument), PrintingSystemCommand.SendRtf),
				new PrintPreviewBarCheckItem(PreviewLocalizer.GetString(PreviewStringId.MenuItem_GraphicDocument), PrintingSystemCommand.SendGraphic)
			};

			foreach(BarItem item in itemArray) {
				// With a null holder the item is registered with the manager but not linked into
				// any bar. Its caption doubles as the hint, and every item gets an empty name.
				AddBarItem(null, item, item.Caption, 0, System.String.Empty, itemsEnabled, item.Caption, -1, false);
			}
		}
		#endregion
	}  // class
}  // namespace
