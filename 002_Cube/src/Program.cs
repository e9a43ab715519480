using System;
using System.Windows.Forms;

namespace Cube
{
	static class Program
	{
		/// <summary>
		/// As the grid viewer starts: the globals are created, the bracketed command line (or the
		/// last line of Data\MisRpt.sys when it is empty) is read, and the main window is shown.
		/// </summary>
		[STAThread]
		static void Main()
		{
			Application.EnableVisualStyles();
			Cursor.Current = Cursors.WaitCursor;
			Constant.goCn = new clsCn();
			Constant.goSvr = new clsServer();
			Constant.goSvr.ReadEXECommand(ref Constant.gSvr);
			frmMain frm = new frmMain();
			frm.ShowDialog();
			Cursor.Current = Cursors.Default;
		}
	}
}
