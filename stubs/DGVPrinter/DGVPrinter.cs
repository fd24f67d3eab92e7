// Stand-in for DGVPrinter, the DataGridView print helper that 001's ReportPrinter uses and no
// registry serves. Own code with only the members ReportPrinter calls: it prints a grid's visible
// rows under a title and subtitle, page after page, with a footer and page numbers, through
// System.Drawing.Printing (printDocument), straight to the printer or into a print preview.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Printing;
using System.Linq;
using System.Windows.Forms;

namespace Dramelio.Controls
{
    public class DGVPrinter
    {
        private DataGridView grid;
        private List<DataGridViewColumn> columns;
        private List<DataGridViewRow> rows;
        private float[] widths;
        private float[] heights;
        private float headerHeight;
        private List<int> pageStarts;
        private int page;
        /// <summary>Points in a hundredth of an inch.</summary>
        private const float Points = 0.72f;

        public DGVPrinter()
        {
            printDocument = new PrintDocument();
            printDocument.BeginPrint += delegate { pageStarts = null; page = 0; };
            printDocument.PrintPage += PrintPage;
        }

        public PrintDocument printDocument { get; private set; }
        public string Title { get; set; }
        public string SubTitle { get; set; }
        public string Footer { get; set; }
        public string PageText { get; set; } = "Page ";
        public Font TitleFont { get; set; } = new Font("Tahoma", 18, FontStyle.Bold);
        public Font SubTitleFont { get; set; } = new Font("Tahoma", 12, FontStyle.Bold);
        public Font FooterFont { get; set; } = new Font("Tahoma", 10, FontStyle.Bold);
        public StringAlignment TitleAlignment { get; set; } = StringAlignment.Center;
        public StringAlignment FooterAlignment { get; set; } = StringAlignment.Center;
        /// <summary>Stretches the columns without a fixed width to fill the page width.</summary>
        public bool PorportionalColumns { get; set; }
        public bool PageNumberOnSeparateLine { get; set; }
        public bool ShowTotalPageNumber { get; set; }
        /// <summary>Rows grow to fit their text; otherwise they keep the grid's row heights.</summary>
        public bool AutoSizeRowsHeight { get; set; } = true;
        public Margins PrintMargins { get; set; }
        /// <summary>Fixed widths by column name, in hundredths of an inch.</summary>
        public Dictionary<string, float> ColumnWidths { get; private set; } = new Dictionary<string, float>();
        public Dictionary<string, DataGridViewCellStyle> ColumnStyles { get; private set; } = new Dictionary<string, DataGridViewCellStyle>();
        public DataGridViewCellStyle DefaultCellStyle { get; set; }
        public DataGridViewCellStyle HeaderCellStyle { get; set; }

        public void PrintDataGridView(DataGridView dgv)
        {
            // Prints at once with the printer settings as they stand. The library's
            // PrintDataGridView first shows a print dialog and prints only when the user confirms
            // it.
            Prepare(dgv);
            printDocument.Print();
        }

        public void PrintPreviewDataGridView(DataGridView dgv)
        {
            // Opens the preview directly. The library shows its print dialog first here too and
            // previews only on OK.
            Prepare(dgv);
            using (PrintPreviewDialog preview = new PrintPreviewDialog())
            {
                preview.Document = printDocument;
                preview.ShowDialog();
            }
        }

        private void Prepare(DataGridView dgv)
        {
            grid = dgv;
            columns = dgv.Columns.Cast<DataGridViewColumn>().Where(c => c.Visible).OrderBy(c => c.DisplayIndex).ToList();
            rows = dgv.Rows.Cast<DataGridViewRow>().Where(r => r.Visible && !r.IsNewRow).ToList();
            // The page settings the caller gave the printer apply to this document.
            PageSettings printerPage = printDocument.PrinterSettings.DefaultPageSettings;
            printDocument.DefaultPageSettings.Landscape = printerPage.Landscape;
            printDocument.DefaultPageSettings.PrinterResolution = printerPage.PrinterResolution;
            if (PrintMargins != null)
                printDocument.DefaultPageSettings.Margins = PrintMargins;
        }

