// Stands in for the grid/printing library: the legacy option flag sets that 003's options convert from.
using System;

namespace DevExpress.XtraGrid.Views.Grid {
	[Flags]
	public enum BehaviorOptionsFlags {
		None = 0, AllowOnlyOneMasterRowExpanded = 1, AllowExpandEmptyDetails = 2, AllowZoomDetail = 4, AutoZoomDetail = 8,
		EnableDetailToolTip = 16, EnableMasterViewMode = 32, SmartDetailHeight = 64, AllowFilter = 128, AllowGroup = 256,
		AllowRowSizing = 512, AllowSort = 1024
	}
	[Flags]
	public enum PrintOptionsFlags {
		None = 0, AutoWidth = 1, ExpandAllDetails = 2, ExpandAllGroups = 4, PrintDetails = 8, PrintFilterInfo = 16, PrintFooter = 32,
		PrintGroupFooter = 64, PrintHeader = 128, PrintHorzLines = 256, PrintPreview = 512, PrintVertLines = 1024, UsePrintStyles = 2048
	}
	[Flags]
	public enum MenuOptionsFlags { None = 0, EnableColumnMenu = 1, EnableFooterMenu = 2, EnableGroupPanelMenu = 4 }
}
namespace DevExpress.XtraGrid.Views.BandedGrid {
	[Flags]
	public enum BandOptions { None = 0, CanMoved = 1, CanResized = 2, CanPressed = 4, CanHotTracked = 8, FixedWidth = 16, ShowInCustomizationForm = 32 }
}
