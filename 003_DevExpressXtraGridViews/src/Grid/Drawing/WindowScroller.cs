/*
 * Scrolls part of a control's client area vertically through the Win32 ScrollWindowEx call, then
 * invalidates the strip the move uncovered so that strip gets repainted.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.Runtime.InteropServices;

namespace DevExpress.XtraGrid.Views.Grid.Drawing {
	public class WindowScroller { 
		const int WM_PAINT = 0x000F;
		private enum ScrollWindowExFlags {
			SW_SCROLLCHILDREN = 0x0001,
			SW_INVALIDATE = 0x0002,
			SW_ERASE = 0x0004,
			SW_SMOOTHSCROLL = 0x0010,
		}
		[DllImport("user32.dll", CharSet=CharSet.Auto)] 
		extern static int ScrollWindowEx(IntPtr hWnd, int dx, int dy, ref RECT scrollRect, ref RECT clipRect, IntPtr hrgnUpdate, IntPtr updateRect, int flags);
		[DllImport("user32.dll", ExactSpelling = true, CharSet = CharSet.Auto)]
		private static extern bool ScrollWindow(IntPtr hWnd,int nXAmount,int nYAmount,ref RECT rectScrollRegion,ref RECT rectClip);
		[DllImport("user32.dll")]
		private static extern int SendMessage(IntPtr hWnd, int Msg, uint wParam, uint lParam);
		struct RECT {
			public int Left;
			public int Top;
			public int Right;
			public int Bottom;
		}
		/// <summary>
		/// Returns false without touching the window when distance is 0, the control is null, or
		/// its handle is not yet created, since reading Handle would create it. A positive distance
		/// moves content down and a negative one moves it up.
		/// </summary>
		public static bool ScrollVertical(Control control, Rectangle maxBounds, int y, int distance) {
			if(distance == 0 || control == null || !control.IsHandleCreated) return false;
			const int wsfl = (int)ScrollWindowExFlags.SW_ERASE | (int)ScrollWindowExFlags.SW_INVALIDATE;
			Rectangle maxRect = maxBounds;
			// y is raised to the top of maxBounds. Distance is clamped: upward moves may not pass
			// that top, and downward moves are capped at the bounds height.
			y = Math.Max(maxRect.Y, y);
			if(distance < 0) {
				if(y + distance < maxRect.Y) distance = maxRect.Y - y;
			} else if(distance >= maxRect.Height) distance = maxRect.Height;
			RECT sr = new RECT();
			sr.Left = maxRect.X;
			sr.Right = maxRect.Right;
			sr.Top = y;
			// For a downward move, the source rect ends distance pixels above the bottom, which is
			// the part that has room to slide.
			sr.Bottom = maxRect.Bottom - (distance > 0 ? distance : 0); 
			RECT cr = new RECT();
			cr.Left = maxBounds.Left;
			cr.Right = maxBounds.Right;
			cr.Top = maxBounds.Top;
			cr.Bottom = maxBounds.Bottom;
			ScrollWindowEx(control.Handle, 0, distance, ref sr, ref cr, System.IntPtr.Zero, System.IntPtr.Zero, wsfl);
			Rectangle rr = maxRect;
			// Example: with bounds Y=0, H=200 and y=50, distance -30 invalidates Y=170 to 200, and
			// distance +30 invalidates Y=50 to 80.
			rr.Y = distance < 0 ? maxRect.Bottom + distance : y;
			rr.Height = Math.Abs(distance);
			control.Invalidate(rr);
			return true;
		}
		public static void Repaint(Control control) {
		}
	}
}
