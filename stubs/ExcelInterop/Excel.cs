// Stand-in for Microsoft.Office.Interop.Excel, the Excel program driven through COM: plain, it opens a
// workbook (read through the served ExcelDataReader) and saves its first sheet as CSV.
using System;
using System.Data;
using System.IO;
using System.Linq;
using System.Text;

namespace Microsoft.Office.Interop.Excel
{
    public enum XlFileFormat { xlCSV = 6 }
    public enum XlSaveAsAccessMode { xlExclusive = 3 }
    public enum XlDirection { xlToLeft = -4159 }

    public interface Application
    {
        bool DisplayAlerts { get; set; }
        Workbooks Workbooks { get; }
        void Quit();
    }

    public class ApplicationClass : Application
    {
        public bool DisplayAlerts { get; set; } = true;
        public Workbooks Workbooks { get; } = new Workbooks();
        /// <summary>
        /// Does nothing here; in Excel, Quit closes the application.
        /// </summary>
        public void Quit() { }
    }

    public class Workbooks
    {
        /// <summary>
        /// Only Filename is read and only the first sheet is kept; Excel opens every sheet and
        /// applies options such as ReadOnly, Password and Delimiter.
        /// </summary>
        public Workbook Open(string Filename, object UpdateLinks, object ReadOnly, object Format, object Password, object WriteResPassword,
            object IgnoreReadOnlyRecommended, object Origin, object Delimiter, object Editable, object Notify, object Converter,
            object AddToMru, object Local, object CorruptLoad)
        {
            using (var stream = File.Open(Filename, FileMode.Open, FileAccess.Read))
            using (var reader = ExcelDataReader.ExcelReaderFactory.CreateReader(stream))
            {
                var sheet = new DataTable();
                while (reader.Read())
                {
                    while (sheet.Columns.Count < reader.FieldCount) sheet.Columns.Add();
                    sheet.Rows.Add(Enumerable.Range(0, reader.FieldCount).Select(reader.GetValue).ToArray());
                }
                return new Workbook(new Worksheet(sheet));
            }
        }

        public void Close() { }
    }

    public class Workbook
    {
        private readonly Worksheet _sheet;

        internal Workbook(Worksheet sheet)
        {
            _sheet = sheet;
        }

        /// <summary>Writes the first sheet as CSV with the list separator ';', as Excel does on a Spanish system.</summary>
        public void SaveAs(object Filename, object FileFormat, object Password, object WriteResPassword, object ReadOnlyRecommended,
            object CreateBackup, XlSaveAsAccessMode AccessMode, object ConflictResolution, object AddToMru, object TextCodepage,
            object TextVisualLayout, object Local)
        {
            // FileFormat and all other arguments but Filename are ignored, so the output is always
            // this CSV; Excel writes the format that FileFormat names.
            var csv = new StringBuilder();
            foreach (DataRow row in _sheet.Data.Rows)
                csv.AppendLine(string.Join(";", row.ItemArray.Select(v =>
                {
                    string s = Convert.ToString(v);
                    return s.IndexOfAny(new[] { ';', '"', '\n', '\r' }) >= 0 ? "\"" + s.Replace("\"", "\"\"") + "\"" : s;
                })));
            File.WriteAllText((string)Filename, csv.ToString(), Encoding.Default);
        }
    }

    public class Worksheet
    {
        internal readonly DataTable Data;

        internal Worksheet(DataTable data)
        {
            Data = data;
        }

        public Range Cells => new Range(this, 1, 1);
        public Range Columns => new Range(this, 1, 1);
    }

    public class Range
    {
        private readonly Worksheet _sheet;

        internal Range(Worksheet sheet, int row, int column)
        {
            _sheet = sheet;
            Row = row;
            Column = column;
        }

        public int Row { get; }
        public int Column { get; }
        /// <summary>
        /// Fixed for every range; in Excel, Count is the number of items in the range, which for a
        /// worksheet's Columns is 16384 in an .xlsx workbook but 256 in an .xls one.
        /// </summary>
        public int Count => 16384;

        public object this[object row, object column] => new Range(_sheet, Convert.ToInt32(row), Convert.ToInt32(column));

        private bool Empty(int row, int column)
        {
            return row > _sheet.Data.Rows.Count || column > _sheet.Data.Columns.Count
                || string.IsNullOrEmpty(Convert.ToString(_sheet.Data.Rows[row - 1][column - 1]));
        }

        /// <summary>Ctrl+arrow to the left: the last filled cell of the row left of this one, else column 1.</summary>
        public Range get_End(XlDirection direction)
        {
            // Excel also moves up, down and to the right; only the leftward move is served here.
            if (direction != XlDirection.xlToLeft) throw new NotSupportedException(direction.ToString());
            int c = Column - 1;
            while (c > 1 && Empty(Row, c)) c--;
            return new Range(_sheet, Row, Math.Max(c, 1));
        }
    }
}
