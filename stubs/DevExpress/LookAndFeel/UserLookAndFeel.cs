// Stands in for the grid/printing library: look-and-feel settings (plain properties, nothing is skinned).
using System;
using System.ComponentModel;

namespace DevExpress.LookAndFeel {
	public enum ActiveLookAndFeelStyle { Flat, UltraFlat, Style3D, Office2003, WindowsXP, Skin }
	public enum LookAndFeelStyle { Flat, UltraFlat, Style3D, Office2003, Skin }

	public interface ISupportLookAndFeel {
		UserLookAndFeel LookAndFeel { get; }
	}

	public class UserLookAndFeel {
		static readonly UserLookAndFeel defaultLookAndFeel = new UserLookAndFeel(null);
		public UserLookAndFeel(object owner) { Owner = owner; SkinName = "Caramel"; UseDefaultLookAndFeel = true; }
		public static UserLookAndFeel Default { get { return defaultLookAndFeel; } }
		public object Owner { get; private set; }
		public UserLookAndFeel ParentLookAndFeel { get; set; }
		public string SkinName { get; set; }
		public LookAndFeelStyle Style { get; set; }
		public bool UseDefaultLookAndFeel { get; set; }
		public bool UseWindowsXPTheme { get; set; }
		/// <summary>
		/// This returns this object's SkinName even when UseDefaultLookAndFeel is set, whereas the
		/// library then reports the skin of the default look and feel.
		/// </summary>
		public string ActiveSkinName { get { return SkinName; } }
		public event EventHandler StyleChanged;
		public void SetSkinStyle(string skinName) { SkinName = skinName; Style = LookAndFeelStyle.Skin; OnStyleChanged(); }
		public void SetDefaultStyle() { SkinName = "Caramel"; Style = LookAndFeelStyle.Flat; OnStyleChanged(); }
		void OnStyleChanged() { if(StyleChanged != null) StyleChanged(this, EventArgs.Empty); }
	}

	public class DefaultLookAndFeel : Component {
		readonly UserLookAndFeel lookAndFeel = UserLookAndFeel.Default;
		public DefaultLookAndFeel() { }
		public DefaultLookAndFeel(IContainer container) { if(container != null) container.Add(this); }
		public UserLookAndFeel LookAndFeel { get { return lookAndFeel; } }
	}
}
