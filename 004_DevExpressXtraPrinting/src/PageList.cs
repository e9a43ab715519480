/*
 * A typed collection of pages whose First and Last return null when the list is empty. An optional
 * callback given at construction runs whenever the list is cleared.
 */
using System;
using System.Windows.Forms;
using System.Collections;
using System.ComponentModel;
namespace DevExpress.XtraPrinting {
	public class PageList : CollectionBase {
		MethodInvoker onClear;
		[Description("Gets the first page within the PageList collection.")]
		public Page First {
			get {
				if(Count <= 0)
					return null;
				return this[0];
			}
		}
		[Description("Gets the last page in the PageList collection.")]
		public Page Last {
			get {
				if(Count <= 0)
					return null;
				return this[Count - 1];
			}
		}
		[Description("Gets or sets an item within the PageList collection at a specific index.")]
		public Page this[int index] { 
			get { return (Page)List[index]; }
			set { List[index] = value; }
		}
		public PageList() {
		}
		public PageList(MethodInvoker onClear) {
			this.onClear = onClear;
		}
		public int IndexOf(Page page) { return List.IndexOf(page); }
		public int Add(Page page) {
			return List.Add(page);
		}
		public void Remove(Page page) {
			List.Remove(page);
		}
		/// <summary>
		/// CollectionBase calls OnClear before removing the items, so the callback runs while the
		/// old pages are still in the list.
		/// </summary>
		protected override void OnClear() {
			base.OnClear ();
			if(onClear != null)
				onClear();
		}
	}
}
