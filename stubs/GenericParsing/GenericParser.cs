// Stand-in for GenericParsing.GenericParser: reads a delimited text file row by row, fields may be
// quoted with " (a doubled "" inside stands for one).
using System;
using System.Collections.Generic;
using System.IO;
using System.Text;

namespace GenericParsing
{
    public class GenericParser : IDisposable
    {
        private readonly TextReader _reader;
        private List<string> _header;
        private List<string> _row = new List<string>();

        public GenericParser(string fileName)
        {
            _reader = new StreamReader(fileName, Encoding.Default, true);
        }

        public char ColumnDelimiter { get; set; } = ',';
        public bool FirstRowHasHeader { get; set; }
        public bool SkipEmptyRows { get; set; }

        public int ColumnCount
        {
            get { return _row.Count; }
        }

        public string this[int index]
        {
            get { return index < _row.Count ? _row[index] : null; }
        }

        public string GetColumnName(int index)
        {
            if (_header == null) throw new InvalidOperationException("FirstRowHasHeader is false or no row was read.");
            return _header[index];
        }

        /// <summary>Moves to the next data row; with FirstRowHasHeader the first call reads the header, then the first data row.</summary>
        public bool Read()
        {
            while (true)
            {
                string line = _reader.ReadLine();
                if (line == null) return false;
                if (SkipEmptyRows && line.Trim() == "") continue;
                _row = Split(line);
                if (FirstRowHasHeader && _header == null) { _header = _row; continue; }
                return true;
            }
        }

        private List<string> Split(string line)
        {
            var fields = new List<string>();
            var field = new StringBuilder();
            bool quoted = false;
            for (int i = 0; i < line.Length; i++)
            {
                char c = line[i];
                if (quoted)
                {
                    if (c == '"' && i + 1 < line.Length && line[i + 1] == '"') { field.Append('"'); i++; }
                    else if (c == '"') quoted = false;
                    else field.Append(c);
                    // A quoted field may hold line breaks: read on into the next line.
                    if (quoted && i == line.Length - 1) { string next = _reader.ReadLine(); if (next != null) { field.Append('\n'); line += next; } }
                }
                else if (c == '"') quoted = true;
                else if (c == ColumnDelimiter) { fields.Add(field.ToString()); field.Clear(); }
                else field.Append(c);
            }
            fields.Add(field.ToString());
            return fields;
        }

        public void Dispose()
        {
            _reader.Dispose();
        }
    }
}
