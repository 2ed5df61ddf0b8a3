// Stand-in for Excel's Application, Workbooks, Workbook and Sheets (see the .csproj): workbooks
// are EPPlus packages in memory. Opening reads .xlsx with EPPlus and .xls/.csv with ExcelDataReader;
// saving writes .csv (or FileFormat xlCSV) as text (the active sheet, UTF-8) and anything else in the
// .xlsx format, xlExcel8 included: ExcelDataReader reads a workbook by its content, not its name.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using ExcelDataReader;
using OfficeOpenXml;

namespace Microsoft.Office.Interop.Excel
{
    /// <summary>Holds the Application property, which C# does not let the class of that name declare.</summary>
    public abstract class _Application
    {
        public Application Application { get { return (Application)this; } }
    }

    [ProgId("Excel.Application")]
    public class Application : _Application
    {
        public Application()
        {
            Workbooks = new Workbooks(this);
        }

        public Workbooks Workbooks { get; private set; }
        public bool DisplayAlerts { get; set; }

        /// <summary>Kept only: there is no Excel window to show.</summary>
        public bool Visible { get; set; }

        public Workbook ActiveWorkbook { get { return Workbooks.Active; } }
        public object ActiveSheet { get { return ActiveWorkbook == null ? null : ActiveWorkbook.ActiveSheet; } }
        public Range Cells { get { return ((Worksheet)ActiveSheet).Cells; } }
        public Sheets Worksheets { get { return ActiveWorkbook.Worksheets; } }
        public Sheets Sheets { get { return ActiveWorkbook.Worksheets; } }

        /// <summary>Closes every workbook without saving; there is no process to end.</summary>
        public void Quit()
        {
            foreach (var wb in Workbooks.ToList()) wb.Close(false);
        }
    }

    public class Workbooks : IEnumerable<Workbook>
    {
        private readonly Application _app;
        private readonly List<Workbook> _books = new List<Workbook>();

        internal Workbooks(Application app) { _app = app; }

        internal Workbook Active { get { return _books.LastOrDefault(); } }

        public int Count { get { return _books.Count; } }

        /// <summary>A new workbook with one sheet, Sheet1. The template argument is not used.</summary>
        public Workbook Add(object Template = null)
        {
            var pkg = new ExcelPackage();
            pkg.Workbook.Worksheets.Add("Sheet1");
            return Adopt(new Workbook(_app, pkg, null));
        }

        public Workbook Open(string Filename)
        {
            string ext = Path.GetExtension(Filename).ToLowerInvariant();
            ExcelPackage pkg;
            if (ext == ".xls" || ext == ".csv")
            {
                pkg = new ExcelPackage();
                using (var stream = File.Open(Filename, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
                using (var reader = ext == ".csv" ? ExcelReaderFactory.CreateCsvReader(stream) : ExcelReaderFactory.CreateReader(stream))
                {
                    do
                    {
                        string name = ext == ".csv" ? Path.GetFileNameWithoutExtension(Filename) : reader.Name;
                        var ws = pkg.Workbook.Worksheets.Add(string.IsNullOrEmpty(name) ? "Sheet" + (pkg.Workbook.Worksheets.Count + 1) : name);
                        int row = 0;
                        while (reader.Read())
                        {
                            row++;
                            for (int c = 0; c < reader.FieldCount; c++)
                                ws.Cells[row, c + 1].Value = reader.GetValue(c);
                        }
                    } while (reader.NextResult());
                }
            }
            else
                pkg = new ExcelPackage(new MemoryStream(File.ReadAllBytes(Filename)));
            return Adopt(new Workbook(_app, pkg, Filename));
        }

        private Workbook Adopt(Workbook wb)
        {
            _books.Add(wb);
            return wb;
        }

        internal void Remove(Workbook wb) { _books.Remove(wb); }

        public IEnumerator<Workbook> GetEnumerator() { return _books.GetEnumerator(); }

        System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    public class Workbook
    {
        private readonly Application _app;
        internal ExcelPackage Package;
        private Worksheet _active;

        internal Workbook(Application app, ExcelPackage package, string fullName)
        {
            _app = app;
            Package = package;
            FullName = fullName;
            Worksheets = new Sheets(this);
        }

        public string FullName { get; private set; }
        public Sheets Worksheets { get; private set; }

        public object ActiveSheet
        {
            get
            {
                if (_active == null || !Package.Workbook.Worksheets.Contains(_active.Inner))
                    _active = Worksheets.Count == 0 ? null : (Worksheet)Worksheets[1];
                return _active;
            }
        }

        public void SaveAs(object Filename, object FileFormat = null)
        {
            string path = Convert.ToString(Filename);
            if (FileFormat is XlFileFormat ? (XlFileFormat)FileFormat == XlFileFormat.xlCSV : Path.GetExtension(path).ToLowerInvariant() == ".csv")
                File.WriteAllText(path, ((Worksheet)ActiveSheet).ToCsv(), new System.Text.UTF8Encoding(true));
            else
            {
                // EPPlus closes a package it has saved; the workbook goes on from the saved bytes.
                int active = _active == null ? 1 : _active.Inner.Index;
                var bytes = Package.GetAsByteArray();
                File.WriteAllBytes(path, bytes);
                Package = new ExcelPackage(new MemoryStream(bytes));
                _active = new Worksheet(this, Package.Workbook.Worksheets[active]);
            }
            FullName = path;
        }

        /// <summary>SaveChanges True (or any non-zero number, such as MsgBoxResult.Yes) saves to the
        /// workbook's own file first.</summary>
        public void Close(object SaveChanges = null)
        {
            bool save = SaveChanges is bool ? (bool)SaveChanges : SaveChanges != null && !(SaveChanges is System.Reflection.Missing) && Convert.ToDouble(SaveChanges) != 0;
            if (save && FullName != null) SaveAs(FullName);
            _app.Workbooks.Remove(this);
        }
    }

    public enum XlFileFormat
    {
        xlCSV = 6,
        xlOpenXMLWorkbook = 51,
        xlExcel8 = 56
    }

    public class Sheets : IEnumerable<Worksheet>
    {
        private readonly Workbook _book;

        internal Sheets(Workbook book) { _book = book; }

        public int Count { get { return _book.Package.Workbook.Worksheets.Count; } }

        /// <summary>A sheet by its 1-based position or by its name.</summary>
        public object this[object Index]
        {
            get
            {
                var sheets = _book.Package.Workbook.Worksheets;
                var ws = Index is string ? sheets[(string)Index] : sheets[Convert.ToInt32(Index)];
                return ws == null ? null : new Worksheet(_book, ws);
            }
        }

        public IEnumerator<Worksheet> GetEnumerator()
        {
            return _book.Package.Workbook.Worksheets.Select(ws => new Worksheet(_book, ws)).ToList().GetEnumerator();
        }

        System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }
}
