// Stand-in for Excel's Worksheet and Range (see the .csproj): cells, values, fonts, fills, borders,
// column widths and duplicate removal on an EPPlus worksheet.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Text;
using OfficeOpenXml;
using OfficeOpenXml.Style;

namespace Microsoft.Office.Interop.Excel
{
    public enum XlYesNoGuess
    {
        xlGuess = 0,
        xlYes = 1,
        xlNo = 2,
    }

    public class Worksheet
    {
        internal const int MaxRows = 1048576, MaxColumns = 16384;
        private readonly Workbook _book;
        internal readonly ExcelWorksheet Inner;

        internal Worksheet(Workbook book, ExcelWorksheet inner)
        {
            _book = book;
            Inner = inner;
        }

        public string Name
        {
            get { return Inner.Name; }
            set { Inner.Name = value; }
        }

        public Range Cells { get { return new Range(this, 1, 1, MaxRows, MaxColumns); } }
        public Range Columns { get { return new Range(this, 1, 1, MaxRows, MaxColumns, Microsoft.Office.Interop.Excel.Range.Counting.Columns); } }
        public Range Rows { get { return new Range(this, 1, 1, MaxRows, MaxColumns, Microsoft.Office.Interop.Excel.Range.Counting.Rows); } }

        /// <summary>The block from the first to the last cell that holds anything (A1 on an empty sheet).</summary>
        public Range UsedRange
        {
            get
            {
                var d = Inner.Dimension;
                return d == null ? new Range(this, 1, 1, 1, 1) : new Range(this, d.Start.Row, d.Start.Column, d.End.Row, d.End.Column);
            }
        }

        /// <summary>An address such as "A1" or "A1:J20", or the block between two cells or ranges.</summary>
        public Range Range(object Cell1, object Cell2 = null)
        {
            var a = Corners(Cell1);
            var b = Cell2 == null || Cell2 is System.Reflection.Missing ? a : Corners(Cell2);
            return new Range(this, Math.Min(a[0], b[0]), Math.Min(a[1], b[1]), Math.Max(a[2], b[2]), Math.Max(a[3], b[3]));
        }

        private static int[] Corners(object cell)
        {
            var r = cell as Range;
            if (r != null) return new[] { r.FromRow, r.FromColumn, r.ToRow, r.ToColumn };
            var address = new ExcelAddress(Convert.ToString(cell));
            return new[] { address.Start.Row, address.Start.Column, address.End.Row, address.End.Column };
        }

        public void Delete()
        {
            _book.Package.Workbook.Worksheets.Delete(Inner);
        }

        /// <summary>The used cells as comma-separated lines, quoted where a value needs it.</summary>
        internal string ToCsv()
        {
            var sb = new StringBuilder();
            var d = Inner.Dimension;
            if (d == null) return "";
            for (int row = 1; row <= d.End.Row; row++)
            {
                for (int col = 1; col <= d.End.Column; col++)
                {
                    if (col > 1) sb.Append(',');
                    string text = Convert.ToString(Inner.Cells[row, col].Value, CultureInfo.CurrentCulture) ?? "";
                    if (text.IndexOfAny(new[] { ',', '"', '\r', '\n' }) >= 0) text = "\"" + text.Replace("\"", "\"\"") + "\"";
                    sb.Append(text);
                }
                sb.Append("\r\n");
            }
            return sb.ToString();
        }
    }

    public class Range
    {
        internal enum Counting { Cells, Rows, Columns }

        // The standard 56-colour palette that ColorIndex numbers.
        private static readonly int[] Palette =
        {
            0x000000, 0xFFFFFF, 0xFF0000, 0x00FF00, 0x0000FF, 0xFFFF00, 0xFF00FF, 0x00FFFF,
            0x800000, 0x008000, 0x000080, 0x808000, 0x800080, 0x008080, 0xC0C0C0, 0x808080,
            0x9999FF, 0x993366, 0xFFFFCC, 0xCCFFFF, 0x660066, 0xFF8080, 0x0066CC, 0xCCCCFF,
            0x000080, 0xFF00FF, 0xFFFF00, 0x00FFFF, 0x800080, 0x800000, 0x008080, 0x0000FF,
            0x00CCFF, 0xCCFFFF, 0xCCFFCC, 0xFFFF99, 0x99CCFF, 0xFF99CC, 0xCC99FF, 0xFFCC99,
            0x3366FF, 0x33CCCC, 0x99CC00, 0xFFCC00, 0xFF9900, 0xFF6600, 0x666699, 0x969696,
            0x003366, 0x339966, 0x003300, 0x333300, 0x993300, 0x993366, 0x333399, 0x333333,
        };

