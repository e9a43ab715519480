// Stands in for the grid/printing library: the image list helpers of DevExpress.Utils.
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils {
	public class ImageCollection {
		public static int GetImageListImageCount(object images) {
			if(images is ImageList) return ((ImageList)images).Images.Count;
			if(images is System.Collections.ICollection) return ((System.Collections.ICollection)images).Count;
			return 0;
		}
		public static Image GetImageListImage(object images, int index) {
			if(index < 0 || index >= GetImageListImageCount(images)) return null;
			if(images is ImageList) return ((ImageList)images).Images[index];
			if(images is System.Collections.IList) return ((System.Collections.IList)images)[index] as Image;
			return null;
		}
	}
}
