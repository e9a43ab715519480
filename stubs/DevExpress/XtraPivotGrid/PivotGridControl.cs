// Stand-in for the grid/printing library: the pivot grid control (fields in row/column/data/filter areas over a data source).
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;
using System.Globalization;
using System.IO;
using System.Text;
using System.Windows.Forms;
using System.Xml;
using DevExpress.Data.PivotGrid;
using DevExpress.XtraPivotGrid.Data;
using DevExpress.XtraPivotGrid.ViewInfo;

namespace DevExpress.XtraPivotGrid
{
    public class PivotGridControl : UserControl
    {
        readonly FlowLayoutPanel headers = new FlowLayoutPanel();
        readonly DataGridView cells = new DataGridView();
        readonly HashSet<string> collapsedRows = new HashSet<string>();
        readonly HashSet<string> collapsedColumns = new HashSet<string>();
        object dataSource;
        int updating;
        Form customization;

        public PivotGridControl()
        {
            Fields = new PivotGridFieldCollection(this);
            Groups = new PivotGridGroupCollection(this);
            FormatConditions = new PivotGridFormatConditionCollection(this);
            OptionsView = new PivotGridOptionsView(this);
            Data = new PivotGridData(this);
            headers.Dock = DockStyle.Top;
            headers.AutoSize = true;
            headers.WrapContents = true;
            cells.Dock = DockStyle.Fill;
            cells.ReadOnly = true;
            cells.AllowUserToAddRows = false;
            cells.AllowUserToDeleteRows = false;
            cells.RowHeadersVisible = false;
            cells.CellDoubleClick += OnCellsDoubleClick;
            Controls.Add(cells);
            Controls.Add(headers);
        }

        public PivotGridFieldCollection Fields { get; }
        public PivotGridGroupCollection Groups { get; }
        public PivotGridFormatConditionCollection FormatConditions { get; }
        public PivotGridOptionsView OptionsView { get; }
        public PivotGridOptionsDataField OptionsDataField { get; } = new PivotGridOptionsDataField();
        internal PivotGridData Data { get; }

        /// <summary>The laid-out table as last computed.</summary>
        public PivotViewInfo ViewInfo { get; private set; } = new PivotViewInfo();

        public event PivotFieldEventHandler FieldAreaChanged;
        public event PivotFieldEventHandler FieldFilterChanged;
        public event EventHandler ShowCustomizationForm;
        public event EventHandler HideCustomizationForm;
        public event PivotCellEventHandler CellDoubleClick;
        public event PivotGridCustomSummaryEventHandler CustomSummary;

        /// <summary>A DataView, DataTable or DataSet.</summary>
        public object DataSource
        {
            get => dataSource;
            set { dataSource = value; Data.Bind(value); LayoutChanged(); }
        }

        public void BeginUpdate() => updating++;

        public void EndUpdate()
        {
            if (updating > 0) updating--;
            LayoutChanged();
        }

        internal void LayoutChanged()
        {
            if (updating > 0) return;
            ViewInfo = Data.Calculate(collapsedRows, collapsedColumns);
            ShowView();
        }

        internal void OnFieldAreaChanged(PivotGridField field) => FieldAreaChanged?.Invoke(this, new PivotFieldEventArgs(field));
        internal void OnFieldFilterChanged(PivotGridField field) => FieldFilterChanged?.Invoke(this, new PivotFieldEventArgs(field));
        internal void OnCustomSummary(PivotGridCustomSummaryEventArgs e) => CustomSummary?.Invoke(this, e);

        void ShowView()
        {
            ShowHeaders();
            cells.SuspendLayout();
            cells.Rows.Clear();
            cells.Columns.Clear();
            foreach (var h in ViewInfo.Headers)
                cells.Columns.Add(new DataGridViewTextBoxColumn { HeaderText = h, SortMode = DataGridViewColumnSortMode.NotSortable });
            if (cells.Columns.Count > 0)
                foreach (var line in ViewInfo.Rows)
                {
                    int i = cells.Rows.Add(line.Texts);
                    var row = cells.Rows[i];
                    if (line.IsTotal) row.DefaultCellStyle.Font = new Font(Font, FontStyle.Bold);
                    for (int c = 0; c < line.Cells.Length; c++)
                    {
                        var info = line.Cells[c];
                        if (info == null) continue;
                        if (!info.Style.BackColor.IsEmpty) row.Cells[c].Style.BackColor = info.Style.BackColor;
                        if (!info.Style.ForeColor.IsEmpty) row.Cells[c].Style.ForeColor = info.Style.ForeColor;
                    }
                }
            for (int i = 0; i < ViewInfo.RowHeaderCount && i < cells.Columns.Count; i++)
                cells.Columns[i].Frozen = true;
            cells.ResumeLayout();
        }

