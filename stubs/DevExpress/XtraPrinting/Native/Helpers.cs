// Stands in for the grid/printing library: small helpers of the printing engine (styles, conversions, geometry).
using System;
using System.Drawing;
using DevExpress.Utils;

namespace DevExpress.XtraPrinting.Native {
	public static class Styles {
		public static BrickStyle GetStyle(BrickStyle style) { return style; }
	}
	public static class BrickStyleHelper {
		public static BrickStyle Change(BrickStyle style, Action<BrickStyle> change) { BrickStyle s = new BrickStyle(style ?? new BrickStyle()); change(s); return s; }
		public static BrickStyle ChangeSides(BrickStyle style, BorderSide value) { return Change(style, s => s.Sides = value); }
		public static BrickStyle ChangeBorderWidth(BrickStyle style, float value) { return Change(style, s => s.BorderWidth = value); }
		public static BrickStyle ChangeBorderColor(BrickStyle style, Color value) { return Change(style, s => s.BorderColor = value); }
		public static BrickStyle ChangeBackColor(BrickStyle style, Color value) { return Change(style, s => s.BackColor = value); }
		public static BrickStyle ChangeForeColor(BrickStyle style, Color value) { return Change(style, s => s.ForeColor = value); }
	}
	public static class PSConvert {
		public static HorzAlignment ToHorzAlignment(StringAlignment a) { return a == StringAlignment.Center ? HorzAlignment.Center : a == StringAlignment.Far ? HorzAlignment.Far : HorzAlignment.Near; }
		public static StringAlignment ToStringAlignment(HorzAlignment a) { return a == HorzAlignment.Center ? StringAlignment.Center : a == HorzAlignment.Far ? StringAlignment.Far : StringAlignment.Near; }
		public static TextAlignment ToTextAlignment(StringAlignment horz, StringAlignment vert) {
			int h = horz == StringAlignment.Near ? 0 : horz == StringAlignment.Center ? 1 : 2;
			int v = vert == StringAlignment.Near ? 0 : vert == StringAlignment.Center ? 1 : 2;
			return (TextAlignment)(v * 3 + h);
		}
	}
	public static class RectF {
		public static RectangleF Align(RectangleF rect, RectangleF baseRect, BrickAlignment horz, BrickAlignment vert) {
			if(horz == BrickAlignment.Near) rect.X = baseRect.X;
			else if(horz == BrickAlignment.Center) rect.X = baseRect.X + (baseRect.Width - rect.Width) / 2;
			else if(horz == BrickAlignment.Far) rect.X = baseRect.Right - rect.Width;
			if(vert == BrickAlignment.Near) rect.Y = baseRect.Y;
			else if(vert == BrickAlignment.Center) rect.Y = baseRect.Y + (baseRect.Height - rect.Height) / 2;
			else if(vert == BrickAlignment.Far) rect.Y = baseRect.Bottom - rect.Height;
			return rect;
		}
	}
	/// <summary>
	/// The library's document unit is 1/300 inch, so there PixelToDoc scales by 300/96, and 96
	/// pixels give 300; this stub returns its argument unchanged.
	/// </summary>
	public static class GraphicsUnitConverter {
		// Document units are pixels, so one pixel is one document unit.
		public static float PixelToDoc(float value) { return value; }
	}
	public static class PSNativeMethods {
		public static bool IsActualColor(Color color) { return color.A != 0; }
	}
	public static class InformationBrick {
		public static void DrawInformationBrick(string info, IGraphics gr, RectangleF rect, PrintingSystem ps) {
			using(Brush b = new SolidBrush(Color.Gray)) gr.DrawString(info, System.Windows.Forms.Control.DefaultFont, b, rect, new StringFormat());
		}
	}
	public class DocumentBand {
		public float TotalHeight { get; set; }
		public PointF Offset { get; set; }
		public RectangleF RectToDocument(RectangleF rect) { rect.Offset(Offset); return rect; }
	}
	public class EmptyBrick : Brick { }
	public class CompositeClipBrick : CompositeBrick {
		public CompositeClipBrick(RectangleF rect, BrickList bricks, float offsetX, float offsetY) : base(bricks) { fRect = rect; OffsetX = offsetX; OffsetY = offsetY; }
		public float OffsetX { get; private set; }
		public float OffsetY { get; private set; }
	}
	public class PSDocument : Document {
		public PSDocument(PrintingSystem ps) : base(ps) { InfoString = string.Empty; }
		public string InfoString { get; set; }
	}
	public class PSLinkDocument : PSDocument {
		public PSLinkDocument(PrintingSystem ps) : base(ps) { }
	}
	public interface IAccessible {
		object InvokeMethod(string name, object[] args);
		object GetProperty(string name);
		void SetProperty(string name, object value);
	}
	public static class Accessor {
		const System.Reflection.BindingFlags Flags = System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.Public | System.Reflection.BindingFlags.NonPublic;
		public static object InvokeMethod(object obj, string name, object[] args) { return obj.GetType().InvokeMember(name, Flags | System.Reflection.BindingFlags.InvokeMethod, null, obj, args); }
		public static object GetProperty(object obj, string name) { return obj.GetType().InvokeMember(name, Flags | System.Reflection.BindingFlags.GetProperty, null, obj, null); }
		public static void SetProperty(object obj, string name, object value) { obj.GetType().InvokeMember(name, Flags | System.Reflection.BindingFlags.SetProperty, null, obj, new[] { value }); }
	}

