// Stand-in for ExcelLibrary's .xls reading: CompoundDocument opens an OLE2 compound file, and
// WorkbookDecoder reads the workbook's sheets and cells with ExcelDataReader. ExcelDataReader reads
// the compound file itself, so GetStreamData("Workbook") hands on the whole file's bytes (Nothing
// for a file that is not a compound document). Rows and columns count from 0.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using ExcelDataReader;

namespace ExcelLibrary.CompoundDocumentFormat
{
    public class CompoundDocument
    {
        private static readonly byte[] Signature = { 0xD0, 0xCF, 0x11, 0xE0, 0xA1, 0xB1, 0x1A, 0xE1 };
        private byte[] _bytes;

        public static CompoundDocument Open(string file)
        {
            return new CompoundDocument { _bytes = File.ReadAllBytes(file) };
        }

        public byte[] GetStreamData(string streamName)
        {
            bool compound = _bytes != null && _bytes.Length >= 8 && _bytes.Take(8).SequenceEqual(Signature);
            return compound && (streamName == "Workbook" || streamName == "Book") ? _bytes : null;
        }

        public void Close()
        {
            _bytes = null;
        }
    }
}

namespace ExcelLibrary.BinaryFileFormat
{
    using ExcelLibrary.SpreadSheet;

    public static class WorkbookDecoder
    {
        public static Workbook Decode(Stream stream)
        {
            var book = new Workbook();
            using (var reader = ExcelReaderFactory.CreateBinaryReader(stream))
            {
                do
                {
                    var sheet = new Worksheet(reader.Name);
                    int row = 0;
                    while (reader.Read())
                    {
                        for (int c = 0; c < reader.FieldCount; c++)
                            if (reader.GetValue(c) != null) sheet.Cells[row, c] = new Cell(reader.GetValue(c));
                        row++;
                    }
                    book.Worksheets.Add(sheet);
                } while (reader.NextResult());
            }
            return book;
        }
    }
}

namespace ExcelLibrary.SpreadSheet
{
    public class Workbook
    {
        public List<Worksheet> Worksheets = new List<Worksheet>();
    }

    public class Worksheet
    {
        public Worksheet(string name)
        {
            Name = name;
            Cells = new CellCollection();
        }

        public string Name;
        public CellCollection Cells;
    }

    public class CellCollection
    {
        private readonly Dictionary<long, Cell> _cells = new Dictionary<long, Cell>();

        /// <summary>The last row that holds a cell, -1 on an empty sheet.</summary>
        public int LastRowIndex { get; private set; } = -1;

        public Cell this[int row, int col]
        {
            get
            {
                Cell c;
                return _cells.TryGetValue(((long)row << 16) | (uint)col, out c) ? c : new Cell(null);
            }
            set
            {
                _cells[((long)row << 16) | (uint)col] = value;
                LastRowIndex = Math.Max(LastRowIndex, row);
            }
        }
    }

    public class Cell
    {
        public Cell(object value) { Value = value; }

        public object Value { get; set; }
    }
}