        void ShowHeaders()
        {
            headers.SuspendLayout();
            headers.Controls.Clear();
            AddAreaHeaders("Filter:", PivotArea.FilterArea, OptionsView.ShowFilterHeaders);
            AddAreaHeaders("Data:", PivotArea.DataArea, OptionsView.ShowDataHeaders);
            AddAreaHeaders("Columns:", PivotArea.ColumnArea, OptionsView.ShowColumnHeaders);
            AddAreaHeaders("Rows:", PivotArea.RowArea, OptionsView.ShowRowHeaders);
            headers.ResumeLayout();
        }

        void AddAreaHeaders(string title, PivotArea area, bool show)
        {
            if (!show) return;
            headers.Controls.Add(new Label { Text = title, AutoSize = true, Margin = new Padding(6, 8, 0, 0) });
            foreach (var f in Fields.InArea(area))
            {
                var b = new Button { Text = f.ToString(), AutoSize = true, Tag = f, Font = f.Appearance.Header.Font };
                b.ContextMenuStrip = FieldMenu(f);
                b.Click += (s, e) => ((Button)s).ContextMenuStrip.Show((Control)s, new Point(0, ((Control)s).Height));
                headers.Controls.Add(b);
            }
        }

        ContextMenuStrip FieldMenu(PivotGridField f)
        {
            var m = new ContextMenuStrip();
            foreach (PivotArea a in Enum.GetValues(typeof(PivotArea)))
            {
                var area = a;
                if (area != f.Area) m.Items.Add("Move to " + area, null, (s, e) => f.Area = area);
            }
            m.Items.Add("Filter...", null, (s, e) => ShowFilter(f));
            m.Items.Add("Hide", null, (s, e) => f.Visible = false);
            return m;
        }

        void ShowFilter(PivotGridField f)
        {
            using (var form = new Form { Text = "Filter " + f, Width = 260, Height = 320, StartPosition = FormStartPosition.CenterParent })
            {
                var list = new CheckedListBox { Dock = DockStyle.Fill, CheckOnClick = true };
                var values = f.GetUniqueValues();
                var excluded = f.FilterValues.ValuesExcluded;
                foreach (var v in values) list.Items.Add(v, Array.IndexOf(excluded, v) < 0);
                var ok = new Button { Text = "OK", Dock = DockStyle.Bottom, DialogResult = DialogResult.OK };
                form.Controls.Add(list);
                form.Controls.Add(ok);
                form.AcceptButton = ok;
                if (form.ShowDialog(this) != DialogResult.OK) return;
                var ex = new List<object>();
                for (int i = 0; i < list.Items.Count; i++) if (!list.GetItemChecked(i)) ex.Add(list.Items[i]);
                f.FilterValues.SetExcluded(ex.ToArray());
            }
        }

        void OnCellsDoubleClick(object sender, DataGridViewCellEventArgs e)
        {
            if (e.RowIndex < 0 || e.ColumnIndex < 0 || e.RowIndex >= ViewInfo.Rows.Count) return;
            var cell = ViewInfo.Rows[e.RowIndex].Cells[e.ColumnIndex];
            if (cell != null) CellDoubleClick?.Invoke(this, new PivotCellEventArgs(cell));
        }

        internal void ApplyFormatConditions(PivotCellInfo cell)
        {
            foreach (PivotGridStyleFormatCondition c in FormatConditions)
            {
                if (c.Field != cell.DataField) continue;
                bool applies = cell.IsGrandTotal ? c.ApplyToGrandTotalCell : cell.IsCustomTotal ? c.ApplyToCustomTotalCell : cell.IsTotal ? c.ApplyToTotalCell : c.ApplyToCell;
                if (!applies || !c.Matches(cell.Value)) continue;
                cell.Style.BackColor = c.Appearance.BackColor;
                cell.Style.ForeColor = c.Appearance.ForeColor;
            }
        }

