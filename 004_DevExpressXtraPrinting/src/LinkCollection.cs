/*
 * Keeps a typed list of Link objects on top of CollectionBase. Each link inserted through Add,
 * Insert or AddRange is given the collection's printing system.
 */
using System;
using System.Collections;
using System.ComponentModel;

namespace DevExpress.XtraPrinting {
	[ListBindable(BindableSupport.No)]
	public class LinkCollection : System.Collections.CollectionBase {
		protected PrintingSystem ps;
		[Description("Gets or sets an item within the LinkCollection collection at the specified index.")]
		public Link this[int index] {
			// The setter writes InnerList directly, which skips CollectionBase's insert hooks, so
			// a link assigned here keeps its own PrintingSystem.
			get { return (Link)InnerList[index]; }
			set { InnerList[index] = value; }
		}
		/// <summary>
		/// Leaves ps null, so inserted links receive a null PrintingSystem.
		/// </summary>
		internal LinkCollection() {
		}
		internal LinkCollection(PrintingSystem ps) {
			this.ps = ps;
		}
		public void AddRange(object[] items) {
			// Each item is cast to Link; a non-Link item throws InvalidCastException.
			foreach(Link link in items)
				Add(link);
		}
		public void CopyFrom(ArrayList array) {
			// Clearing first makes the array replace the contents instead of appending to them.
			Clear();
			AddRange(array.ToArray());
		}
		public int Add(Link val) {
			return List.Add(val);
		}
		/// <summary>
		/// Runs after each insert made through List, including Add and Insert.
		/// </summary>
		protected override void OnInsertComplete(int index,object val) {
			base.OnInsertComplete(index, val);
			((Link)val).PrintingSystem = ps;
		}
		public bool Contains(Link val) {
			return List.Contains(val);
		}
		public int IndexOf(Link val) {
			return List.IndexOf(val);
		}
		public void Insert(int index, Link val) {
			List.Insert(index, val);
		}
		public virtual void Remove(Link val) {
			List.Remove(val);
		}
	}
}