        private void Layout(Graphics g, RectangleF bounds)
        {
            widths = columns.Select(c => (ColumnWidths.ContainsKey(c.Name) ? ColumnWidths[c.Name] : c.Width) * Points).ToArray();
            if (PorportionalColumns)
            {
                float fixedWidth = 0, freeWidth = 0;
                for (int i = 0; i < columns.Count; i++)
                {
                    if (ColumnWidths.ContainsKey(columns[i].Name)) fixedWidth += widths[i];
                    else freeWidth += widths[i];
                }
                float scale = freeWidth > 0 ? Math.Max(0, bounds.Width - fixedWidth) / freeWidth : 1;
                for (int i = 0; i < columns.Count; i++)
                    if (!ColumnWidths.ContainsKey(columns[i].Name)) widths[i] *= scale;
            }
            headerHeight = columns.Count == 0 ? 0 : columns.Select((c, i) => Measure(g, c.HeaderText, HeaderStyle(c).Font, widths[i])).Max();
            heights = rows.Select(r => AutoSizeRowsHeight
                ? columns.Select((c, i) => Measure(g, Text(r, c), CellStyle(r, c).Font, widths[i])).DefaultIfEmpty(0).Max()
                : r.Height * Points).ToArray();
            // Rows go onto pages until the space between the titles and the footer is used up;
            // each page holds at least one row.
            float room = bounds.Height - TitlesHeight(g, bounds) - headerHeight - FooterHeight(g, bounds);
            pageStarts = new List<int> { 0 };
            float used = 0;
            for (int i = 0; i < rows.Count; i++)
            {
                if (used > 0 && used + heights[i] > room)
                {
                    pageStarts.Add(i);
                    used = 0;
                }
                used += heights[i];
            }
        }

        private void PrintPage(object sender, PrintPageEventArgs e)
        {
            // The page is drawn in points (Mono's printing places text in points whatever the page
            // unit); sizes given in hundredths of an inch are converted.
            Graphics g = e.Graphics;
            g.PageUnit = GraphicsUnit.Point;
            Rectangle m = e.MarginBounds;
            RectangleF bounds = new RectangleF(m.X * Points, m.Y * Points, m.Width * Points, m.Height * Points);
            if (pageStarts == null)
                Layout(g, bounds);
            float y = bounds.Top;
            y += DrawText(g, Title, TitleFont, TitleAlignment, bounds, y);
            y += DrawText(g, SubTitle, SubTitleFont, StringAlignment.Center, bounds, y);
            if (headerHeight > 0)
            {
                float x = bounds.Left;
                for (int i = 0; i < columns.Count; i++)
                {
                    RectangleF cell = new RectangleF(x, y, widths[i], headerHeight);
                    DataGridViewCellStyle style = HeaderStyle(columns[i]);
                    Color back = style.BackColor.IsEmpty ? SystemColors.Control : style.BackColor;
                    using (Brush b = new SolidBrush(back))
                        g.FillRectangle(b, cell);
                    DrawCell(g, columns[i].HeaderText, style, cell);
                    if (grid.ColumnHeadersBorderStyle != DataGridViewHeaderBorderStyle.None)
                        g.DrawRectangle(Pens.Black, cell.X, cell.Y, cell.Width, cell.Height);
                    x += widths[i];
                }
                y += headerHeight;
            }
            int last = page + 1 < pageStarts.Count ? pageStarts[page + 1] : rows.Count;
            using (Pen gridPen = new Pen(grid.GridColor))
            {
                for (int r = pageStarts[page]; r < last; r++)
                {
                    float x = bounds.Left;
                    for (int i = 0; i < columns.Count; i++)
                    {
                        RectangleF cell = new RectangleF(x, y, widths[i], heights[r]);
                        DataGridViewCellStyle style = CellStyle(rows[r], columns[i]);
                        if (!style.BackColor.IsEmpty)
                            using (Brush b = new SolidBrush(style.BackColor))
                                g.FillRectangle(b, cell);
                        DrawCell(g, Text(rows[r], columns[i]), style, cell);
                        if (grid.CellBorderStyle != DataGridViewCellBorderStyle.None)
                            g.DrawRectangle(gridPen, cell.X, cell.Y, cell.Width, cell.Height);
                        x += widths[i];
                    }
                    y += heights[r];
                }
            }
            float bottom = bounds.Bottom - FooterHeight(g, bounds);
            bottom += DrawText(g, Footer, FooterFont, FooterAlignment, bounds, bottom);
            string pageNumber = PageText + (page + 1) + (ShowTotalPageNumber ? " of " + pageStarts.Count : "");
            if (PageNumberOnSeparateLine)
                DrawText(g, pageNumber, FooterFont, StringAlignment.Far, bounds, bottom);
            else
                DrawText(g, pageNumber, FooterFont, StringAlignment.Far, bounds, bounds.Bottom - FooterHeight(g, bounds));
            page++;
            e.HasMorePages = page < pageStarts.Count;
        }