        HashSet<string> NodeKeys(PivotArea area)
        {
            var keys = new HashSet<string>();
            var fields = Fields.InArea(area);
            var root = Data.BuildTree(Data.FilteredRows(), fields);
            var stack = new Stack<PivotGridData.Node>();
            stack.Push(root);
            while (stack.Count > 0)
            {
                var n = stack.Pop();
                if (n.Parent != null && n.Level < fields.Count - 1) keys.Add(n.Key);
                foreach (var c in n.Children) stack.Push(c);
            }
            return keys;
        }

        public void ExpandAll() { collapsedRows.Clear(); collapsedColumns.Clear(); LayoutChanged(); }
        public void CollapseAll() { collapsedRows.UnionWith(NodeKeys(PivotArea.RowArea)); collapsedColumns.UnionWith(NodeKeys(PivotArea.ColumnArea)); LayoutChanged(); }
        public void ExpandAllRows() { collapsedRows.Clear(); LayoutChanged(); }
        public void CollapseAllRows() { collapsedRows.UnionWith(NodeKeys(PivotArea.RowArea)); LayoutChanged(); }
        public void ExpandAllColumns() { collapsedColumns.Clear(); LayoutChanged(); }
        public void CollapseAllColumns() { collapsedColumns.UnionWith(NodeKeys(PivotArea.ColumnArea)); LayoutChanged(); }

        /// <summary>Shows a window listing every field, where fields are shown, hidden or moved.</summary>
        public void FieldsCustomization()
        {
            if (customization != null) return;
            customization = new Form { Text = "PivotGrid Field List", Width = 240, Height = 320, FormBorderStyle = FormBorderStyle.SizableToolWindow, ShowInTaskbar = false };
            var list = new CheckedListBox { Dock = DockStyle.Fill, CheckOnClick = true };
            foreach (PivotGridField f in Fields) list.Items.Add(f, f.Visible);
            list.ItemCheck += (s, e) => ((PivotGridField)list.Items[e.Index]).Visible = e.NewValue == CheckState.Checked;
            customization.Controls.Add(list);
            customization.FormClosed += (s, e) => { customization = null; HideCustomizationForm?.Invoke(this, EventArgs.Empty); };
            customization.Show(FindForm());
            ShowCustomizationForm?.Invoke(this, EventArgs.Empty);
        }

        public void DestroyCustomization() => customization?.Close();

        /// <summary>Opens a print preview of the table as text lines.</summary>
        public void ShowPrintPreview()
        {
            var lines = new List<string>(ExportLines("\t"));
            int next = 0;
            using (var doc = new PrintDocument())
            using (var dlg = new PrintPreviewDialog { Document = doc })
            {
                doc.BeginPrint += (s, e) => next = 0;
                doc.PrintPage += (s, e) =>
                {
                    float y = e.MarginBounds.Top;
                    float h = Font.GetHeight(e.Graphics);
                    while (next < lines.Count && y + h < e.MarginBounds.Bottom)
                    {
                        e.Graphics.DrawString(lines[next++].Replace("\t", "    "), Font, Brushes.Black, e.MarginBounds.Left, y);
                        y += h;
                    }
                    e.HasMorePages = next < lines.Count;
                };
                dlg.ShowDialog(FindForm());
            }
        }

        IEnumerable<string> ExportLines(string separator)
        {
            yield return string.Join(separator, ViewInfo.Headers);
            foreach (var row in ViewInfo.Rows)
            {
                var t = new string[row.Texts.Length];
                for (int i = 0; i < t.Length; i++) t[i] = row.Texts[i] ?? "";
                yield return string.Join(separator, t);
            }
        }

        /// <summary>Writes the table as tab-separated text.</summary>
        public void ExportToText(string filePath)
        {
            File.WriteAllLines(filePath, ExportLines("\t"), Encoding.UTF8);
        }

