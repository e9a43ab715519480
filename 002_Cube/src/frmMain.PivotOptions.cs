/*
 * Rebuilds the pivot option combo boxes from the grid's fields and applies the user's choices back
 * to the chosen field. PivotGridControl1_FieldAreaChanged fills each combo with PivotGridField
 * objects as item values, grouped by the area the field sits in. The button handlers read a field
 * back from those combos and change its summary type, custom totals, summary variation, top
 * values, sort-by-summary or group interval. PivotGridControl1_CustomSummary sums drill-down rows
 * and scales them by the unit chosen in cboUnitConversion. The customization show and hide events
 * keep the showCustomization flag and its button text in step.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraPivotGrid;
using DevExpress.Data.PivotGrid;
using System.Data;
using System.Data.SqlClient;
using System.Security.Cryptography;
using System.Data.OleDb;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Data.Odbc;

namespace Cube
{
	public partial class frmMain : System.Windows.Forms.Form
	{
		
		/// <summary>
		/// Each list is cleared before it is refilled, so repeated area changes do not pile up
		/// duplicate entries.
		/// </summary>
		private void PivotGridControl1_FieldAreaChanged(object sender, PivotFieldEventArgs e)
		{

			cboField.Properties.Items.Clear();
			cboField.Refresh();

			cboFieldForSummaryVariation.Properties.Items.Clear();
			cboFieldForSummaryVariation.Refresh();

			cboFieldSortBy.Properties.Items.Clear();
			cboFieldSortBy.Refresh();

			cboFieldSortFor.Properties.Items.Clear();
			cboFieldSortFor.Refresh();

			cboValueforthefield.Properties.Items.Clear();
			cboValueforthefield.Refresh();

			cboStyleCondition.Properties.Items.Clear();
			cboStyleCondition.Refresh();

			cboBasedOn.Properties.Items.Clear();
			cboBasedOn.Refresh();

			cboFieldMultipalTotal.Properties.Items.Clear();
			cboFieldMultipalTotal.Refresh();

			lstFieldGroupList.Items.Clear();
			lstFieldGroupList.Refresh();

			// Only fields whose SummaryVariation is None are offered; variation fields never
			// appear as choices in any list.
			for (int i=0;i<=PivotGridControl1.Fields.Count-1;i++)
			{
				if (PivotGridControl1.Fields[i].SummaryVariation == PivotSummaryVariation.None)
				{
					// Data-area fields feed the summary-type, sort-by and variation combos, since
					// these options act on values.
					if (PivotGridControl1.Fields[i].Area == PivotArea.DataArea)
						{
							cboField.Properties.Items.Add(new ImageComboBoxItem(PivotGridControl1.Fields[i].Caption.ToString(),PivotGridControl1.Fields[i] ,-1));
							cboFieldSortBy.Properties.Items.Add(new ImageComboBoxItem(PivotGridControl1.Fields[i].Caption.ToString(),PivotGridControl1.Fields[i] ,-1));
							cboFieldForSummaryVariation.Properties.Items.Add(new ImageComboBoxItem(PivotGridControl1.Fields[i].Caption.ToString(),PivotGridControl1.Fields[i] ,-1));

							// Finds the field's metadata row by smyFieldNm first, then by colName;
							// only a ColumnType that trims to "N" makes the field a
							// style-condition choice.
							DataRow[] dr = dsPivotColumns.Tables[0].Select("smyFieldNm" + " = '" + PivotGridControl1.Fields[i].FieldName +"'");
							if (dr.Length == 0)
								dr = dsPivotColumns.Tables[0].Select("colName" + " = '" + PivotGridControl1.Fields[i].FieldName +"'");	
							if (dr.Length != 0) 
							{
								if (Strings.Trim(Convert.ToString(dr[0]["ColumnType"])) == "N")
									cboStyleCondition.Properties.Items.Add(new ImageComboBoxItem(PivotGridControl1.Fields[i].Caption.ToString(),PivotGridControl1.Fields[i] ,-1));
							}

						}
						else if (PivotGridControl1.Fields[i].Area == PivotArea.RowArea)
						{
							// Row fields can be sorted by a summary and given multiple totals;
							// column fields below get multiple totals only.
							cboFieldSortFor.Properties.Items.Add(new ImageComboBoxItem(PivotGridControl1.Fields[i].Caption.ToString(),PivotGridControl1.Fields[i] ,-1));
							cboFieldMultipalTotal.Properties.Items.Add(new ImageComboBoxItem(PivotGridControl1.Fields[i].Caption.ToString(),PivotGridControl1.Fields[i] ,-1));
						}
						else if (PivotGridControl1.Fields[i].Area == PivotArea.ColumnArea)
						{
							cboFieldMultipalTotal.Properties.Items.Add(new ImageComboBoxItem(PivotGridControl1.Fields[i].Caption.ToString(),PivotGridControl1.Fields[i] ,-1));
						}

						// Every non-data field (row, column or filter) is a candidate for top-N
						// limiting, and every data field is a candidate for ranking it;
						// SetFieldTop pairs the two.
						if (PivotGridControl1.Fields[i].Area != PivotArea.DataArea) 
							cboValueforthefield.Properties.Items.Add(new ImageComboBoxItem(PivotGridControl1.Fields[i].Caption.ToString(),PivotGridControl1.Fields[i] ,-1));
						else
							cboBasedOn.Properties.Items.Add(new ImageComboBoxItem(PivotGridControl1.Fields[i].Caption.ToString(),PivotGridControl1.Fields[i] ,-1));

						// Field grouping lists every field outside the filter area.
						if (PivotGridControl1.Fields[i].Area != PivotArea.FilterArea)
							lstFieldGroupList.Items.Add(new ImageListBoxItem(PivotGridControl1.Fields[i]));
				}
			}

			// Preselects the first entry of each combo so a button press has a field to act on
			// without an explicit choice.
			cboField.SelectedIndex = 0;
			cboFieldForSummaryVariation.SelectedIndex = 0;
			cboFieldSortBy.SelectedIndex = 0;
			cboFieldSortFor.SelectedIndex = 0;
			cboValueforthefield.SelectedIndex = 0;
			cboBasedOn.SelectedIndex = 0;
			cboFieldMultipalTotal.SelectedIndex = 0;
			cboStyleCondition.SelectedIndex = 0;

			EnableDisable();
		}

		
		/// <summary>
		/// Records that the grid's customization form is open, which decides what
		/// btnShowCustomizationForm_Click does next.
		/// </summary>
		private void pivotGridControl1_ShowCustomizationForm(object sender, EventArgs e)
		{
			InitCustomization(true);
		}

		private void pivotGridControl1_HideCustomizationForm(object sender, EventArgs e)
		{
			InitCustomization(false);
		}

		/// <summary>
		/// The drill-down window is shown only while chkShowDrillDown is checked.
		/// </summary>
		private void PivotGridControl1_CellDoubleClick(object sender, DevExpress.XtraPivotGrid.PivotCellEventArgs e)
		{
			if (chkShowDrillDown.Checked)
			{
				System.Windows.Forms.Form frm = new System.Windows.Forms.Form();
				frm.Text = "Drill Down Form";
				frm.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
				DataGrid grid = new DataGrid();
				grid.Parent = frm;
				grid.Dock = DockStyle.Fill;
				// The grid is bound to the records behind the double-clicked cell.
				grid.DataSource = e.CreateDrillDownDataSource();

				frm.Width = 520;
				frm.Height = 300;

				frm.ShowDialog();
				// The window is disposed explicitly once the modal dialog returns.
				frm.Dispose();

			}
		}
		
		/// <summary>
		/// Runs only when cboSummaryType does not read "Custom" (CompareString with false is an
		/// exact comparison and returns 0 on a match).
		/// </summary>
		private void PivotGridControl1_CustomSummary(object sender, PivotGridCustomSummaryEventArgs e)
		{
			if (Operators.CompareString(cboSummaryType.EditValue.ToString(),"Custom",false) != 0) 
			{
				double vl = 0;
				PivotDrillDownDataSource ds = e.CreateDrillDownDataSource();
				// Adds each drill-down row's value for the data field through late-bound VB
				// addition; for example, rows of 250 and 750 give 1000.
				for (int i = 0; i <= ds.RowCount - 1; i++)
				{
					PivotDrillDownDataRow row = ds[i];
					vl = Convert.ToDouble(Operators.AddObject(vl, row[e.DataField]));
				}
				
				// The Freight branch and the other branch scale in the same way.
				if (Operators.CompareString(e.DataField.FieldName,PivotGridControl1.Fields["Freight"]?.FieldName,false) == 0) 
				{
					string str = cboUnitConversion.EditValue.ToString().ToLower();
					// Scaling 1000 gives 1000 for "decimal", 10 for "hundred", 1 for "thousand"
					// and 0.01 for "lakhs"; any other unit leaves CustomValue unset.
					if (Operators.CompareString(str,"decimal",false)==0) 
						e.CustomValue = vl;
					else if (Operators.CompareString(str,"hundred",false)==0) 
						e.CustomValue = vl/100d; 
					else if (Operators.CompareString(str,"thousand",false)==0) 
						e.CustomValue = vl/1000d;
					else if (Operators.CompareString(str,"lakhs",false)==0) 
						e.CustomValue = vl/100000d;
				}
				else 
				{
					string str = cboUnitConversion.EditValue.ToString().ToLower();
					if (Operators.CompareString(str,"decimal",false)==0) 
						e.CustomValue = vl;
					else if (Operators.CompareString(str,"hundred",false)==0) 
						e.CustomValue = vl/100d; 
					else if (Operators.CompareString(str,"thousand",false)==0) 
						e.CustomValue = vl/1000d;
					else if (Operators.CompareString(str,"lakhs",false)==0) 
						e.CustomValue = vl/100000d;
				}
			}
		}
				
		/// <summary>
		/// Refreshes the filter summary whenever a field's filter changes.
		/// </summary>
		private void PivotGridControl1_FieldFilterChanged(object sender, PivotFieldEventArgs e)
		{
			ShowFilterInfo();
		}
	
		private void btnSubmit_Click(object sender, EventArgs e)
		{
			
			DevExpress.XtraPivotGrid.PivotGridField fldCurrent;
			PivotGridField fld = (cboField.EditValue is PivotGridField ? (PivotGridField)cboField.EditValue: null);
			int fldCount = 0;
			string str;
			if (fld == null)
			{
			}
			else if (!fld.Visible)
				Interaction.MsgBox("This function is not applicable for Hidden field",MsgBoxStyle.OkOnly);
			else 
			{
				// Strips any earlier suffix starting at the first "(", so "Sales (Average)"
				// becomes "Sales " before a new caption is built.
				int ndx = fld.Caption.IndexOf("(");
				if (ndx<0) 
					str =  fld.Caption;
				else
				{
					str = Strings.Left(fld.Caption,ndx);
				}
      
			// "Default" restores the bare caption and a Sum summary, then stops.
			if (Operators.CompareString(cboSummaryType.EditValue.ToString(),"Default",false) == 0)
			{
				fld.Caption = str;
				fld.SummaryType = PivotSummaryType.Sum;
				return;
			}
      
			// Any other EditValue is read as the integer value of a PivotSummaryType.
			PivotSummaryType PST = (PivotSummaryType)Convert.ToInt32(cboSummaryType.EditValue);
			if ((PST == PivotSummaryType.StdDevp) | (PST == PivotSummaryType.Var))
			{
				// For StdDevp and Var, counts the cboField fields in the same area with a larger
				// AreaIndex; with none, the function is refused.
				foreach (ImageComboBoxItem item in cboField.Properties.Items)
				{
					fldCurrent = (PivotGridField)item.Value;
					if (fldCurrent.Area == fld.Area)
					{
						if (fldCurrent.AreaIndex > fld.AreaIndex)
							fldCount = fldCount+1;
					}
				}
				if (fldCount == 0)
				{
				    Interaction.MsgBox("Function " + PST.ToString() + " is not applicable for nongrouped data",MsgBoxStyle.OkOnly);
					return;
				}
			}
      
			fld.SummaryType = (PivotSummaryType)Convert.ToInt32(cboSummaryType.EditValue);
			// SetFieldCaption receives the stripped base caption together with the new summary
			// type.
			SetFieldCaption(fld,str);
			}
		}
    
		private void btnMultipalTotal_Click(object sender, System.EventArgs e)
		{
			DevExpress.XtraPivotGrid.PivotGridField fldCurrent;
			int fldCount = 0;
			DevExpress.XtraPivotGrid.PivotGridField fld = (DevExpress.XtraPivotGrid.PivotGridField)cboFieldMultipalTotal.EditValue;

			if (fld==null)
			{
			}
			else if (!fld.Visible)
				Interaction.MsgBox("This function is not applicable for Hidden field",MsgBoxStyle.OkOnly);
			else 
			{
				// Counts the candidate fields in the same area with a higher AreaIndex; a field
				// with none nested after it has no groups to total.
				foreach (ImageComboBoxItem item in cboFieldMultipalTotal.Properties.Items)
				{
					fldCurrent = (DevExpress.XtraPivotGrid.PivotGridField)item.Value;
					if (fldCurrent.Area == fld.Area)
					{
						if (fldCurrent.AreaIndex > fld.AreaIndex)
							fldCount = fldCount+1;
					}
				}
				if (fldCount == 0)
				{
					Interaction.MsgBox("There is no group for " + fld.Caption,MsgBoxStyle.OkOnly);
					return;
				}

				// Adds the five totals Average, Sum, Max, Min and Count together and formats cells
				// as "n2".
				if (fld.CustomTotals.Count < 5)
				{	
					fld.TotalsVisibility = PivotTotalsVisibility.CustomTotals; 
					fld.CustomTotals.Add(PivotSummaryType.Average);
					fld.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
					fld.CellFormat.FormatString = "n2";
					fld.CustomTotals.Add(PivotSummaryType.Sum);

					fld.CustomTotals.Add(PivotSummaryType.Max);
					fld.CustomTotals.Add(PivotSummaryType.Min);
					fld.CustomTotals.Add(PivotSummaryType.Count);
					fld.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
					fld.CellFormat.FormatString = "n2";

	
					// Moves the field from the add list into the hide list so it cannot receive
					// the totals twice.
					cboFieldHideMultipal.Properties.Items.Add(new ImageComboBoxItem(fld.Caption.ToString(),fld,-1));
					cboFieldHideMultipal.SelectedIndex = 0;
					
					foreach (ImageComboBoxItem item in cboFieldMultipalTotal.Properties.Items)
						if (item.Value == fld) { cboFieldMultipalTotal.Properties.Items.Remove(item); break; }
					cboFieldMultipalTotal.SelectedIndex = 0;
				}

			}

		}

		
		/// <summary>
		/// Clears the custom totals and moves the field back into the add list, reversing
		/// btnMultipalTotal_Click.
		/// </summary>
		private void btnHideMultipalTotal_Click(object sender, EventArgs e)
		{
			DevExpress.XtraPivotGrid.PivotGridField fld = (DevExpress.XtraPivotGrid.PivotGridField)(cboFieldHideMultipal.EditValue);

			if (fld==null)
			{
			}
			else if (!fld.Visible)
				Interaction.MsgBox("This function is not applicable for Hidden field",MsgBoxStyle.OkOnly);
			else 
			{
				// Acts only when the field has more than one custom total.
				if (fld.CustomTotals.Count > 1)
				{
					fld.CustomTotals.Clear();
					foreach (ImageComboBoxItem item in cboFieldHideMultipal.Properties.Items)
						if (item.Value == fld) { cboFieldHideMultipal.Properties.Items.Remove(item); break; }
					cboFieldHideMultipal.SelectedIndex = 0;
					cboFieldMultipalTotal.Properties.Items.Add(new ImageComboBoxItem(fld.Caption.ToString(), fld,-1));
					cboFieldMultipalTotal.SelectedIndex = 0;
				}

			}
		}

		private void btnSummaryVariationType_Click(object sender, System.EventArgs e)
		{
			DevExpress.XtraPivotGrid.PivotGridField field2;
			int i = 0;

			field2 = new DevExpress.XtraPivotGrid.PivotGridField();
			if (cboFieldForSummaryVariation.EditValue == null)
			{
			}
			else if  (Convert.ToBoolean(((DevExpress.XtraPivotGrid.PivotGridField)cboFieldForSummaryVariation.EditValue).Visible) == false)
				Interaction.MsgBox("This function is not applicable for Hidden field",MsgBoxStyle.OkOnly);
				
			else
			{      
				// Removes the first existing variation field bound to the same FieldName, so at
				// most one variation per source field is added by this button.
				for (i=0;i<=PivotGridControl1.Fields.Count-1;i++)
				{
					if (PivotGridControl1.Fields[i].SummaryVariation != PivotSummaryVariation.None) //it is a summary field
						if (PivotGridControl1.Fields[i].FieldName == ((DevExpress.XtraPivotGrid.PivotGridField)cboFieldForSummaryVariation.EditValue).FieldName)
						{
							PivotGridControl1.Fields.RemoveAt(i);
							break;
						}
				}
				if (cboFieldForSummaryVariation.EditValue == null)
					return;
				// A type value of 0 only removes the old variation field; a nonzero value adds a
				// new one.
				if (Convert.ToInt32(cboSummaryVariationType.EditValue) != 0)
				{
					field2.Appearance.Header.Font = new System.Drawing.Font("Tahoma", 8.25f, (System.Drawing.FontStyle.Bold), System.Drawing.GraphicsUnit.Point, ((byte)(1)));
					field2.Appearance.Header.Options.UseFont = true;
					field2.Area = PivotArea.DataArea;
					field2.AreaIndex = 1;
					// Type 1 copies the source field's format type onto the new field.
					if (Convert.ToInt32(cboSummaryVariationType.EditValue) == 1)
						field2.CellFormat.FormatType = ((DevExpress.XtraPivotGrid.PivotGridField)cboFieldForSummaryVariation.EditValue).CellFormat.FormatType;

					field2.FieldName = ((DevExpress.XtraPivotGrid.PivotGridField)cboFieldForSummaryVariation.EditValue).FieldName;
					field2.Name = ((DevExpress.XtraPivotGrid.PivotGridField)cboFieldForSummaryVariation.EditValue).Name;
					field2.SummaryVariation = (PivotSummaryVariation)Convert.ToInt32(cboSummaryVariationType.EditValue);
					// For FieldName "Freight" and variation Percent the caption becomes
					// "(Freight)Percent Variation".
					field2.Caption = "(" + field2.FieldName + ")" + string.Format("{0} Variation",field2.SummaryVariation);
					PivotGridControl1.Fields.Add(field2);
				}
			}
		}

		
		private void btnShowTop_Click(object sender, System.EventArgs e)
		{
			// BeginUpdate is matched by EndUpdate on both branches so the grid is redrawn once.
			PivotGridControl1.BeginUpdate();
			DevExpress.XtraPivotGrid.PivotGridField f1 = new DevExpress.XtraPivotGrid.PivotGridField();
			f1.Area = PivotArea.RowArea;

			// Both combos need a field, because SetFieldTop casts and dereferences each of them.
			if (cboValueforthefield.EditValue == null | cboBasedOn.EditValue == null)
			{
				PivotGridControl1.EndUpdate();
			}
			else
			{
				f1.Visible = (f1 == (DevExpress.XtraPivotGrid.PivotGridField)cboValueforthefield.EditValue);
				if (f1.Visible == true)
					spinShowTop.Properties.MaxValue = ((Array)f1.GetUniqueValues()).Length;
				SetFieldTop();
				PivotGridControl1.EndUpdate();
			}
		}

		/// <summary>
		/// Sorts the cboValueforthefield field in descending order by the totals of the cboBasedOn
		/// data field and keeps spinShowTop.Value entries; a value of 5 keeps the five largest.
		/// TopValueShowOthers follows chkTopValuesShowOthers.
		/// </summary>
		private void SetFieldTop()
		{
			DevExpress.XtraPivotGrid.PivotGridField fld = (DevExpress.XtraPivotGrid.PivotGridField)cboValueforthefield.EditValue;
			DevExpress.XtraPivotGrid.PivotGridField secfld = (DevExpress.XtraPivotGrid.PivotGridField)cboBasedOn.EditValue;
			fld.SortBySummaryInfo.Field = secfld;
			fld.SortOrder = PivotSortOrder.Descending;
			fld.TopValueCount = Convert.ToInt32(spinShowTop.Value);
			fld.TopValueShowOthers = chkTopValuesShowOthers.Checked;
		}

		private void btnSortbySummary_Click(object sender, System.EventArgs e)
		{
			DevExpress.XtraPivotGrid.PivotGridField fldCurrent = (DevExpress.XtraPivotGrid.PivotGridField)cboFieldSortFor.EditValue;

			if (fldCurrent==null)
			{
			}
			else if (!fldCurrent.Visible)
				Interaction.MsgBox("This function is not applicable for Hidden field",MsgBoxStyle.OkOnly);
			
			else
			{
				// Orders the row field's values by the totals of the data field chosen in
				// cboFieldSortBy.
				fldCurrent.SortBySummaryInfo.Field = (DevExpress.XtraPivotGrid.PivotGridField)cboFieldSortBy.EditValue;
			}
		} 
    
  
		private void btnIntervalGrouping_Click(object sender, System.EventArgs e)
		{
			DevExpress.XtraPivotGrid.PivotGridField fld = (DevExpress.XtraPivotGrid.PivotGridField)cboDateField.EditValue;
			if (fld==null)
			{
				
			} 
			else 
			{
				// Removes any existing "(...)" suffix so that regrouping replaces the interval
				// text instead of appending to it.
				int ndx = fld.Caption.IndexOf("(");
				string str;
				if (ndx<0) 
					str =  fld.Caption;
				else
				{
					str = Strings.Left(fld.Caption,ndx);
				}

				if (!fld.Visible)
					Interaction.MsgBox("This function is not applicable for Hidden field",MsgBoxStyle.OkOnly);
				else
				{
					fld.GroupInterval = (PivotGroupInterval) Convert.ToInt32(cboGroupinterval.EditValue);
					// Removes "Date" from the interval name; caption "OrderDate" with DateYear
					// becomes "OrderDate (Year)", and applying it again yields the same caption.
					fld.Caption =  string.Format(Strings.Trim(str) + " ({0})",((PivotGroupInterval)fld.GroupInterval).ToString().Replace("Date",""));
				}
			}
		}

		private void btnShowCustomizationForm_Click(object sender, System.EventArgs e)
		{
    
			// The flag comes from the grid's show and hide events, so the button stays correct
			// even when the user closes the form directly.
			if (showCustomization) 
				PivotGridControl1.DestroyCustomization(); 
			else 
			{
				PivotGridControl1.FieldsCustomization();
			}
		}
    
		private void InitCustomization(bool show)
		{
			showCustomization = show;
			// Sets the button text to the action the next click will perform.
			btnShowCustomizationForm.Text = Convert.ToString(Interaction.IIf(showCustomization,"Hide Customization Form", "Show Customization Form"));
		}

	}
	
}
