// Stands in for the grid/printing library: the list of skin names (nothing is skinned).
using System.Collections;

namespace DevExpress.Skins {
	public class SkinContainer {
		public SkinContainer(string name) { SkinName = name; }
		public string SkinName { get; private set; }
	}
	public class SkinContainerCollection : ReadOnlyCollectionBase {
		internal SkinContainerCollection(string[] names) { foreach(string n in names) InnerList.Add(new SkinContainer(n)); }
		public SkinContainer this[int index] { get { return (SkinContainer)InnerList[index]; } }
	}
	public class SkinManager {
		static readonly SkinManager defaultManager = new SkinManager();
		readonly SkinContainerCollection skins = new SkinContainerCollection(new[] { "Caramel", "Money Twins", "Lilian", "The Asphalt World", "iMaginary", "Black", "Blue" });
		public static SkinManager Default { get { return defaultManager; } }
		public SkinContainerCollection Skins { get { return skins; } }
		/// <summary>
		/// This does nothing here, whereas the library turns on skinning of form title bars and
		/// borders.
		/// </summary>
		public static void EnableFormSkins() { }
	}
}