        private readonly Worksheet _sheet;
        private readonly Counting _counting;
        internal readonly int FromRow, FromColumn, ToRow, ToColumn;

        internal Range(Worksheet sheet, int fromRow, int fromColumn, int toRow, int toColumn, Counting counting = Counting.Cells)
        {
            _sheet = sheet;
            FromRow = fromRow;
            FromColumn = fromColumn;
            ToRow = toRow;
            ToColumn = toColumn;
            _counting = counting;
        }

        /// <summary>The cells to style: a whole-sheet range styles only the used block.</summary>
        private ExcelRange Cells
        {
            get
            {
                var d = _sheet.Inner.Dimension;
                if (ToRow == Worksheet.MaxRows && ToColumn == Worksheet.MaxColumns && d != null)
                    return _sheet.Inner.Cells[d.Start.Row, d.Start.Column, d.End.Row, d.End.Column];
                return _sheet.Inner.Cells[FromRow, FromColumn, ToRow, ToColumn];
            }
        }

        /// <summary>A cell counted from this range's top left; setting it sets the cell's value.</summary>
        public object this[object RowIndex, object ColumnIndex]
        {
            get
            {
                int row = FromRow + Convert.ToInt32(RowIndex) - 1, col = FromColumn + Convert.ToInt32(ColumnIndex) - 1;
                return new Range(_sheet, row, col, row, col);
            }
            set { ((Range)this[RowIndex, ColumnIndex]).Value = value; }
        }

        public int Row { get { return FromRow; } }
        public int Column { get { return FromColumn; } }

        public int Count
        {
            get
            {
                int rows = ToRow - FromRow + 1, cols = ToColumn - FromColumn + 1;
                return _counting == Counting.Rows ? rows : _counting == Counting.Columns ? cols : rows * cols;
            }
        }

        public Range Rows { get { return new Range(_sheet, FromRow, FromColumn, ToRow, ToColumn, Counting.Rows); } }
        public Range Columns { get { return new Range(_sheet, FromRow, FromColumn, ToRow, ToColumn, Counting.Columns); } }

        /// <summary>One cell's value, or a 1-based array of the block's values. A text that starts
        /// with an apostrophe is kept as that text without it; other text that reads as a number
        /// becomes that number, as Excel enters it.</summary>
        public object Value
        {
            get
            {
                if (FromRow == ToRow && FromColumn == ToColumn) return _sheet.Inner.Cells[FromRow, FromColumn].Value;
                var values = Array.CreateInstance(typeof(object), new[] { ToRow - FromRow + 1, ToColumn - FromColumn + 1 }, new[] { 1, 1 });
                for (int r = FromRow; r <= ToRow; r++)
                    for (int c = FromColumn; c <= ToColumn; c++)
                        values.SetValue(_sheet.Inner.Cells[r, c].Value, r - FromRow + 1, c - FromColumn + 1);
                return values;
            }
            set
            {
                object v = value;
                var text = value as string;
                double number;
                if (text != null && text.StartsWith("'")) v = text.Substring(1);
                else if (text != null && double.TryParse(text, NumberStyles.Float | NumberStyles.AllowThousands, CultureInfo.CurrentCulture, out number)) v = number;
                else if (value is DBNull) v = null;
                _sheet.Inner.Cells[FromRow, FromColumn, ToRow, ToColumn].Value = v;
            }
        }

        public Font Font { get { return new Font(Cells.Style.Font); } }
        public Interior Interior { get { return new Interior(Cells.Style.Fill); } }
        public Borders Borders { get { return new Borders(Cells.Style.Border); } }

        public bool WrapText
        {
            get { return Cells.Style.WrapText; }
            set { Cells.Style.WrapText = value; }
        }

        public object AutoFit()
        {
            if (_sheet.Inner.Dimension != null) Cells.AutoFitColumns();
            return true;
        }

