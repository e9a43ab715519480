// Stands in for the grid/printing library: the texts of the print preview.
using System.Text.RegularExpressions;

namespace DevExpress.XtraPrinting.Localization {
	public enum PreviewStringId { BarText_MainMenu, BarText_StatusBar, BarText_Toolbar, Button_Cancel, MPForm_Lbl_Pages, MenuItem_BackgrColor, MenuItem_Background, MenuItem_CsvDocument, MenuItem_Exit, MenuItem_File, MenuItem_GraphicDocument, MenuItem_HtmDocument, MenuItem_MhtDocument, MenuItem_PageLayout, MenuItem_PageSetup, MenuItem_PdfDocument, MenuItem_Print, MenuItem_PrintDirect, MenuItem_RtfDocument, MenuItem_TxtDocument, MenuItem_View, MenuItem_ViewContinuous, MenuItem_ViewFacing, MenuItem_Watermark, MenuItem_XlsDocument, SB_CurrentPageNo, SB_TotalPageNo, SB_ZoomFactor, TB_TTip_Backgr, TB_TTip_Close, TB_TTip_Customize, TB_TTip_EditPageHF, TB_TTip_Export, TB_TTip_FirstPage, TB_TTip_HandTool, TB_TTip_LastPage, TB_TTip_Magnifier, TB_TTip_Map, TB_TTip_MultiplePages, TB_TTip_NextPage, TB_TTip_PageSetup, TB_TTip_PreviousPage, TB_TTip_Print, TB_TTip_PrintDirect, TB_TTip_Search, TB_TTip_Send, TB_TTip_Watermark, TB_TTip_Zoom, TB_TTip_ZoomIn, TB_TTip_ZoomOut }
	public static class PreviewLocalizer {
		// The text is made from the identifier: "TB_TTip_ZoomIn" gives "Zoom In".
		public static string GetString(PreviewStringId id) {
			string name = id.ToString();
			int i = name.LastIndexOf('_');
			if(i >= 0) name = name.Substring(i + 1);
			// The library looks each text up in its active localizer's table instead, so the
			// wording can differ; here MenuItem_PdfDocument gives "Pdf Document".
			return Regex.Replace(name, "(?<=[a-z])(?=[A-Z])", " ");
		}
	}
}
