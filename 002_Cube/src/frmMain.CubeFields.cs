/*
 * Event handlers on the main form that build a DevExpress pivot grid from report columns and keep
 * its many helper combo boxes and lists in step with it. Adding a field reads that column's
 * settings row, configures and places the field, and registers it in the combos for its area and
 * type. It then writes the pivot flag and area back to the same row. Fields staged in a list can
 * be bundled into a pivot group, and groups are listed for removal. Other handlers open a
 * style-condition dialog, render the active format conditions and field filters as text, and
 * relabel numeric fields for a chosen unit.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using DevExpress.XtraNavBar;
using DevExpress.XtraEditors;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.VisualBasic;
using DevExpress.XtraPivotGrid;
using System.Data;
using DevExpress.Data.PivotGrid;

namespace Cube
{
    public partial class frmMain : Form
    {
        /// <summary>
        /// Adds the field picked in cboAvailableFields to the pivot grid, in the area picked in
        /// cboArea, driven by the matching settings row. Returns early when nothing is picked or no
        /// row matches.
        /// </summary>
        private void btnAddToCube_Click(object sender, EventArgs e)
        {
            PivotGridField field = ((PivotGridField)this.cboAvailableFields.EditValue);
            DataSet ds = new DataSet();
            if (field == null)
                return;
            // The area combo holds an integer that is cast straight to PivotArea. The area is set
            // before the lookup, so it stays on the field even when the lookup finds no row.
            field.Area = ((PivotArea)Conversions.ToInteger(this.cboArea.EditValue));
            // Single quotes in the report id and field name are doubled to keep them inside their
            // SQL literals. field.Name must convert to an integer because it becomes the RptColId,
            // e.g. Name "12" gives RptColId = 12.
            this.sStr = "SELECT * FROM " + this.tboRptCol + " WHERE RptID = '" + (Constant.goSvr.RptId ?? "").Replace("'", "''") + "' AND DomainID = " + Constant.goSvr.DomainID + " and RptColId = " + Conversions.ToString(Conversions.ToInteger(field.Name)) + " and smyfieldnm='" + (field.FieldName ?? "").Replace("'", "''") + "'";
            // Fills ds with an editable result, so the row can be changed and written back through
            // DSUpdate with the same query further down.
            Constant.goCn.OpenRecordsetEditable(ds, this.sStr, Constant.mCn, this.tboRptCol);
            if (ds.Tables[0].Rows.Count == 0)
                return;
            // Grid setup and combo registration run only the first time. A field already in the
            // grid skips straight to the type combos and the write-back.
            if (!this.PivotGridControl1.Fields.Contains(field))
            {
                // ColumnType picks the one setting applied: D sets the date group interval from
                // the stored integer, C sets the width, and N sets a numeric format, using the
                // stored DisplayFmt when present.
                if (Operators.ConditionalCompareObjectEqual(ds.Tables[0].Rows[0]["ColumnType"], "D", false))
                    field.GroupInterval = ((PivotGroupInterval)Conversions.ToInteger(Strings.Trim(Conversions.ToString(ds.Tables[0].Rows[0]["GroupInterval"]))));
                else if (Operators.ConditionalCompareObjectEqual(ds.Tables[0].Rows[0]["ColumnType"], "C", false))
                    field.Width = Conversions.ToInteger(Strings.Trim(Conversions.ToString(ds.Tables[0].Rows[0]["width"])));
                else if (Operators.ConditionalCompareObjectEqual(ds.Tables[0].Rows[0]["ColumnType"], "N", false))
                {
                    if (!Information.IsDBNull(ds.Tables[0].Rows[0]["DisplayFmt"]))
                        field.CellFormat.FormatString = Strings.Trim(Conversions.ToString(ds.Tables[0].Rows[0]["DisplayFmt"]));
                    field.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
                }
                this.PivotGridControl1.Fields.Add(field);
                // The field moves from the available list to cboAvailableFields1.
                this.cboAvailableFields1.Properties.Items.Add(new DevExpress.XtraEditors.Controls.ImageComboBoxItem(field.ToString(), field, -1));
                this.cboAvailableFields.Properties.Items.Remove(field);
                // Each area feeds a different set of combos, and each combo is set to its first
                // item after the add. Filter-area fields go into none of them, and only numeric
                // data-area fields can take style conditions.
                if (field.Area == PivotArea.DataArea)
                {
                    if (Operators.ConditionalCompareObjectEqual(ds.Tables[0].Rows[0]["ColumnType"], "N", false))
                    {
                        this.cboStyleCondition.Properties.Items.Add(new DevExpress.XtraEditors.Controls.ImageComboBoxItem(field.ToString(), field, -1));
                        this.cboStyleCondition.SelectedIndex = 0;
                    }
                    this.cboField.Properties.Items.Add(new DevExpress.XtraEditors.Controls.ImageComboBoxItem(field.ToString(), field, -1));
                    this.cboField.SelectedIndex = 0;
                    this.cboFieldSortBy.Properties.Items.Add(new DevExpress.XtraEditors.Controls.ImageComboBoxItem(field.ToString(), field, -1));
                    this.cboFieldSortBy.SelectedIndex = 0;
                    this.cboBasedOn.Properties.Items.Add(new DevExpress.XtraEditors.Controls.ImageComboBoxItem(field.ToString(), field, -1));
                    this.cboBasedOn.SelectedIndex = 0;
                }
                else if (field.Area == PivotArea.RowArea)
                {
                    this.cboFieldSortFor.Properties.Items.Add(new DevExpress.XtraEditors.Controls.ImageComboBoxItem(field.ToString(), field, -1));
                    this.cboFieldSortFor.SelectedIndex = 0;
                    this.cboFieldMultipalTotal.Properties.Items.Add(new DevExpress.XtraEditors.Controls.ImageComboBoxItem(field.ToString(), field, -1));
                    this.cboFieldMultipalTotal.SelectedIndex = 0;
                    this.cboValueforthefield.Properties.Items.Add(new DevExpress.XtraEditors.Controls.ImageComboBoxItem(field.ToString(), field, -1));
                    this.cboValueforthefield.SelectedIndex = 0;
                }
                else if (field.Area == PivotArea.ColumnArea)
                {
                    this.cboFieldMultipalTotal.Properties.Items.Add(new DevExpress.XtraEditors.Controls.ImageComboBoxItem(field.ToString(), field, -1));
                    this.cboFieldMultipalTotal.SelectedIndex = 0;
                    this.cboValueforthefield.Properties.Items.Add(new DevExpress.XtraEditors.Controls.ImageComboBoxItem(field.ToString(), field, -1));
                    this.cboValueforthefield.SelectedIndex = 0;
                }
                // Every newly added field becomes a grouping candidate. Create-group is enabled as
                // soon as the staging list has any item.
                this.lstFieldGroupList.Items.Add(new DevExpress.XtraEditors.Controls.ImageListBoxItem(field));
                if (this.lstGroupList.Items.Count > 0)
                    this.btnCreateGroup.Enabled = true;
            }
            // Date and numeric combos are fed whether or not the field was already in the grid.
            if (Operators.ConditionalCompareObjectEqual(ds.Tables[0].Rows[0]["ColumnType"], "D", false))
            {
                this.cboDateField.Properties.Items.Add(new DevExpress.XtraEditors.Controls.ImageComboBoxItem(field.ToString(), field, -1));
                this.cboDateField.SelectedIndex = 0;
            }
            else if (Operators.ConditionalCompareObjectEqual(ds.Tables[0].Rows[0]["ColumnType"], "N", false))
            {
                this.cboFieldUnitConversion.Properties.Items.Add(new DevExpress.XtraEditors.Controls.ImageComboBoxItem(field.ToString(), field, -1));
                this.cboFieldUnitConversion.SelectedIndex = 0;
            }
            ds.Tables[0].Rows[0]["IsPivot"] = 1;
            // PivotArea is stored as its enum value plus one, so the enum's first value is stored
            // as 1.
            ds.Tables[0].Rows[0]["PivotArea"] = (int)field.Area + 1;
            Constant.goCn.DSUpdate(ds, Constant.mCn, this.sStr, this.tboRptCol);
            ds.Clear();
            this.cboAvailableFields.Properties.Items.Clear();
            // The available combo is rebuilt by FillAvailableColumns rather than edited in place.
            // The add button is enabled only when something remains to add.
            FillAvailableColumns();
            if (this.cboAvailableFields.Properties.Items.Count > 0)
            {
                this.cboAvailableFields.SelectedIndex = 0;
                this.btnAddToCube.Enabled = true;
            }
            else
                this.btnAddToCube.Enabled = false;          
            // Assigning a fresh view of dsleveldata's first table rebinds the grid, so the added
            // field is filled with data.
            DataView view = new DataView(dsleveldata.Tables[0]);
            PivotGridControl1.DataSource = view;
        }

        private void btnSave_Click(object sender, EventArgs e)
        {
            Save();
        }

        /// <summary>
        /// Bundles every field in the staging list lstGroupList into one new pivot group. It
        /// refuses when the list holds a single field or when any field already belongs to a group.
        /// </summary>
        private void btnCreateGroup_Click(object sender, EventArgs e)
        {
            if (this.lstGroupList.Items.Count == 0)
                return;
            PivotGridGroup pivotGridGroup = new PivotGridGroup();
            int top = this.lstGroupList.Items.Count - 1;
            int index;
            for (index = 0; index <= top; ++index)
            {
                // This check sits inside the loop, but with one item it fires on the first pass,
                // before any field is added.
                if (this.lstGroupList.Items.Count == 1)
                {
                    Interaction.MsgBox("There must be more than two columns for group", MsgBoxStyle.OkOnly, null);
                    return;
                }
                PivotGridField field = (PivotGridField)this.lstGroupList.GetItem(index);
                if (field.Group != null)
                {
                    Interaction.MsgBox("Group for field " + field.Caption + " is already present", MsgBoxStyle.OkOnly, null);
                    return;
                }
                pivotGridGroup.Fields.Add(field);
            }
            if (this.PivotGridControl1.Groups.Contains(pivotGridGroup))
            {
                Interaction.MsgBox("This group is already created", MsgBoxStyle.OkOnly, null);
            }
            else
            {
                // After the add, cboRemoveGroup is rebuilt from all of the grid's groups and set
                // to its first entry.
                PivotGridControl1.Groups.Add(pivotGridGroup);
                this.cboRemoveGroup.Properties.Items.Clear();
                this.cboRemoveGroup.Refresh();
                int top1 = this.PivotGridControl1.Groups.Count - 1;
                for (index = 0; index <= top1; ++index)
                {
                    pivotGridGroup = new PivotGridGroup();
                    pivotGridGroup = this.PivotGridControl1.Groups[index];
                    this.cboRemoveGroup.Properties.Items.Add(new DevExpress.XtraEditors.Controls.ImageComboBoxItem(pivotGridGroup.ToString(), pivotGridGroup, -1));
                    this.cboRemoveGroup.SelectedIndex = 0;
                }
            }
            // The staging list is emptied in every outcome except the early returns, so the count
            // test below finds zero and disables the create button.
            this.lstGroupList.Items.Clear();
            if (this.lstGroupList.Items.Count > 1)
                this.btnCreateGroup.Enabled = true;
            else
                this.btnCreateGroup.Enabled = false;
        }

        /// <summary>
        /// Removes the group picked in cboRemoveGroup from both the grid and the combo, then
        /// selects the first remaining entry.
        /// </summary>
        private void btnRemoveGroup_Click(object sender, EventArgs e)
        {
            var grp = new PivotGridGroup();
            grp = (PivotGridGroup)this.cboRemoveGroup.EditValue;
            if (grp == null) return;
            this.PivotGridControl1.Groups.Remove(grp);
            this.cboRemoveGroup.Properties.Items.Remove(grp);
            this.cboRemoveGroup.SelectedIndex = 0;
        }

        /// <summary>
        /// Opens the style-condition dialog for the field in cboStyleCondition, but only when that
        /// field is in the grid and visible. Afterwards the condition list is redrawn.
        /// </summary>
        private void btnStyleConditions_Click(object sender, EventArgs e)
        {
            var pivotGridField1 = (PivotGridField)this.cboStyleCondition.EditValue;
            if (pivotGridField1 == null)
                return;
            if (this.PivotGridControl1.Fields.Contains(pivotGridField1))
            {
                if (!pivotGridField1.Visible)
                    Interaction.MsgBox("This function is not applicable for Hidden field", MsgBoxStyle.OkOnly);
                else
                {
                    // The dialog is placed at the button's bottom-left corner, taken as a point in
                    // the form's client area and converted to screen coordinates.
                    new frmStyleConditions(this.PointToScreen(new System.Drawing.Point(this.btnStyleConditions.Left, this.btnStyleConditions.Top + this.btnStyleConditions.Height)), pivotGridField1, dsleveldata.Tables[0], this.PivotGridControl1).ShowDialog();
                    this.ShowStyleInfo();
                }
            }
        }

        /// <summary>
        /// Rebuilds lstfilterinfo with one line per format condition. Clearing it first keeps each
        /// item index equal to its condition index, which the colour step relies on.
        /// </summary>
        private void ShowStyleInfo()
        {
            this.lstfilterinfo.Items.Clear();
            this.lstfilterinfo.Refresh();
            int top = this.PivotGridControl1.FormatConditions.Count - 1;
            for (int index = 0; index <= top; ++index)
            {
                // Each line reads "Filter For ", the field caption, two spaces, then the text
                // DemoFormatCondition produces for that condition.
                string str = "Filter For " + this.PivotGridControl1.FormatConditions[index].Field.Caption + "  " + new DemoFormatCondition(this.PivotGridControl1.FormatConditions[index]);
                this.lstfilterinfo.Items.Add(str);
                this.lstfilterinfo.Items[index].BackColor = this.PivotGridControl1.FormatConditions[index].Appearance.BackColor;
            }
        }

        /// <summary>
        /// Writes one line per filtered field into lstFilter, in whichever form is shorter. It uses
        /// the excluded values when there are fewer of them than included ones, otherwise the
        /// included values.
        /// </summary>
        private void ShowFilterInfo()
        {
            this.lstFilter.Items.Clear();
            int top = this.PivotGridControl1.Fields.Count - 1;
            for (int index1 = 0; index1 <= top; ++index1)
            {
                PivotGridField field = this.PivotGridControl1.Fields[index1];
                if (field.FilterValues.HasFilter)
                {
                    string str;
                    // Example: included {A, B, C} and excluded {D} gives "Caption  <> D". A tie
                    // goes to the included form.
                    if (field.FilterValues.ValuesExcluded.Length < field.FilterValues.ValuesIncluded.Length)
                    {
                        if (field.FilterValues.ValuesExcluded.Length == 1)
                        {
                            str = field.Caption + "  <> " + field.FilterValues.ValuesExcluded[0].ToString();
                        }
                        else
                        {
                            str = field.Caption + "  not in (";
                            // UBound of dimension 1 is Length - 1, so the loop visits every value.
                            int top1 = Information.UBound(field.FilterValues.ValuesExcluded, 1);
                            for (int index2 = 0; index2 <= top1; ++index2)
                                str = str + field.FilterValues.ValuesExcluded[index2].ToString() + " ,";
                            // Each value is followed by " ," and only the last comma is cut. So
                            // values 1 and 2 yield "Caption  not in (1 ,2  )".
                            str = str.Substring(0, str.Length - 1);
                            str += " )";
                        }
                    }
                    else if (field.FilterValues.ValuesIncluded.Length == 1)
                    {
                        str = field.Caption + "  = " + field.FilterValues.ValuesIncluded[0].ToString();
                    }
                    else
                    {
                        str = field.Caption + "  in (";
                        int top1 = Information.UBound(field.FilterValues.ValuesIncluded, 1);
                        for (int index2 = 0; index2 <= top1; ++index2)
                            str = str + field.FilterValues.ValuesIncluded[index2].ToString() + " ,";
                        str = str.Substring(0, str.Length - 1);
                        str += " )";
                    }
                    this.lstFilter.Items.Add(str);
                }
            }
        }

        /// <summary>
        /// Copies the fields selected in lstFieldGroupList into the staging list lstGroupList,
        /// skipping any that listcontains reports as present. Create-group is enabled once two or
        /// more fields are staged.
        /// </summary>
        private void btnAddToList_Click(object sender, EventArgs e)
        {
            int top = this.lstFieldGroupList.SelectedIndices.Count - 1;
            for (int index = 0; index <= top; ++index)
            {
                PivotGridField field = (PivotGridField)this.lstFieldGroupList.GetItem(this.lstFieldGroupList.SelectedIndices[index]);
                if (!this.listcontains((PivotGridField)field, this.lstGroupList))
                    this.lstGroupList.Items.Add(new DevExpress.XtraEditors.Controls.ImageListBoxItem(field));
            }
            if (this.lstGroupList.Items.Count > 1)
                this.btnCreateGroup.Enabled = true;
            else
                this.btnCreateGroup.Enabled = false;
        }

        /// <summary>
        /// Looks for field1 by exact, case-sensitive FieldName. The first name match decides: it
        /// returns true only when its GroupInterval also matches, so the same column with another
        /// date interval counts as absent.
        /// </summary>
        private bool listcontains(PivotGridField field1, ListBoxControl lstcontrol)
        {
            int top = lstcontrol.Items.Count - 1;
            for (int index = 0; index <= top; ++index)
            {
                PivotGridField field2 = (PivotGridField)lstcontrol.GetItem(index);
                if (Operators.CompareString(field2.FieldName, field1.FieldName, false) == 0)
                {
                    return field2.GroupInterval != field1.GroupInterval ? false : true;
                }
            }
            return false;
        }

        /// <summary>
        /// Selected items are copied out first and removed afterwards, because removing while
        /// reading SelectedIndices would shift the indices being read. The array holds up to 101
        /// selections, and its unused null slots are skipped.
        /// </summary>
        private void btnRemoveFromList_Click(object sender, EventArgs e)
        {
            var pivotGridFieldArray1 = new PivotGridField[101];
            int top = this.lstGroupList.SelectedIndices.Count - 1;
            for (int index = 0; index <= top; ++index)
            {
                var pivotGridField = (PivotGridField)this.lstGroupList.GetItem(this.lstGroupList.SelectedIndices[index]);
                pivotGridFieldArray1[index] = pivotGridField;
            }
            var pivotGridFieldArray2 = pivotGridFieldArray1;
            foreach (var pivotGridField in pivotGridFieldArray2)
            {
                if (pivotGridField != null)
                    this.lstGroupList.Items.Remove(pivotGridField);
            }
            if (this.lstGroupList.Items.Count > 1)
                this.btnCreateGroup.Enabled = true;
            else
                this.btnCreateGroup.Enabled = false;
        }

        /// <summary>
        /// Applies the unit picked in cboUnitConversion to every numeric field registered in
        /// cboFieldUnitConversion: custom summary type, numeric "00.00" format, and a caption
        /// naming the unit.
        /// </summary>
        private void btnUnitConversion_Click(object sender, EventArgs e)
        {
            foreach (DevExpress.XtraEditors.Controls.ImageComboBoxItem comboItem in this.cboFieldUnitConversion.Properties.Items)
            {
                PivotGridField item = (PivotGridField)comboItem.Value;
                item.SummaryType = PivotSummaryType.Sum;
                if (item == null)
                    return;
                item.SummaryType = PivotSummaryType.Custom;
                item.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
                // "00.00" pads to two integer digits and rounds to two decimals, e.g. 5.1 shows as
                // 05.10.
                item.CellFormat.FormatString = "00.00";
                // The test against "decimal" is made on lower-cased text. Any other unit is
                // appended upper-cased, e.g. FieldName Weight with unit kg gives "Weight In KG",
                // while decimal restores the plain field name.
                if (Operators.CompareString(((object)this.cboUnitConversion.EditValue).ToString().ToLower(), "decimal", false) != 0)
                    item.Caption = item.FieldName + " In " + ((object)this.cboUnitConversion.EditValue).ToString().ToUpper();
                else
                    item.Caption = item.FieldName;
            }
        }
    }
}