        /// <summary>Writes the table as an HTML page.</summary>
        public void ExportToHtml(string filePath)
        {
            var sb = new StringBuilder("<html><head><meta charset=\"utf-8\"></head><body><table border=\"1\">\n<tr>");
            foreach (var h in ViewInfo.Headers) sb.Append("<th>").Append(Html(h)).Append("</th>");
            sb.Append("</tr>\n");
            foreach (var row in ViewInfo.Rows)
            {
                sb.Append("<tr>");
                foreach (var t in row.Texts) sb.Append(row.IsTotal ? "<td><b>" : "<td>").Append(Html(t)).Append(row.IsTotal ? "</b></td>" : "</td>");
                sb.Append("</tr>\n");
            }
            sb.Append("</table></body></html>\n");
            File.WriteAllText(filePath, sb.ToString(), Encoding.UTF8);
        }

        static string Html(string s) => System.Net.WebUtility.HtmlEncode(s ?? "");

        /// <summary>Writes the table as a spreadsheet (XML spreadsheet format); numeric cells stay numbers.</summary>
        public void ExportToXls(string filePath)
        {
            var settings = new XmlWriterSettings { Indent = true };
            using (var w = XmlWriter.Create(filePath, settings))
            {
                const string ss = "urn:schemas-microsoft-com:office:spreadsheet";
                w.WriteProcessingInstruction("mso-application", "progid=\"Excel.Sheet\"");
                w.WriteStartElement("Workbook", ss);
                w.WriteAttributeString("xmlns", "ss", null, ss);
                w.WriteStartElement("Worksheet", ss);
                w.WriteAttributeString("ss", "Name", ss, "Sheet1");
                w.WriteStartElement("Table", ss);
                WriteXlsRow(w, ss, ViewInfo.Headers.ToArray(), null);
                foreach (var row in ViewInfo.Rows) WriteXlsRow(w, ss, row.Texts, row.Cells);
                w.WriteEndElement();
                w.WriteEndElement();
                w.WriteEndElement();
            }
        }

        static void WriteXlsRow(XmlWriter w, string ss, string[] texts, PivotCellInfo[] infos)
        {
            w.WriteStartElement("Row", ss);
            for (int i = 0; i < texts.Length; i++)
            {
                var v = infos?[i]?.Value;
                bool number = v != null && !(v is string) && decimal.TryParse(Convert.ToString(v, CultureInfo.InvariantCulture), NumberStyles.Float, CultureInfo.InvariantCulture, out _);
                w.WriteStartElement("Cell", ss);
                w.WriteStartElement("Data", ss);
                w.WriteAttributeString("ss", "Type", ss, number ? "Number" : "String");
                w.WriteString(number ? Convert.ToString(v, CultureInfo.InvariantCulture) : texts[i] ?? "");
                w.WriteEndElement();
                w.WriteEndElement();
            }
            w.WriteEndElement();
        }

        public void SaveLayoutToXml(string xmlFile)
        {
            using (var s = File.Create(xmlFile)) SaveLayoutToStream(s);
        }

        public void RestoreLayoutFromXml(string xmlFile)
        {
            using (var s = File.OpenRead(xmlFile)) RestoreLayoutFromStream(s);
        }

        /// <summary>Writes every field's placement, summary and grouping settings as XML.</summary>
        public void SaveLayoutToStream(Stream stream)
        {
            using (var w = XmlWriter.Create(stream, new XmlWriterSettings { Indent = true, CloseOutput = false }))
            {
                w.WriteStartElement("PivotGridLayout");
                foreach (PivotGridField f in Fields)
                {
                    w.WriteStartElement("Field");
                    w.WriteAttributeString("Name", f.Name);
                    w.WriteAttributeString("FieldName", f.FieldName);
                    w.WriteAttributeString("Caption", f.Caption);
                    w.WriteAttributeString("Area", f.Area.ToString());
                    w.WriteAttributeString("AreaIndex", f.AreaIndex.ToString(CultureInfo.InvariantCulture));
                    w.WriteAttributeString("Visible", f.Visible ? "true" : "false");
                    w.WriteAttributeString("Width", f.Width.ToString(CultureInfo.InvariantCulture));
                    w.WriteAttributeString("SummaryType", f.SummaryType.ToString());
                    w.WriteAttributeString("SummaryVariation", f.SummaryVariation.ToString());
                    w.WriteAttributeString("GroupInterval", f.GroupInterval.ToString());
                    w.WriteAttributeString("TopValueCount", f.TopValueCount.ToString(CultureInfo.InvariantCulture));
                    w.WriteAttributeString("TopValueShowOthers", f.TopValueShowOthers ? "true" : "false");
                    w.WriteAttributeString("SortOrder", f.SortOrder.ToString());
                    w.WriteAttributeString("SortBySummaryField", f.SortBySummaryInfo.Field?.Name ?? "");
                    w.WriteAttributeString("TotalsVisibility", f.TotalsVisibility.ToString());
                    var totals = new List<string>();
                    foreach (PivotSummaryType t in f.CustomTotals) totals.Add(t.ToString());
                    w.WriteAttributeString("CustomTotals", string.Join(",", totals));
                    w.WriteAttributeString("CellFormat", f.CellFormat.FormatString);
                    w.WriteEndElement();
                }
                w.WriteEndElement();
            }
        }