        private float TitlesHeight(Graphics g, RectangleF bounds)
        {
            return Measure(g, Title, TitleFont, bounds.Width) + Measure(g, SubTitle, SubTitleFont, bounds.Width);
        }

        private float FooterHeight(Graphics g, RectangleF bounds)
        {
            float footer = Measure(g, Footer, FooterFont, bounds.Width);
            float number = Measure(g, PageText + "0", FooterFont, bounds.Width);
            return PageNumberOnSeparateLine ? footer + number : Math.Max(footer, number);
        }

        private static float Measure(Graphics g, string text, Font font, float width)
        {
            if (string.IsNullOrEmpty(text))
                return 0;
            return g.MeasureString(text, font, new SizeF(Math.Max(1, width), 10000)).Height + 2;
        }

        private static float DrawText(Graphics g, string text, Font font, StringAlignment alignment, RectangleF bounds, float y)
        {
            float height = Measure(g, text, font, bounds.Width);
            if (height > 0)
                using (StringFormat format = new StringFormat { Alignment = alignment })
                    g.DrawString(text, font, Brushes.Black, new RectangleF(bounds.Left, y, bounds.Width, height), format);
            return height;
        }

        private void DrawCell(Graphics g, string text, DataGridViewCellStyle style, RectangleF cell)
        {
            string name = style.Alignment.ToString();
            using (StringFormat format = new StringFormat())
            using (Brush fore = new SolidBrush(style.ForeColor.IsEmpty ? Color.Black : style.ForeColor))
            {
                format.Alignment = name.EndsWith("Right") ? StringAlignment.Far : name.EndsWith("Center") ? StringAlignment.Center : StringAlignment.Near;
                format.LineAlignment = name.StartsWith("Top") ? StringAlignment.Near : name.StartsWith("Bottom") ? StringAlignment.Far : StringAlignment.Center;
                format.Trimming = StringTrimming.EllipsisCharacter;
                g.DrawString(text, style.Font ?? grid.Font, fore, cell, format);
            }
        }

        private DataGridViewCellStyle HeaderStyle(DataGridViewColumn column)
        {
            DataGridViewCellStyle style = new DataGridViewCellStyle(column.HeaderCell.InheritedStyle);
            if (HeaderCellStyle != null)
                style.ApplyStyle(HeaderCellStyle);
            style.Font = style.Font ?? grid.Font;
            return style;
        }

        private DataGridViewCellStyle CellStyle(DataGridViewRow row, DataGridViewColumn column)
        {
            DataGridViewCellStyle style;
            if (ColumnStyles.TryGetValue(column.Name, out style) || (style = DefaultCellStyle) != null)
                return style.Font != null ? style : new DataGridViewCellStyle(style) { Font = grid.Font };
            return row.Cells[column.Index].InheritedStyle;
        }

        private static string Text(DataGridViewRow row, DataGridViewColumn column)
        {
            return Convert.ToString(row.Cells[column.Index].FormattedValue);
        }
    }
}
