// Stands in for the grid/printing library: the options base with update locking and change notification.
using System;

namespace DevExpress.Utils.Controls {
	public delegate void BaseOptionChangedEventHandler(object sender, BaseOptionChangedEventArgs e);

	public class BaseOptionChangedEventArgs : EventArgs {
		public BaseOptionChangedEventArgs() : this(string.Empty, null, null) { }
		public BaseOptionChangedEventArgs(string name, object oldValue, object newValue) {
			Name = name; OldValue = oldValue; NewValue = newValue;
		}
		public string Name { get; private set; }
		public object OldValue { get; private set; }
		public object NewValue { get; set; }
	}

	public class BaseOptions {
		int lockUpdate;
		public event BaseOptionChangedEventHandler Changed;
		public virtual void BeginUpdate() { lockUpdate++; }
		// The last EndUpdate reports the whole batch as one nameless change.
		public virtual void EndUpdate() {
			if(--lockUpdate == 0) OnChanged(new BaseOptionChangedEventArgs());
		}
		public virtual void CancelUpdate() { lockUpdate--; }
		protected internal bool IsLockUpdate { get { return lockUpdate != 0; } }
		// Copies the serializable options of one of the same kind (a detail view takes its template's).
		public virtual void Assign(BaseOptions options) {
			if(options == null || options.GetType() != GetType()) return;
			foreach(System.Reflection.PropertyInfo p in GetType().GetProperties())
				if(p.CanRead && p.CanWrite && p.GetIndexParameters().Length == 0 && p.IsDefined(typeof(Serializing.XtraSerializablePropertyAttribute), true))
					p.SetValue(this, p.GetValue(options, null), null);
		}
		protected virtual void OnChanged(BaseOptionChangedEventArgs e) {
			if(IsLockUpdate) return;
			if(Changed != null) Changed(this, e);
		}
	}

	[AttributeUsage(AttributeTargets.All)]
	public class DXDescriptionAttribute : System.ComponentModel.DescriptionAttribute {
		public DXDescriptionAttribute(string description) : base(description) { }
	}

	public static class ImageHelper {
		public static System.Drawing.Bitmap CreateBitmapFromResources(string name, System.Reflection.Assembly asm) {
			System.IO.Stream s = asm.GetManifestResourceStream(name);
			if(s == null) return new System.Drawing.Bitmap(15, 15);
			return new System.Drawing.Bitmap(s);
		}
	}
}
