/*
 * Manages the pivot grid's fields on the main form: removing a field from the grid, the saved
 * report columns and every picker list, and adding a formula column to the bound data table as a
 * new data-area field. Removal writes the field's saved state back to the report-column table and
 * then rebuilds the available-field lists through FillAvailableColumns and EnableDisable. A
 * formula column can only be added once txtbtnFormula holds non-blank text, which the formula
 * dialog can fill. The remaining handlers keep each action button enabled only while its pickers
 * have items, and they show or hide dock panels and close the form.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using DevExpress.XtraEditors;
using DevExpress.XtraPivotGrid;
using DevExpress.Utils;
using Cube.StyleConditions;
using DevExpress.XtraBars;
using DevExpress.Data;

namespace Cube
{
    public partial class frmMain : System.Windows.Forms.Form
    {
        /// <summary>
        /// Removes the field selected in cboAvailableFields1 from the grid and from each picker
        /// that lists it. It marks the matching saved report-column row and then refreshes the
        /// available lists and button states. With no field selected, the handler does nothing.
        /// </summary>
        private void btnRemovefromCube_Click(object sender, System.EventArgs e)
        {
            DataSet rsColumn = new DataSet();
            // Picker items carry the PivotGridField object itself as their value (see the
            // ImageComboBoxItem additions in btnFormula_Click), so EditValue can be cast straight
            // to the field.
            DevExpress.XtraPivotGrid.PivotGridField Fielditem = (PivotGridField)cboAvailableFields1.EditValue;

            if (Fielditem == null)
            {
            }
            else
            {

                // The customization window is destroyed only while showCustomization is set, and
                // always before the field leaves the grid's Fields collection.
                if (showCustomization)
                {
                    PivotGridControl1.DestroyCustomization();
                }
                PivotGridControl1.Fields.Remove(Fielditem);
                cboAvailableFields1.Properties.Items.Remove(Fielditem);


                // The saved row is matched by report, domain, numeric column id and field name.
                // The RptId and field name have single quotes doubled. Fielditem.Name must parse
                // as an integer: a Name of "7" gives "RptColId = 7", and a non-numeric Name makes
                // Conversions.ToInteger throw before any query runs. Formula fields receive
                // numeric Names from the id counter.
                sStr = "SELECT * FROM " + tboRptCol + " WHERE RptID = '" + Strings.Replace(Constant.goSvr.RptId, "'", "''") + "' AND DomainID = " + Constant.goSvr.DomainID + " and RptColId = " + Conversions.ToString(Conversions.ToInteger(Fielditem.Name)) + " and smyfieldnm='" + Strings.Replace(Fielditem.FieldName, "'", "''") + "'";
                Constant.goCn.OpenRecordsetEditable(rsColumn, sStr, Constant.mCn, tboRptCol);
                // With no matching saved row nothing is saved, but the list updates below still
                // run.
                if (rsColumn.Tables[0].Rows.Count > 0)
                {
                    // Both values are written back with DSUpdate, reusing the same query and table
                    // name that loaded the row. Only the first matching row is changed.
                    rsColumn.Tables[0].Rows[0]["IsPivot"] = 1;
                    rsColumn.Tables[0].Rows[0]["PivotArea"] = 0;
                    Constant.goCn.DSUpdate(rsColumn, Constant.mCn, sStr, tboRptCol);
                }

                // The DataSet's rows are emptied once the update is done, because the set is not
                // used again in this handler.
                rsColumn.Clear();


                // Every picker block below follows the same pattern: remove the field if it is
                // listed, select the first remaining item, or reset to index -1 when the list is
                // empty. For this picker and the date picker, the paired button is enabled or
                // disabled to match.
                if (cboStyleCondition.Properties.Items.Contains(Fielditem))
                {
                    cboStyleCondition.Properties.Items.Remove(Fielditem);
                    if (cboStyleCondition.Properties.Items.Count > 0)
                    {
                        cboStyleCondition.SelectedIndex = 0;
                        btnStyleConditions.Enabled = true;
                    }
                    else
                    {
                        cboStyleCondition.Properties.Items.Clear();
                        cboStyleCondition.SelectedIndex = -1;
                        btnStyleConditions.Enabled = false;
                    }
                }

                if (cboDateField.Properties.Items.Contains(Fielditem))
                {
                    cboDateField.Properties.Items.Remove(Fielditem);
                    if (cboDateField.Properties.Items.Count > 0)
                    {
                        cboDateField.SelectedIndex = 0;
                        btnIntervalGrouping.Enabled = true;
                    }
                    else
                    {
                        cboDateField.Properties.Items.Clear();
                        cboDateField.SelectedIndex = -1;
                        btnIntervalGrouping.Enabled = false;
                    }
                }

                // No button is toggled here. For these pickers, button state is left to their
                // SelectedIndexChanged handlers further down.
                if (cboFieldUnitConversion.Properties.Items.Contains(Fielditem))
                {
                    cboFieldUnitConversion.Properties.Items.Remove(Fielditem);
                    if (cboFieldUnitConversion.Properties.Items.Count > 0)
                        cboFieldUnitConversion.SelectedIndex = 0;
                    else
                    {
                        cboFieldUnitConversion.Properties.Items.Clear();
                        cboFieldUnitConversion.SelectedIndex = -1;
                    }
                }

                if (cboFieldSortFor.Properties.Items.Contains(Fielditem))
                {
                    cboFieldSortFor.Properties.Items.Remove(Fielditem);
                    if (cboFieldSortFor.Properties.Items.Count > 0)
                        cboFieldSortFor.SelectedIndex = 0;
                    else
                    {
                        cboFieldSortFor.Properties.Items.Clear();
                        cboFieldSortFor.SelectedIndex = -1;
                    }
                }

                if (cboFieldSortBy.Properties.Items.Contains(Fielditem))
                {
                    cboFieldSortBy.Properties.Items.Remove(Fielditem);
                    if (cboFieldSortBy.Properties.Items.Count > 0)
                        cboFieldSortBy.SelectedIndex = 0;
                    else
                    {
                        cboFieldSortBy.Properties.Items.Clear();
                        cboFieldSortBy.SelectedIndex = -1;
                    }
                }


                // cboField drives btnSubmit through cboField_SelectedIndexChanged.
                if (cboField.Properties.Items.Contains(Fielditem))
                {
                    cboField.Properties.Items.Remove(Fielditem);
                    if (cboField.Properties.Items.Count > 0)
                        cboField.SelectedIndex = 0;
                    else
                    {
                        cboField.Properties.Items.Clear();
                        cboField.SelectedIndex = -1;
                    }
                }

                if (cboFieldMultipalTotal.Properties.Items.Contains(Fielditem))
                {
                    cboFieldMultipalTotal.Properties.Items.Remove(Fielditem);
                    if (cboFieldMultipalTotal.Properties.Items.Count > 0)
                        cboFieldMultipalTotal.SelectedIndex = 0;
                    else
                    {
                        cboFieldMultipalTotal.Properties.Items.Clear();
                        cboFieldMultipalTotal.SelectedIndex = -1;
                    }
                }

                if (cboFieldHideMultipal.Properties.Items.Contains(Fielditem))
                {
                    cboFieldHideMultipal.Properties.Items.Remove(Fielditem);
                    if (cboFieldHideMultipal.Properties.Items.Count > 0)
                        cboFieldHideMultipal.SelectedIndex = 0;
                    else
                    {
                        cboFieldHideMultipal.Properties.Items.Clear();
                        cboFieldHideMultipal.SelectedIndex = -1;
                    }
                }


                // cboFieldForSummaryVariation, cboValueforthefield and cboBasedOn are cleared in
                // the same way. The Show Top button needs both of the last two lists to be
                // non-empty.
                if (cboFieldForSummaryVariation.Properties.Items.Contains(Fielditem))
                {
                    cboFieldForSummaryVariation.Properties.Items.Remove(Fielditem);
                    if (cboFieldForSummaryVariation.Properties.Items.Count > 0)
                        cboFieldForSummaryVariation.SelectedIndex = 0;
                    else
                    {
                        cboFieldForSummaryVariation.Properties.Items.Clear();
                        cboFieldForSummaryVariation.SelectedIndex = -1;
                    }
                }

                if (cboValueforthefield.Properties.Items.Contains(Fielditem))
                {
                    cboValueforthefield.Properties.Items.Remove(Fielditem);
                    if (cboValueforthefield.Properties.Items.Count > 0)
                        cboValueforthefield.SelectedIndex = 0;
                    else
                    {
                        cboValueforthefield.Properties.Items.Clear();
                        cboValueforthefield.SelectedIndex = -1;
                    }
                }

                if (cboBasedOn.Properties.Items.Contains(Fielditem))
                {
                    cboBasedOn.Properties.Items.Remove(Fielditem);
                    if (cboBasedOn.Properties.Items.Count > 0)
                        cboBasedOn.SelectedIndex = 0;
                    else
                    {
                        cboBasedOn.Properties.Items.Clear();
                        cboBasedOn.SelectedIndex = -1;
                    }
                }

                // The group list is a plain list control rather than a combo, so membership is
                // checked through listcontains. btnCreateGroup is disabled once the last field
                // leaves the list.
                if (listcontains(Fielditem, lstFieldGroupList))
                {
                    lstFieldGroupList.Items.Remove(Fielditem);
                    if (lstFieldGroupList.Items.Count == 0)
                        btnCreateGroup.Enabled = false;
                }

                // When no available fields remain, both this picker and cboRemoveGroup lose their
                // selection.
                if (cboAvailableFields1.Properties.Items.Count == 0)
                {
                    cboAvailableFields1.SelectedIndex = -1;
                    cboRemoveGroup.SelectedIndex = -1;
                }

                // cboAvailableFields is emptied before FillAvailableColumns runs.
                cboAvailableFields.Properties.Items.Clear();


                FillAvailableColumns();
                // The remove button stays enabled only while another field is left to remove, and
                // the first one is preselected.
                if (cboAvailableFields1.Properties.Items.Count > 0)
                {
                    cboAvailableFields1.SelectedIndex = 0;
                    btnRemovefromCube.Enabled = true;
                }
                else
                {
                    btnRemovefromCube.Enabled = false;
                }
                // EnableDisable runs last, so it sees every list in its final state.
                EnableDisable();
            }

        }

        /// <summary>
        /// Returns a boxed bool rather than a field, so callers compare the result with
        /// object.Equals(…, true). Captions are trimmed and upper-cased before comparing, so "
        /// Sales" matches "sales ". A grid with no fields returns false.
        /// </summary>
        public object getFieldByCaption(string caption1)
        {
            int i = 0;
            while (i <= PivotGridControl1.Fields.Count - 1)
            {
                if (Strings.Trim(PivotGridControl1.Fields[i].Caption).ToUpper() == Strings.Trim(caption1).ToUpper())
                    return true;
                i = (i + 1);
            }
            return false;
        }


        /// <summary>
        /// Adds a computed column to the first table of dsleveldata and a matching data-area field
        /// to the grid. The checks run in order: a name is present, a formula is present, no field
        /// already has that caption, and no field already uses the formula text as its FieldName.
        /// </summary>
        private void btnFormula_Click(object sender, System.EventArgs e)
        {



            string dType;
            DataView dview;
            PivotGridField pivotfield; ;
            bool columnAdded = false;

            if (Strings.Trim(txtName.Text) == "")
                Interaction.MsgBox("Enter Name Of Column", Microsoft.VisualBasic.MsgBoxStyle.OkOnly, null);

            else if (Strings.Trim(txtbtnFormula.Text) == "")
                Interaction.MsgBox("Enter Formula", Microsoft.VisualBasic.MsgBoxStyle.OkOnly, null);
            else if (object.Equals(getFieldByCaption(txtName.Text), true))
                Interaction.MsgBox("Column Of this Name already exist. Enter different name", Microsoft.VisualBasic.MsgBoxStyle.OkOnly, null);
            else if (PivotGridControl1.Fields.FieldByName(txtbtnFormula.Text) != null)
                Interaction.MsgBox("Column Of this formula already exist. Enter different formula", Microsoft.VisualBasic.MsgBoxStyle.OkOnly, null);
            else
            {
                try
                {
                    // The column's name and its expression are both the formula text. Its type
                    // comes from the type name held in cboType, for example "System.Decimal". A
                    // bad expression or a duplicate column name throws here and is handled in the
                    // catch.
                    this.dsleveldata.Tables[0].Columns.Add(txtbtnFormula.Text, System.Type.GetType(Conversions.ToString(cboType.EditValue)), txtbtnFormula.Text);
                    // This flag is set only after Add succeeds. That way the catch never removes a
                    // pre-existing column whose name made Add fail.
                    columnAdded = true;
                    dType = Conversions.ToString(cboType.EditValue);
                    // After the field list is refreshed, the grid is rebound to a new DataView
                    // over the same table, so it picks up the added column before the combos are
                    // reinitialised.
                    RefreshFields(true);
                    dview = new DataView(dsleveldata.Tables[0]);
                    PivotGridControl1.DataSource = dview;
                    InitComboBoxes();
                    pivotfield = new DevExpress.XtraPivotGrid.PivotGridField();
                    pivotfield.FieldName = txtbtnFormula.Text;
                    // The shared id counter gives each new field a unique numeric Name.
                    // btnRemovefromCube_Click later parses that Name as the RptColId.
                    id = (id + 1);
                    pivotfield.Name = Conversions.ToString(id);
                    pivotfield.Caption = txtName.Text;
                    pivotfield.Area = PivotArea.DataArea;
                    // With the "00.00" format, a value of 5.5 displays as "05.50".
                    pivotfield.CellFormat.FormatString = "00.00";


                    PivotGridControl1.Fields.Add(pivotfield);
                    cboStyleCondition.Properties.Items.Add(new DevExpress.XtraEditors.Controls.ImageComboBoxItem(pivotfield.ToString(), pivotfield, -1));
                    cboStyleCondition.SelectedIndex = 0;

                    cboAvailableFields1.Properties.Items.Add(new DevExpress.XtraEditors.Controls.ImageComboBoxItem(pivotfield.ToString(), pivotfield, -1));
                    cboAvailableFields1.SelectedIndex = 0;

                    // Only formula columns typed as System.DateTime are offered in the date
                    // picker, and the type name must match exactly and case-sensitively.
                    if (string.Compare(dType, "System.DateTime") == 0)
                    {
                        cboDateField.Properties.Items.Add(new DevExpress.XtraEditors.Controls.ImageComboBoxItem(pivotfield.ToString(), pivotfield, -1));
                        cboStyleCondition.SelectedIndex = 0;
                    }
                    // The dialog is closed and the inputs are cleared only on success. After a
                    // failure, the entered name and formula stay in place for correction.
                    dlg.Close();
                    txtbtnFormula.Text = "";
                    txtName.Text = "";
                }
                catch (Exception ex)
                {
                    Interaction.MsgBox(ex.Message, Microsoft.VisualBasic.MsgBoxStyle.OkOnly, null);
                    // This rolls back the table column when a later step, such as rebinding or
                    // adding the field, throws after the column was created.
                    if (columnAdded && dsleveldata.Tables[0].Columns.Contains(txtbtnFormula.Text))
                        dsleveldata.Tables[0].Columns.Remove(txtbtnFormula.Text);
                }
            }

        }

        /// <summary>
        /// Opens the formula editor with the grid, the current formula, the selected type and the
        /// data table. A column name must be entered first. OK copies the built formula into
        /// txtbtnFormula, No clears both inputs, and any other result leaves them unchanged.
        /// </summary>
        private void btnFormula1_ButtonClick(object sender, DevExpress.XtraEditors.Controls.ButtonPressedEventArgs e)
        {
            frmFormulaColumn frm;
            string FrmSt;


            if (Strings.Trim(txtName.Text) == "")
                Interaction.MsgBox("Enter Name Of Column", Microsoft.VisualBasic.MsgBoxStyle.OkOnly, null);
            else
            {
                frm = new frmFormulaColumn(PivotGridControl1, txtbtnFormula.Text, Strings.Trim(Conversions.ToString(cboType.EditValue)), dsleveldata.Tables[0]);
                FrmSt = Conversions.ToString((int)frm.ShowDialog());
                if (frm.DialogResult == System.Windows.Forms.DialogResult.OK)
                    txtbtnFormula.Text = frm.formulaString;
                else if (frm.DialogResult == System.Windows.Forms.DialogResult.No)
                {
                    txtbtnFormula.Text = "";
                    txtName.Text = "";
                }
            }

        }


        /// <summary>
        /// Shows the docked panel and disables this bar item. Nothing in this handler re-enables
        /// the item.
        /// </summary>
        private void BarButtonItem5_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            DockPanel6.Show();


            BarButtonItem5.Enabled = false;
        }

        /// <summary>
        /// Each of the following bar items only brings its own panel or window into view.
        /// </summary>
        private void BarButtonItem8_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            FilterInfo.Show();
        }

        private void BarButtonItem9_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            DockPanel4.Show();
        }

        private void BarButtonItem10_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            DockPanel2.Show();


        }

        private void BarButtonItem11_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            DockPanel3.Show();
        }



        /// <summary>
        /// Whitespace-only text counts as empty, so btnFormula stays disabled until a real formula
        /// is present.
        /// </summary>
        private void txtbtnFormula_TextChanged(object sender, System.EventArgs e)
        {
            if (Strings.Trim(txtbtnFormula.Text).Length > 0)
                btnFormula.Enabled = true;
            else
            {
                btnFormula.Enabled = false;
            }

        }

        /// <summary>
        /// Closes the main form. BarButtonItem12 does the same.
        /// </summary>
        private void btnexit_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            this.Close();
        }


        /// <summary>
        /// Keyed on whether the list has any items, not on the typed text. Any text change
        /// re-evaluates the button from the item count.
        /// </summary>
        private void cboStyleCondition_TextChanged(object sender, System.EventArgs e)
        {
            if (cboStyleCondition.Properties.Items.Count > 0)
                btnStyleConditions.Enabled = true;
            else
            {
                btnStyleConditions.Enabled = false;
            }
        }

        private void cboDateField_TextChanged(object sender, System.EventArgs e)
        {
            if (cboDateField.Properties.Items.Count > 0)
                btnIntervalGrouping.Enabled = true;
            else
            {
                btnIntervalGrouping.Enabled = false;
            }
        }

        private void cboRemoveGroup_TextChanged(object sender, System.EventArgs e)
        {
            if (cboRemoveGroup.Properties.Items.Count > 0)
                btnRemoveGroup.Enabled = true;
            else
            {
                btnRemoveGroup.Enabled = false;
            }
        }

        /// <summary>
        /// Sort by summary needs both the "sort for" and "sort by" lists to be non-empty. For
        /// example, 3 items and 0 items leaves the button disabled.
        /// cboFieldSortBy_SelectedIndexChanged applies the same rule, so the state is correct
        /// whichever picker changes.
        /// </summary>
        private void cboFieldSortFor_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            if (cboFieldSortFor.Properties.Items.Count == 0 | cboFieldSortBy.Properties.Items.Count == 0)
                btnSortbySummary.Enabled = false;
            else
            {
                btnSortbySummary.Enabled = true;
            }
        }

        /// <summary>
        /// The following handlers each enable their own button only while the picker's list has at
        /// least one item.
        /// </summary>
        private void cboFieldForSummaryVariation_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            if (cboFieldForSummaryVariation.Properties.Items.Count == 0)
                btnSummaryVariationType.Enabled = false;
            else
            {
                btnSummaryVariationType.Enabled = true;
            }
        }

        private void cboField_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            if (cboField.Properties.Items.Count == 0)
                btnSubmit.Enabled = false;
            else
            {
                btnSubmit.Enabled = true;
            }
        }

        private void cboFieldMultipalTotal_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            if (cboFieldMultipalTotal.Properties.Items.Count == 0)
                btnMultipalTotal.Enabled = false;
            else
            {
                btnMultipalTotal.Enabled = true;
            }
        }

        private void cboFieldHideMultipal_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            if (cboFieldHideMultipal.Properties.Items.Count == 0)
                btnHideMultipalTotal.Enabled = false;
            else
            {
                btnHideMultipalTotal.Enabled = true;
            }
        }

        private void cboFieldSortBy_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            if (cboFieldSortFor.Properties.Items.Count == 0 | cboFieldSortBy.Properties.Items.Count == 0)
                btnSortbySummary.Enabled = false;
            else
            {
                btnSortbySummary.Enabled = true;
            }
        }

        /// <summary>
        /// The checked state of the bar toggle decides whether DockPanel6 is shown or hidden.
        /// </summary>
        private void btnRuntimeCustomization_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            if (this.btnRuntimeCustomization.Checked)
                DockPanel6.Show();
            else
                DockPanel6.Hide();
        }

        /// <summary>
        /// Closing the panel directly unchecks the toggle, so its state keeps matching the panel's
        /// visibility.
        /// </summary>
        private void DockPanel6_ClosedPanel(object sender, DevExpress.XtraBars.Docking.DockPanelEventArgs e)
        {
            this.btnRuntimeCustomization.Checked = false;
        }

        /// <summary>
        /// Show Top needs both cboValueforthefield and cboBasedOn to have items.
        /// cboBasedOn_SelectedIndexChanged repeats the same check.
        /// </summary>
        private void cboValueforthefield_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            if (cboValueforthefield.Properties.Items.Count == 0 | cboBasedOn.Properties.Items.Count == 0)
                btnShowTop.Enabled = false;
            else
            {
                btnShowTop.Enabled = true;
            }
        }

        private void cboBasedOn_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            if (cboValueforthefield.Properties.Items.Count == 0 | cboBasedOn.Properties.Items.Count == 0)
                btnShowTop.Enabled = false;
            else
            {
                btnShowTop.Enabled = true;
            }
        }

        /// <summary>
        /// Adds an extra field bound to the same column as the grid's existing "Freight" field,
        /// using a Custom summary type and the "00.00" format. A field named "Freight" must already
        /// exist, because its FieldName is read through the name indexer. The new field gets no
        /// Name or caption and is not added to any picker.
        /// </summary>
        private void SimpleButton1_Click(object sender, System.EventArgs e)
        {
            PivotGridField pivotfield = new PivotGridField();
            pivotfield.FieldName = PivotGridControl1.Fields["Freight"].FieldName;
            pivotfield.SummaryType = DevExpress.Data.PivotGrid.PivotSummaryType.Custom;
            pivotfield.CellFormat.FormatString = "00.00";
            PivotGridControl1.Fields.Add(pivotfield);
        }

        /// <summary>
        /// Closes the form, the same way btnexit does.
        /// </summary>
        private void BarButtonItem12_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {

            this.Close();
        }
    }

}