	public class BrickEnumerator {
		protected readonly System.Collections.Generic.List<System.Collections.Generic.KeyValuePair<Brick, RectangleF>> items;
		protected int index = -1;
		public BrickEnumerator(CompositeBrick brick) { items = new System.Collections.Generic.List<System.Collections.Generic.KeyValuePair<Brick, RectangleF>>(brick.PlacedBricks()); }
		public virtual bool MoveNext() { return ++index < items.Count; }
		public Brick Current { get { return items[index].Key; } }
		public RectangleF GetCurrentBrickBounds() { return items[index].Value; }
		public void Reset() { index = -1; }
	}
	public class ReversedBrickEnumerator : BrickEnumerator {
		public ReversedBrickEnumerator(CompositeBrick brick) : base(brick) { items.Reverse(); }
	}

	// A page of a built document: its bricks at their place on the page.
	public class PSPage : Page {
		readonly int index;
		readonly System.Collections.Generic.List<System.Collections.Generic.KeyValuePair<Brick, RectangleF>> placed = new System.Collections.Generic.List<System.Collections.Generic.KeyValuePair<Brick, RectangleF>>();
		readonly BrickList head = new BrickList(), foot = new BrickList();
		public PSPage(PrintingSystem ps, int index, SizeF size) : base(ps) { this.index = index; fRect = new RectangleF(PointF.Empty, size); }
		public override int Index { get { return index; } }
		protected internal override BrickList PageFootBricks { get { return foot; } }
		protected internal override BrickList PageHeadBricks { get { return head; } }
		public int ContentCount { get; private set; }
		public System.Collections.Generic.IList<System.Collections.Generic.KeyValuePair<Brick, RectangleF>> Placed { get { return placed; } }
		internal void AddAt(Brick brick, RectangleF rect, bool content) {
			placed.Add(new System.Collections.Generic.KeyValuePair<Brick, RectangleF>(brick, rect));
			if(content) ContentCount++;
			else if((brick.Modifier & (BrickModifier.MarginalFooter | BrickModifier.InnerPageFooter)) != 0) foot.Add(brick);
			else head.Add(brick);
		}
		protected internal override System.Collections.Generic.IEnumerable<System.Collections.Generic.KeyValuePair<Brick, RectangleF>> PlacedBricks() { return placed; }
		protected internal override int Add(Brick brick) { placed.Add(new System.Collections.Generic.KeyValuePair<Brick, RectangleF>(brick, brick.Rect)); return placed.Count - 1; }
		protected internal override void Remove(Brick brick) { placed.RemoveAll(kv => kv.Key == brick); }
		protected internal override void Validate(Brick brick) { }
	}
}
