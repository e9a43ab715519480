// Stands in for the grid/printing library: the data controller's callbacks into its view.
using System;
using System.Collections;
using System.ComponentModel;

namespace DevExpress.Data {
	public interface IDataControllerRelationSupport {
		string GetRelationName(string name, int controllerRow, int relationIndex);
		string GetRelationDisplayName(string displayName, int controllerRow, int relationIndex);
		bool IsMasterRowEmpty(bool isEmpty, int controllerRow, int relationIndex);
		IList GetDetailList(int controllerRow, int relationIndex);
		int GetRelationCount(int relationCount, int controllerRow);
	}
	public interface IDataControllerValidationSupport {
		System.Windows.Forms.Control BoundControl { get; }
		void OnStartNewItemRow();
		void OnEndNewItemRow();
		void OnBeginCurrentRowEdit();
		void OnCurrentRowUpdated(ControllerRowEventArgs e);
		void OnValidatingCurrentRow(ValidateControllerRowEventArgs e);
		void OnPostRowException(ControllerRowExceptionEventArgs e);
		void OnPostCellException(ControllerRowCellExceptionEventArgs e);
		void OnCurrentControllerRowChanged();
		void OnControllerItemChanged(ListChangedEventArgs e);
	}
	public class ControllerRowEventArgs : EventArgs {
		public ControllerRowEventArgs(int rowHandle, object row) { RowHandle = rowHandle; Row = row; }
		public int RowHandle { get; private set; }
		public object Row { get; private set; }
	}
	public class ValidateControllerRowEventArgs : ControllerRowEventArgs {
		public ValidateControllerRowEventArgs(int rowHandle, object row) : base(rowHandle, row) { Valid = true; ErrorText = string.Empty; }
		public bool Valid { get; set; }
		public string ErrorText { get; set; }
	}
	public class ControllerRowExceptionEventArgs : EventArgs {
		public ControllerRowExceptionEventArgs(int rowHandle, Exception exception) { RowHandle = rowHandle; Exception = exception; }
		public int RowHandle { get; private set; }
		public Exception Exception { get; private set; }
	}
	public class ControllerRowCellExceptionEventArgs : ControllerRowExceptionEventArgs {
		public ControllerRowCellExceptionEventArgs(int rowHandle, int column, Exception exception) : base(rowHandle, exception) { Column = column; }
		public int Column { get; private set; }
	}
	public class CustomSummaryEventArgs : EventArgs {
		public object FieldValue { get; set; }
		public object TotalValue { get; set; }
		public int RowHandle { get; set; }
		public object Item { get; set; }
	}
	public delegate void CustomSummaryEventHandler(object sender, CustomSummaryEventArgs e);
	public class CustomSummaryExistEventArgs : EventArgs {
		public bool Exists { get; set; }
	}
	public delegate void CustomSummaryExistEventHandler(object sender, CustomSummaryExistEventArgs e);
}