        /// <summary>There is no window to select in; the range is unchanged.</summary>
        public object Select() { return true; }

        /// <summary>Removes each row whose values in the given columns (1-based in this range)
        /// repeat an earlier row's; the rows below move up within the range. A header row (Header
        /// xlYes, or xlGuess when the first row is all text) is kept out of the comparison.</summary>
        public void RemoveDuplicates(object Columns, XlYesNoGuess Header = XlYesNoGuess.xlNo)
        {
            var cols = (Columns is Array ? ((Array)Columns).Cast<object>() : new[] { Columns }).Select(c => Convert.ToInt32(c)).ToArray();
            var ws = _sheet.Inner;
            int width = ToColumn - FromColumn + 1;
            Func<int, object[]> rowValues = r => Enumerable.Range(FromColumn, width).Select(c => ws.Cells[r, c].Value).ToArray();
            bool header = Header == XlYesNoGuess.xlYes ||
                (Header == XlYesNoGuess.xlGuess && rowValues(FromRow).All(v => v is string));
            int first = header ? FromRow + 1 : FromRow;
            var seen = new HashSet<string>();
            var kept = new List<object[]>();
            for (int r = first; r <= ToRow; r++)
            {
                var values = rowValues(r);
                string key = string.Join("\u0001", cols.Select(c => Convert.ToString(values[c - 1], CultureInfo.InvariantCulture)));
                if (seen.Add(key)) kept.Add(values);
            }
            for (int r = first; r <= ToRow; r++)
            {
                if (r - first >= kept.Count)
                    ws.Cells[r, FromColumn, r, ToColumn].Clear();
                else
                    for (int c = 0; c < width; c++) ws.Cells[r, FromColumn + c].Value = kept[r - first][c];
            }
        }

        internal static Color ColorOf(int bgr)
        {
            return Color.FromArgb(bgr & 0xFF, (bgr >> 8) & 0xFF, (bgr >> 16) & 0xFF);
        }

        internal static Color PaletteColor(int index)
        {
            int rgb = Palette[Math.Max(1, Math.Min(56, index)) - 1];
            return Color.FromArgb((rgb >> 16) & 0xFF, (rgb >> 8) & 0xFF, rgb & 0xFF);
        }
    }

    public class Font
    {
        private readonly ExcelFont _font;

        internal Font(ExcelFont font) { _font = font; }

        public string Name
        {
            get { return _font.Name; }
            set { _font.Name = value; }
        }

        public object Size
        {
            get { return _font.Size; }
            set { _font.Size = Convert.ToSingle(value); }
        }

        public bool Bold
        {
            get { return _font.Bold; }
            set { _font.Bold = value; }
        }
    }

    public class Interior
    {
        private readonly ExcelFill _fill;

        internal Interior(ExcelFill fill) { _fill = fill; }

        /// <summary>A solid fill in the palette colour with this number.</summary>
        public object ColorIndex
        {
            get { return null; }
            set
            {
                _fill.PatternType = ExcelFillStyle.Solid;
                _fill.BackgroundColor.SetColor(Range.PaletteColor(Convert.ToInt32(value)));
            }
        }
    }

    public class Borders
    {
        private readonly Border _border;
        private System.Drawing.Color _color = System.Drawing.Color.Black;
        private ExcelBorderStyle _style = ExcelBorderStyle.Thin;

        internal Borders(Border border) { _border = border; }

        /// <summary>An RGB value as Excel counts it (red in the low byte), on every edge.</summary>
        public object Color
        {
            get { return null; }
            set
            {
                _color = Range.ColorOf(Convert.ToInt32(value));
                Apply();
            }
        }

        /// <summary>1 hairline, 2 thin, -4138 medium, 4 thick, on every edge.</summary>
        public object Weight
        {
            get { return null; }
            set
            {
                int w = Convert.ToInt32(value);
                _style = w == 1 ? ExcelBorderStyle.Hair : w == 4 ? ExcelBorderStyle.Thick : w == -4138 ? ExcelBorderStyle.Medium : ExcelBorderStyle.Thin;
                Apply();
            }
        }

        private void Apply()
        {
            foreach (var edge in new[] { _border.Top, _border.Bottom, _border.Left, _border.Right })
            {
                edge.Style = _style;
                edge.Color.SetColor(_color);
            }
        }
    }
}
