/*
 * Declares an empty public class whose only member is a parameterless constructor.
 */
using System.Windows.Forms;
using DevExpress.XtraPrinting;
using System.Drawing.Printing;
using System.Runtime.Remoting;
using System.Web;

public class PSBitmapCreator {
	public PSBitmapCreator() {
	}
}
