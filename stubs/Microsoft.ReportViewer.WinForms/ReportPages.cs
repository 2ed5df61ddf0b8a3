// Part of the Microsoft.Reporting.WinForms stand-in: lays out a report's title, parameter lines and
// data tables (one row per record; byte-array cells drawn as images) into pages, and draws them on
// a Graphics in hundredths of an inch: for the viewer, for printing, as a bitmap and as PDF pages
// (PDFsharp).
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Globalization;
using System.IO;
using System.Linq;
using PdfSharp.Drawing;
using PdfSharp.Pdf;

namespace Microsoft.Reporting.WinForms
{
    /// <summary>Page size and margins in hundredths of an inch.</summary>
    internal sealed class PageGeometry
    {
        public float Width, Height, Left, Right, Top, Bottom;
    }

    internal sealed class ReportTable
    {
        public string[] Columns;
        public List<object[]> Rows = new List<object[]>();
    }

    internal sealed class ReportPages
    {
        private sealed class Row
        {
            public float Height;
            public Action<Graphics, float> Paint;
            public Row Header;
        }

        // Sizes in world units, hundredths of an inch (8 points = 11.1), as libgdiplus scales
        // world units by the transform but does not honour PageScale.
        private static readonly Font TitleFont = new Font("Tahoma", 16.7f, FontStyle.Bold, GraphicsUnit.World);
        private static readonly Font CaptionFont = new Font("Tahoma", 11.1f, FontStyle.Bold, GraphicsUnit.World);
        private static readonly Font TextFont = new Font("Tahoma", 11.1f, GraphicsUnit.World);
        private const float Pad = 3;
        // Text is laid out in its column's width with no height limit: the rows are measured to
        // fit it, and libgdiplus's printing drops a line whose box it finds too low. A cell is
        // measured at nine tenths of its width: scaled to the screen or printer, libgdiplus wraps
        // a long text onto a line more than it measured at scale 1.
        private const float Unbounded = 10000;

        private readonly PageGeometry _page;
        private readonly List<Row> _rows = new List<Row>();
        private readonly Graphics _measure;
        private List<List<KeyValuePair<Row, float>>> _laidOut;

        public ReportPages(PageGeometry page)
        {
            _page = page;
            _measure = Graphics.FromImage(new Bitmap(1, 1));
        }

        private float ContentWidth { get { return Math.Max(50, _page.Width - _page.Left - _page.Right); } }

        public PageGeometry Page { get { return _page; } }

        public int Count { get { return Pages.Count; } }

        public void AddTitle(string text)
        {
            AddText(text, TitleFont, 8);
        }

        public void AddLine(string text)
        {
            AddText(text, TextFont, 2);
        }

        private void AddText(string text, Font font, float space)
        {
            float h = _measure.MeasureString(text, font, (int)ContentWidth).Height + space;
            _rows.Add(new Row { Height = h, Paint = (g, y) => g.DrawString(text, font, Brushes.Black, new RectangleF(_page.Left, y, ContentWidth, Unbounded)) });
        }

        /// <summary>A DataTable, DataView or list of objects as columns and rows.</summary>
        public static ReportTable Tabulate(object value)
        {
            var t = new ReportTable();
            var view = value as DataView;
            var table = view != null ? view.ToTable() : value as DataTable;
            if (table != null)
            {
                t.Columns = table.Columns.Cast<DataColumn>().Select(c => c.ColumnName).ToArray();
                foreach (DataRow r in table.Rows)
                    if (r.RowState != DataRowState.Deleted) t.Rows.Add(r.ItemArray);
                return t;
            }
            var items = value as IEnumerable;
            if (items == null || value is string)
            {
                t.Columns = new[] { "Value" };
                if (value != null) t.Rows.Add(new[] { value });
                return t;
            }
            var list = items.Cast<object>().ToList();
            var props = list.Count == 0 ? new System.Reflection.PropertyInfo[0] : list[0].GetType().GetProperties();
            t.Columns = props.Select(p => p.Name).ToArray();
            foreach (var o in list)
                t.Rows.Add(props.Select(p => p.GetValue(o, null)).ToArray());
            return t;
        }

        public void AddTable(string caption, object value)
        {
            var table = Tabulate(value);
            AddText(caption, CaptionFont, 2);
            int n = table.Columns.Length;
            if (n == 0) return;
            var images = new Dictionary<object[], Image[]>();
            foreach (var r in table.Rows)
                images[r] = r.Select(v => ImageOf(v)).ToArray();
            // Natural width of each column: its widest text or image, then scaled to fit the page.
            var widths = new float[n];
            for (int c = 0; c < n; c++)
            {
                widths[c] = _measure.MeasureString(table.Columns[c], CaptionFont).Width;
                foreach (var r in table.Rows.Take(200))
                {
                    var img = images[r][c];
                    float w = img != null ? img.Width * 100f / Math.Max(1f, img.HorizontalResolution) : _measure.MeasureString(Text(r[c]), TextFont).Width;
                    widths[c] = Math.Max(widths[c], Math.Min(w, ContentWidth / 2));
                }
                widths[c] += 2 * Pad + 2;
            }
            // Too wide for the page: the columns wider than 0.6 inch give up the excess in
            // proportion to what they have beyond it.
            float excess = widths.Sum() - ContentWidth, spare = widths.Sum(w => Math.Max(0, w - 60));
            if (excess > 0)
                for (int c = 0; c < n; c++)
                    widths[c] -= Math.Max(0, widths[c] - 60) * Math.Min(1, excess / Math.Max(1, spare));
            // Still too wide (many columns): the columns go in groups that fit the page, one under
            // another, each with its own header.
            for (int first = 0; first < n; )
            {
                int last = first;
                float sum = widths[first];
                while (last + 1 < n && sum + widths[last + 1] <= ContentWidth) sum += widths[++last];
                int from = first, count = last - first + 1;
                Func<object[], object[]> part = a => a.Skip(from).Take(count).ToArray();
                var w = widths.Skip(from).Take(count).ToArray();
                var header = MakeRow(part(table.Columns.Cast<object>().ToArray()), new Image[count], w, CaptionFont, Brushes.Gainsboro);
                _rows.Add(header);
                foreach (var r in table.Rows)
                {
                    var row = MakeRow(part(r), images[r].Skip(from).Take(count).ToArray(), w, TextFont, null);
                    row.Header = header;
                    _rows.Add(row);
                }
                first = last + 1;
            }
        }

