// ADODB stand-in, continued: the members the cube layout files (.lt) of quavinocubo use. A
// recordset is saved as text (a line of field names, then one tab-separated line per row, backslash, tab and line breaks escaped; enums
// as their numbers) and opened again from that file; Filter "Field='value'" keeps the rows whose
// field holds the value; GetRows gives the rows from the current one as an array (field, row).
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;

namespace ADODB
{
    public enum CursorLocationEnum { adUseServer = 2, adUseClient = 3 }

    /// <summary>An ADO connection; the programs create one and close it, the data comes from their own providers.</summary>
    public class Connection
    {
        public void Close() { }
    }

    public partial class Recordset
    {
        private List<object[]> all;
        private string filter = "";

        public object ActiveConnection { get; set; }
        public CursorTypeEnum CursorType { get; set; }

        /// <summary>Adds a row with the given values for the named fields.</summary>
        public void AddNew(object FieldList, object Values)
        {
            AddNew();
            var names = ((System.Collections.IEnumerable)FieldList).Cast<object>().ToArray();
            var values = ((System.Collections.IEnumerable)Values).Cast<object>().ToArray();
            for (int i = 0; i < names.Length; i++) Fields[names[i]].Value = values[i];
        }

        public string Filter
        {
            get { return filter; }
            set
            {
                if (all == null) all = new List<object[]>(rows);
                filter = value ?? "";
                rows.Clear();
                string[] p = filter.Split(new[] { '=' }, 2);
                if (p.Length < 2) rows.AddRange(all);
                else
                {
                    string name = p[0].Trim();
                    int i = Enumerable.Range(0, Fields.Count).First(k => string.Equals(Fields[k].Name, name, StringComparison.OrdinalIgnoreCase));
                    string v = p[1].Trim().Trim('\'');
                    rows.AddRange(all.Where(r => Convert.ToString(r[i]) == v));
                }
                MoveFirst();
            }
        }

        public object[,] GetRows()
        {
            int start = Math.Max(position, 0);
            var a = new object[Fields.Count, Math.Max(rows.Count - start, 0)];
            for (int r = start; r < rows.Count; r++)
                for (int f = 0; f < Fields.Count; f++) a[f, r - start] = rows[r][f];
            position = rows.Count;
            return a;
        }

        public void Save(string Destination, PersistFormatEnum PersistFormat = PersistFormatEnum.adPersistADTG)
        {
            if (File.Exists(Destination)) throw new IOException("File already exists: " + Destination);
            var w = new StringBuilder();
            w.AppendLine(string.Join("\t", Enumerable.Range(0, Fields.Count).Select(i => Fields[i].Name)));
            foreach (object[] r in all ?? rows)
                w.AppendLine(string.Join("\t", r.Select(v => Escape(v is Enum ? Convert.ToInt32(v).ToString() : Convert.ToString(v, System.Globalization.CultureInfo.InvariantCulture)))));
            File.WriteAllText(Destination, w.ToString(), new UTF8Encoding(false));
        }

        private void Load(string file)
        {
            string[] lines = File.ReadAllLines(file, Encoding.UTF8);
            if (lines.Length == 0) return;
            Fields.Clear(); // opened again (after Close) from a file: that file's fields only
            filter = "";
            foreach (string n in lines[0].Split('\t')) Fields.Append(n, DataTypeEnum.adVariant);
            rows.Clear();
            foreach (string l in lines.Skip(1)) rows.Add(l.Split('\t').Select(v => (object)System.Text.RegularExpressions.Regex.Unescape(v)).ToArray());
            all = null;
        }

        /// <summary>A value on one line: backslash, tab and line breaks (axis sections join values with Lf) escaped.</summary>
        private static string Escape(string v) =>
            (v ?? "").Replace("\\", "\\\\").Replace("\t", "\\t").Replace("\n", "\\n").Replace("\r", "\\r");
    }
}
