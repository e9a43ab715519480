/*
 * Measures text and region bounds through one static screen Graphics object created from the
 * desktop window handle. Every method takes the type lock, sets that object's PageUnit to the
 * caller's unit and measures within the same lock. Holding the lock across both steps keeps
 * another thread from changing the unit between them. The width-only and text-only overloads
 * delegate to the size-based MeasureString.
 */
using System;
using System.Drawing;
using System.Drawing.Imaging;
using DevExpress.XtraPrinting;

namespace DevExpress.XtraPrinting.Native {
	public class Measurement {
		public const string FontMeasureGlyph = "gM";
		/// <summary>
		/// Created once, shared by all callers and never disposed; its PageUnit changes on every
		/// call.
		/// </summary>
		static Graphics gr;
		static Measurement() {
			lock(typeof(Measurement)) {
				gr = Graphics.FromHwnd(IntPtr.Zero);
			}
		}
		public static RectangleF GetRegionBounds(Region rgn, GraphicsUnit pageUnit) {
			RectangleF res;
			lock(typeof(Measurement)) {
				// PageUnit is set on each call because the previous caller may have left a
				// different unit.
				gr.PageUnit = pageUnit;
				res = rgn.GetBounds(gr);
			}
			return res;
		}
		public static Region[] MeasureCharacterRanges(string text, Font font, RectangleF layoutRect, StringFormat stringFormat, GraphicsUnit pageUnit) {
			Region[] res;
			lock(typeof(Measurement)) {
				gr.PageUnit = pageUnit;
				res = gr.MeasureCharacterRanges(text, font, layoutRect, stringFormat);
			}
			return res;
		}
		public static SizeF MeasureString(string text, Font font, PointF location, StringFormat stringFormat, GraphicsUnit pageUnit) {
			SizeF res;
			lock(typeof(Measurement)) {
				gr.PageUnit = pageUnit;
				res = gr.MeasureString(text, font, location, stringFormat);
			}
			return res;
		}
		public static SizeF MeasureString(string text, Font font, SizeF size, StringFormat stringFormat, GraphicsUnit pageUnit) {
			SizeF res;
			lock(typeof(Measurement)) {
				gr.PageUnit = pageUnit;
				res = gr.MeasureString(text, font, size, stringFormat);
			}
			return res;
		}
		public static SizeF MeasureString(string text, Font font, float width, StringFormat stringFormat, GraphicsUnit pageUnit) {
			// The height 999999 acts as an unbounded height, so only the width limits line
			// wrapping.
			return MeasureString(text, font, new SizeF(width, 999999), stringFormat, pageUnit);
		}
		public static SizeF MeasureString(string text, Font font, int width, StringFormat stringFormat, GraphicsUnit pageUnit) {
			return MeasureString(text, font, new SizeF(width, 999999), stringFormat, pageUnit);
		}
		public static SizeF MeasureString(string text, Font font, GraphicsUnit pageUnit) {
			// Passes a zero layout size and no StringFormat to the size-based overload.
			return MeasureString(text, font, new SizeF(0f, 0f), null, pageUnit);
		}
	}
}
