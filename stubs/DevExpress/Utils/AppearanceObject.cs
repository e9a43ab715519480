// Stands in for the grid/printing library: appearance settings (plain properties).
using System.Drawing;
using System.Drawing.Drawing2D;

namespace DevExpress.Utils {
	public class AppearanceOptions {
		public bool UseBackColor { get; set; }
		public bool UseForeColor { get; set; }
		public bool UseFont { get; set; }
		public bool UseBorderColor { get; set; }
		public bool UseTextOptions { get; set; }
		public bool UseImage { get; set; }
	}
	public class TextOptions {
		public HorzAlignment HAlignment { get; set; }
		public VertAlignment VAlignment { get; set; }
		public WordWrap WordWrap { get; set; }
	}
	public enum WordWrap { Default, NoWrap, Wrap }
	public class AppearanceObject {
		readonly AppearanceOptions options = new AppearanceOptions();
		readonly TextOptions textOptions = new TextOptions();
		Color backColor, foreColor;
		Font font;
		public AppearanceObject() { }
		public AppearanceObject(string name) { Name = name; }
		public string Name { get; set; }
		public Color BackColor { get { return backColor; } set { backColor = value; options.UseBackColor = true; } }
		public Color BackColor2 { get; set; }
		public Color ForeColor { get { return foreColor; } set { foreColor = value; options.UseForeColor = true; } }
		public Color BorderColor { get; set; }
		public Font Font { get { return font; } set { font = value; options.UseFont = true; } }
		public LinearGradientMode GradientMode { get; set; }
		public Image Image { get; set; }
		public AppearanceOptions Options { get { return options; } }
		public TextOptions TextOptions { get { return textOptions; } }
		/// <summary>
		/// Assign copies colors, font, gradient and border color here but not Image, Options or
		/// TextOptions, and Reset clears only colors and font. In the library, Assign and Reset
		/// cover all appearance settings, including the Use flags.
		/// </summary>
		public void Assign(AppearanceObject source) {
			if(source == null) return;
			backColor = source.backColor; foreColor = source.foreColor; font = source.font;
			BackColor2 = source.BackColor2; BorderColor = source.BorderColor; GradientMode = source.GradientMode;
		}
		public void Reset() { backColor = foreColor = Color.Empty; font = null; }
		public void DrawString(DevExpress.Utils.Drawing.GraphicsCache cache, string text, Rectangle bounds) {
			using(Brush b = new SolidBrush(foreColor.IsEmpty ? SystemColors.WindowText : foreColor))
				cache.Graphics.DrawString(text, font ?? System.Windows.Forms.Control.DefaultFont, b, bounds);
		}
	}
}