        /// <summary>Applies a saved layout: fields are matched by Name, and fields the grid lacks are added.</summary>
        public void RestoreLayoutFromStream(Stream stream)
        {
            var doc = new XmlDocument();
            doc.Load(stream);
            BeginUpdate();
            try
            {
                var sortBy = new Dictionary<PivotGridField, string>();
                foreach (XmlElement e in doc.DocumentElement.SelectNodes("Field"))
                {
                    PivotGridField f = null;
                    // Fields sharing a Name are matched in order, each one once.
                    foreach (PivotGridField x in Fields) if (!sortBy.ContainsKey(x) && x.Name == e.GetAttribute("Name") && x.FieldName == e.GetAttribute("FieldName")) { f = x; break; }
                    if (f == null) { f = new PivotGridField { Name = e.GetAttribute("Name"), FieldName = e.GetAttribute("FieldName") }; Fields.Add(f); }
                    f.Caption = e.GetAttribute("Caption");
                    f.Area = (PivotArea)Enum.Parse(typeof(PivotArea), e.GetAttribute("Area"));
                    f.AreaIndex = int.Parse(e.GetAttribute("AreaIndex"), CultureInfo.InvariantCulture);
                    f.Visible = e.GetAttribute("Visible") == "true";
                    f.Width = int.Parse(e.GetAttribute("Width"), CultureInfo.InvariantCulture);
                    f.SummaryType = (PivotSummaryType)Enum.Parse(typeof(PivotSummaryType), e.GetAttribute("SummaryType"));
                    f.SummaryVariation = (PivotSummaryVariation)Enum.Parse(typeof(PivotSummaryVariation), e.GetAttribute("SummaryVariation"));
                    f.GroupInterval = (PivotGroupInterval)Enum.Parse(typeof(PivotGroupInterval), e.GetAttribute("GroupInterval"));
                    f.TopValueCount = int.Parse(e.GetAttribute("TopValueCount"), CultureInfo.InvariantCulture);
                    f.TopValueShowOthers = e.GetAttribute("TopValueShowOthers") == "true";
                    f.SortOrder = (PivotSortOrder)Enum.Parse(typeof(PivotSortOrder), e.GetAttribute("SortOrder"));
                    f.TotalsVisibility = (PivotTotalsVisibility)Enum.Parse(typeof(PivotTotalsVisibility), e.GetAttribute("TotalsVisibility"));
                    f.CustomTotals.Clear();
                    foreach (var t in e.GetAttribute("CustomTotals").Split(new[] { ',' }, StringSplitOptions.RemoveEmptyEntries))
                        f.CustomTotals.Add((PivotSummaryType)Enum.Parse(typeof(PivotSummaryType), t));
                    f.CellFormat.FormatString = e.GetAttribute("CellFormat");
                    sortBy[f] = e.GetAttribute("SortBySummaryField");
                }
                foreach (var p in sortBy)
                {
                    PivotGridField by = null;
                    foreach (PivotGridField x in Fields) if (p.Value != "" && x.Name == p.Value) by = x;
                    p.Key.SortBySummaryInfo.Field = by;
                }
            }
            finally { EndUpdate(); }
        }
    }
}
