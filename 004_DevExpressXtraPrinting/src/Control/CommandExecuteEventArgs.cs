/*
 * Packages a printing-system command and its argument array for event handlers, with a writable
 * Handled flag that starts out false.
 */
using System;
using System.Windows.Forms;
using DevExpress.XtraPrinting;
using DevExpress.XtraPrinting.Preview;

namespace DevExpress.XtraPrinting.Control {
	using DevExpress.XtraPrinting.Localization;

	class CommandExecuteEventArgs: EventArgs {
		bool handled = false;
		PrintingSystemCommand command;
		object[] args = null;
		public bool Handled {
			get { return handled; }
			set { handled = value; }
		}
		public PrintingSystemCommand Command { get { return command; } }
		public object[] Args { get { return args; } }
		/// <summary>
		/// Both values are stored as given, so Args may be null.
		/// </summary>
		public CommandExecuteEventArgs(PrintingSystemCommand command, object[] args) {
			this.command = command;
			this.args = args;
			this.handled = false;
		}
	}
}
