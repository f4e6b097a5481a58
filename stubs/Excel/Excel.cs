// Stand-in for Excel driven through its interop library (Microsoft.Office.Interop.Excel): there is no Excel here.
// Only the members GIP101Sample's FrmExcel calls. Workbooks.Open reads the workbook file for real (xls, xlsx, xlsb
// through the ExcelDataReader package) and the sheets hand back its cells; nothing is shown and nothing is written.
using System.Collections.Generic;
using System.IO;
using ExcelDataReader;

namespace Microsoft.Office.Interop.Excel
{
    public class Application
    {
        public bool Visible { get; set; }
        public Workbooks Workbooks { get; } = new Workbooks();
        public void Quit() { }
    }

    /// <summary>What "new ApplicationClass()" starts: one Excel instance.</summary>
    public class ApplicationClass : Application { }

    public class Workbooks
    {
        public Workbook Open(string Filename)
        {
            var book = new Workbook();
            using (var stream = File.Open(Filename, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            using (var reader = ExcelReaderFactory.CreateReader(stream))
            {
                do
                {
                    var sheet = new Worksheet(reader.Name);
                    int row = 0;
                    while (reader.Read())
                    {
                        row++;
                        for (int col = 0; col < reader.FieldCount; col++)
                        {
                            object v = reader.GetValue(col);
                            if (v != null) sheet.Values[(row, col + 1)] = v;
                        }
                    }
                    book.Worksheets.Items.Add(sheet);
                } while (reader.NextResult());
            }
            return book;
        }
    }

    public class Workbook
    {
        public Sheets Worksheets { get; } = new Sheets();
    }

    public class Sheets
    {
        internal readonly List<Worksheet> Items = new List<Worksheet>();
        public int Count => Items.Count;
        /// <summary>1-based, as in Excel.</summary>
        public object this[object Index] => Items[(int)Index - 1];
    }

    public class Worksheet
    {
        internal readonly Dictionary<(int, int), object> Values = new Dictionary<(int, int), object>();
        internal Worksheet(string name) { Name = name; }
        public string Name { get; set; }
        public void Activate() { }
        public Range Cells => new Range(this, 0, 0);
    }

    public class Range
    {
        readonly Worksheet sheet;
        readonly int row, col;
        internal Range(Worksheet sheet, int row, int col) { this.sheet = sheet; this.row = row; this.col = col; }
        /// <summary>The cell at (row, column), both 1-based.</summary>
        public object this[object RowIndex, object ColumnIndex] => new Range(sheet, (int)RowIndex, (int)ColumnIndex);
        public object Select() => true;
        /// <summary>The cell's value: a double for numbers, a string for text, null when empty.</summary>
        public object get_Value(object RangeValueDataType) => sheet.Values.TryGetValue((row, col), out var v) ? v : null;
    }
}
