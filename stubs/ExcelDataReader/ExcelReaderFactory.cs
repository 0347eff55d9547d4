// Stand-in for the ExcelDataReader 2 API (namespace Excel) that the code calls, handing the reading
// on to the served ExcelDataReader 3.
using System;
using System.Data;
using System.IO;

namespace Excel
{
    /// <summary>
    /// Wraps an ExcelDataReader 3 reader so callers get the version 2 interface. AsDataSet types
    /// every column as object and sizes it from the first row's FieldCount. It names a blank or
    /// repeated header ColumnN after its index, and drops cells past that count in later rows.
    /// </summary>
    public interface IExcelDataReader
    {
        bool IsFirstRowAsColumnNames { get; set; }
        DataSet AsDataSet();
        void Close();
    }

    public static class ExcelReaderFactory
    {
        public static IExcelDataReader CreateBinaryReader(Stream stream)
        {
            return new Reader(ExcelDataReader.ExcelReaderFactory.CreateBinaryReader(stream));
        }

        public static IExcelDataReader CreateOpenXmlReader(Stream stream)
        {
            return new Reader(ExcelDataReader.ExcelReaderFactory.CreateOpenXmlReader(stream));
        }

        private class Reader : IExcelDataReader
        {
            private readonly ExcelDataReader.IExcelDataReader _reader;

            public Reader(ExcelDataReader.IExcelDataReader reader)
            {
                _reader = reader;
            }

            public bool IsFirstRowAsColumnNames { get; set; }

            /// <summary>One table a sheet; with IsFirstRowAsColumnNames its first row names the columns.</summary>
            public DataSet AsDataSet()
            {
                var result = new DataSet();
                do
                {
                    var table = new DataTable(_reader.Name);
                    bool first = true;
                    while (_reader.Read())
                    {
                        if (first)
                        {
                            for (int i = 0; i < _reader.FieldCount; i++)
                            {
                                string name = IsFirstRowAsColumnNames ? Convert.ToString(_reader.GetValue(i)) : "";
                                if (name == "" || table.Columns.Contains(name)) name = "Column" + i;
                                table.Columns.Add(name, typeof(object));
                            }
                            first = false;
                            if (IsFirstRowAsColumnNames) continue;
                        }
                        var row = table.NewRow();
                        for (int i = 0; i < Math.Min(_reader.FieldCount, table.Columns.Count); i++)
                            row[i] = _reader.GetValue(i) ?? DBNull.Value;
                        table.Rows.Add(row);
                    }
                    result.Tables.Add(table);
                } while (_reader.NextResult());
                return result;
            }

            public void Close()
            {
                _reader.Close();
            }
        }
    }
}