        private Row MakeRow(object[] cells, Image[] images, float[] widths, Font font, Brush fill)
        {
            float h = 0;
            for (int c = 0; c < cells.Length; c++)
            {
                var img = images[c];
                float cellH = img != null
                    ? Math.Min(img.Height * 100f / Math.Max(1f, img.VerticalResolution), Math.Max(10, widths[c] - 2 * Pad) * img.Height / Math.Max(1f, img.Width))
                    : _measure.MeasureString(Text(cells[c]), font, (int)Math.Max(1, (widths[c] - 2 * Pad) * 0.9f)).Height;
                h = Math.Max(h, cellH + 2 * Pad);
            }
            return new Row
            {
                Height = h,
                Paint = (g, y) =>
                {
                    float x = _page.Left;
                    for (int c = 0; c < cells.Length; c++)
                    {
                        var cell = new RectangleF(x, y, widths[c], h);
                        if (fill != null) g.FillRectangle(fill, cell);
                        g.DrawRectangle(Pens.Gray, cell.X, cell.Y, cell.Width, cell.Height);
                        var inner = RectangleF.Inflate(cell, -Pad, -Pad);
                        if (images[c] != null)
                        {
                            float scale = Math.Min(inner.Width / images[c].Width, inner.Height / images[c].Height);
                            g.DrawImage(images[c], inner.X, inner.Y, images[c].Width * scale, images[c].Height * scale);
                        }
                        else
                            g.DrawString(Text(cells[c]), font, Brushes.Black, new RectangleF(inner.X, inner.Y, inner.Width, Unbounded));
                        x += widths[c];
                    }
                }
            };
        }

        private static Image ImageOf(object value)
        {
            var bytes = value as byte[];
            if (bytes == null || bytes.Length == 0) return null;
            try { return Image.FromStream(new MemoryStream(bytes)); }
            catch (ArgumentException) { return null; }
        }

        private static string Text(object value)
        {
            if (value == null || value is DBNull) return "";
            if (value is byte[]) return "";
            return Convert.ToString(value, CultureInfo.CurrentCulture);
        }

        /// <summary>Rows placed on pages; a table row that starts a page repeats its header.</summary>
        private List<List<KeyValuePair<Row, float>>> Pages
        {
            get
            {
                if (_laidOut != null) return _laidOut;
                _laidOut = new List<List<KeyValuePair<Row, float>>>();
                var page = new List<KeyValuePair<Row, float>>();
                float bottom = _page.Height - _page.Bottom, y = _page.Top;
                foreach (var row in _rows)
                {
                    if (y + row.Height > bottom && page.Count > 0)
                    {
                        _laidOut.Add(page);
                        page = new List<KeyValuePair<Row, float>>();
                        y = _page.Top;
                        if (row.Header != null)
                        {
                            page.Add(new KeyValuePair<Row, float>(row.Header, y));
                            y += row.Header.Height;
                        }
                    }
                    page.Add(new KeyValuePair<Row, float>(row, y));
                    y += row.Height;
                }
                _laidOut.Add(page);
                return _laidOut;
            }
        }

        /// <summary>Draws a page on a Graphics whose unit is a hundredth of an inch.</summary>
        public void Paint(Graphics g, int pageIndex)
        {
            g.SmoothingMode = SmoothingMode.HighQuality;
            foreach (var placed in Pages[pageIndex])
                placed.Key.Paint(g, placed.Value);
        }

        public Bitmap ToBitmap(int pageIndex, float dpiX, float dpiY)
        {
            var bmp = new Bitmap(Math.Max(1, (int)(_page.Width * dpiX / 100)), Math.Max(1, (int)(_page.Height * dpiY / 100)));
            bmp.SetResolution(dpiX, dpiY);
            using (var g = Graphics.FromImage(bmp))
            {
                g.Clear(Color.White);
                g.ScaleTransform(dpiX / 100, dpiY / 100);
                Paint(g, pageIndex);
            }
            return bmp;
        }

        /// <summary>A PDF with one page per report page, each drawn at 150 dpi.</summary>
        public byte[] ToPdf()
        {
            using (var doc = new PdfDocument())
            {
                for (int i = 0; i < Count; i++)
                {
                    var page = doc.AddPage();
                    page.Width = XUnit.FromInch(_page.Width / 100);
                    page.Height = XUnit.FromInch(_page.Height / 100);
                    using (var bmp = ToBitmap(i, 150, 150))
                    using (var png = new MemoryStream())
                    {
                        bmp.Save(png, System.Drawing.Imaging.ImageFormat.Png);
                        png.Position = 0;
                        using (var gfx = XGraphics.FromPdfPage(page))
                        using (var img = XImage.FromStream(png))
                            gfx.DrawImage(img, 0, 0, page.Width.Point, page.Height.Point);
                    }
                }
                using (var ms = new MemoryStream())
                {
                    doc.Save(ms, false);
                    return ms.ToArray();
                }
            }
        }
    }
}
