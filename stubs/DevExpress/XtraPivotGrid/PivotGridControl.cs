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
        /// <summary>
        /// The table is shown as a plain DataGridView under a strip of header buttons, whereas
        /// DevExpress draws its own cells, with expand and collapse buttons on field values, which
        /// this stub lacks.
        /// </summary>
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
                // Only the back and fore colors are copied here, whereas DevExpress applies the
                // condition's whole appearance, font included.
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
            // This list only toggles Visible, whereas DevExpress's field list also lets fields be
            // dragged between areas.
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

        /// <summary>Opens a preview of the table as text-line pages (drawn here, so no printer is needed) with a Print button.</summary>
        public void ShowPrintPreview()
        {
            // The preview pages here hold only the exported text lines, 60 to a page image,
            // whereas DevExpress opens its own print preview of the grid as it is drawn.
            var lines = new List<string>(ExportLines("    "));
            const int perPage = 60;
            using (var form = new Form { Text = "Print Preview", Width = 900, Height = 700, StartPosition = FormStartPosition.CenterParent })
            using (var doc = new PrintDocument())
            {
                var pages = new FlowLayoutPanel { Dock = DockStyle.Fill, AutoScroll = true, FlowDirection = FlowDirection.TopDown, WrapContents = false, BackColor = SystemColors.AppWorkspace };
                for (int first = 0; first < lines.Count || first == 0; first += perPage)
                {
                    var bmp = new Bitmap(827, 1169);
                    using (var g = Graphics.FromImage(bmp))
                    {
                        g.Clear(Color.White);
                        DrawLines(g, lines, first, perPage, new RectangleF(60, 60, 707, 1049));
                    }
                    pages.Controls.Add(new PictureBox { Image = bmp, SizeMode = PictureBoxSizeMode.AutoSize, Margin = new Padding(10) });
                }
                int next = 0;
                doc.BeginPrint += (s, e) => next = 0;
                doc.PrintPage += (s, e) =>
                {
                    next += DrawLines(e.Graphics, lines, next, int.MaxValue, e.MarginBounds);
                    e.HasMorePages = next < lines.Count;
                };
                var print = new Button { Text = "Print...", Dock = DockStyle.Top };
                print.Click += (s, e) =>
                {
                    using (var pd = new PrintDialog { Document = doc })
                        if (pd.ShowDialog(form) == DialogResult.OK) doc.Print();
                };
                form.Controls.Add(pages);
                form.Controls.Add(print);
                form.FormClosed += (s, e) => { foreach (PictureBox p in pages.Controls) p.Image.Dispose(); };
                form.ShowDialog(FindForm());
            }
        }

        // Draws lines from first until the bounds are full (at most max lines); returns how many were drawn.
        int DrawLines(Graphics g, List<string> lines, int first, int max, RectangleF bounds)
        {
            float h = Font.GetHeight(g), y = bounds.Top;
            int n = 0;
            while (first + n < lines.Count && n < max && y + h <= bounds.Bottom)
            {
                g.DrawString(lines[first + n++], Font, Brushes.Black, bounds.Left, y);
                y += h;
            }
            return n;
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
        public void ExportToHtml(string filePath) => File.WriteAllText(filePath, HtmlPage(), Encoding.UTF8);

        /// <summary>Writes the table as a web archive: one MIME part holding the HTML page.</summary>
        public void ExportToMht(string filePath)
        {
            const string boundary = "----=_PivotGridExport";
            var sb = new StringBuilder();
            sb.Append("MIME-Version: 1.0\r\nContent-Type: multipart/related; boundary=\"").Append(boundary).Append("\"; type=\"text/html\"\r\n\r\n");
            sb.Append("--").Append(boundary).Append("\r\nContent-Type: text/html; charset=\"utf-8\"\r\nContent-Transfer-Encoding: base64\r\nContent-Location: file:///export.htm\r\n\r\n");
            sb.Append(Convert.ToBase64String(Encoding.UTF8.GetBytes(HtmlPage()), Base64FormattingOptions.InsertLineBreaks));
            sb.Append("\r\n\r\n--").Append(boundary).Append("--\r\n");
            File.WriteAllText(filePath, sb.ToString(), Encoding.ASCII);
        }

        /// <summary>Writes the table as an RTF document holding one table.</summary>
        public void ExportToRtf(string filePath)
        {
            // Only the plain cell texts are written here, in columns of one fixed width, without
            // the fonts and colors that DevExpress's RTF export keeps.
            var sb = new StringBuilder("{\\rtf1\\ansi\\deff0{\\fonttbl{\\f0 Arial;}}\\f0\\fs18\r\n");
            var lines = new List<string[]> { ViewInfo.Headers.ToArray() };
            foreach (var row in ViewInfo.Rows) lines.Add(row.Texts);
            foreach (var texts in lines)
            {
                sb.Append("\\trowd");
                for (int i = 1; i <= texts.Length; i++) sb.Append("\\cellx").Append(i * 1800);
                foreach (var t in texts) sb.Append("\\pard\\intbl ").Append(Rtf(t)).Append("\\cell");
                sb.Append("\\row\r\n");
            }
            sb.Append("}\r\n");
            File.WriteAllText(filePath, sb.ToString(), Encoding.ASCII);
        }

        static string Rtf(string s)
        {
            var sb = new StringBuilder();
            foreach (char c in s ?? "")
                if (c == '\\' || c == '{' || c == '}') sb.Append('\\').Append(c);
                else if (c > 127) sb.Append("\\u").Append((int)(short)c).Append('?');
                else sb.Append(c);
            return sb.ToString();
        }

        /// <summary>Writes the table as a PDF of text lines in a fixed-width font, 60 lines a page.</summary>
        public void ExportToPdf(string filePath)
        {
            // The PDF here is bare Courier text lines, with no cell borders or colors, whereas
            // DevExpress exports the grid as it is drawn.
            var lines = new List<string>(ExportLines("  "));
            var pages = new List<List<string>>();
            for (int i = 0; i < lines.Count || pages.Count == 0; i += 60) pages.Add(lines.GetRange(i, Math.Min(60, Math.Max(0, lines.Count - i))));
            var objects = new List<string>
            {
                "<< /Type /Catalog /Pages 2 0 R >>",
                null,
                "<< /Type /Font /Subtype /Type1 /BaseFont /Courier /Encoding /WinAnsiEncoding >>",
            };
            var kids = new StringBuilder();
            foreach (var page in pages)
            {
                var content = new StringBuilder("BT /F1 9 Tf 36 806 Td 12 TL\n");
                foreach (var l in page) content.Append('(').Append(PdfText(l)).Append(") '\n");
                content.Append("ET");
                objects.Add("<< /Length " + content.Length + " >>\nstream\n" + content + "\nendstream");
                objects.Add("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << /Font << /F1 3 0 R >> >> /Contents " + (objects.Count) + " 0 R >>");
                kids.Append(objects.Count).Append(" 0 R ");
            }
            objects[1] = "<< /Type /Pages /Kids [" + kids + "] /Count " + pages.Count + " >>";
            var pdf = new StringBuilder("%PDF-1.4\n");
            var offsets = new List<int>();
            for (int i = 0; i < objects.Count; i++)
            {
                offsets.Add(pdf.Length);
                pdf.Append(i + 1).Append(" 0 obj\n").Append(objects[i]).Append("\nendobj\n");
            }
            int xref = pdf.Length;
            pdf.Append("xref\n0 ").Append(objects.Count + 1).Append("\n0000000000 65535 f \n");
            foreach (var o in offsets) pdf.Append(o.ToString("D10")).Append(" 00000 n \n");
            pdf.Append("trailer\n<< /Size ").Append(objects.Count + 1).Append(" /Root 1 0 R >>\nstartxref\n").Append(xref).Append("\n%%EOF\n");
            File.WriteAllBytes(filePath, Encoding.GetEncoding(28591).GetBytes(pdf.ToString()));
        }

        // One byte per character (Latin-1), so string lengths are byte offsets.
        static string PdfText(string s)
        {
            var sb = new StringBuilder();
            foreach (char c in s)
                if (c == '(' || c == ')' || c == '\\') sb.Append('\\').Append(c);
                else if (c < 32 || c > 255) sb.Append('?');
                else sb.Append(c);
            return sb.ToString();
        }

        string HtmlPage()
        {
            // The HTML and web-archive exports carry only the cell texts, with total rows in bold,
            // and drop format-condition colors, which DevExpress exports keep.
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
            return sb.ToString();
        }

        static string Html(string s) => System.Net.WebUtility.HtmlEncode(s ?? "");

        /// <summary>Writes the table as a spreadsheet (XML spreadsheet format); numeric cells stay numbers.</summary>
        public void ExportToXls(string filePath)
        {
            // This writes XML spreadsheet markup, whereas DevExpress's ExportToXls writes an Excel
            // 97-2003 binary workbook.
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
                // The root element and attributes are this stub's own format, not the
                // XtraSerializer layout XML that DevExpress writes, so a layout file saved by one
                // is not in the format the other produces.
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
