/*
 * Keeps images in the CollectionBase inner list, typed as Image for Add, Insert, Remove and the
 * indexer; ListBindable(No) marks it as unusable as a data-binding list.
 */
namespace DevExpress.XtraPrinting {
	using System.Collections;
	using System.ComponentModel;
	using System.Drawing;
	[ListBindable(BindableSupport.No)]
	public class ImageCollection : CollectionBase {
		public ImageCollection() : base() { }
		public void AddRange(object[] items) {
			InnerList.AddRange(items);
		}
		public int Add(Image val) {
			// Returns the zero-based index of the new entry, which equals the count before adding.
			return InnerList.Add(val);
		}
		public void Insert(int index, Image val) {
			InnerList.Insert(index, val);
		}
		public virtual void Remove(Image val) {
			InnerList.Remove(val);
		}
		[Description("Gets or sets the image at the specified index.")]
		public Image this[int index] {
			get {
				return ((Image)(InnerList[index]));
			}
			set {
				InnerList[index] = value;
			}
		}
	}
}
