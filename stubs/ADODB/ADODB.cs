// Stand-in for ADO's COM data objects (ADODB; Windows only, not to be had here): a disconnected
// Recordset held in memory, with the members the programs call. Fields are appended, rows added
// with AddNew and filled through Fields(i).Value; a reader walks them with MoveFirst/MoveNext/EOF.
// Enum values are ADO's documented ones.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Runtime.InteropServices;

namespace ADODB
{
    public enum DataTypeEnum
    {
        adEmpty = 0, adSmallInt = 2, adInteger = 3, adSingle = 4, adDouble = 5, adCurrency = 6,
        adDate = 7, adBoolean = 11, adTinyInt = 16, adUnsignedTinyInt = 17, adUnsignedSmallInt = 18,
        adUnsignedInt = 19, adBigInt = 20, adUnsignedBigInt = 21, adChar = 129, adVarChar = 200,
        adBSTR = 8, adVariant = 12
    }

    public enum FieldAttributeEnum { adFldUnspecified = -1, adFldIsNullable = 0x20 }

    public enum CursorTypeEnum { adOpenUnspecified = -1, adOpenForwardOnly = 0 }

    public enum LockTypeEnum { adLockUnspecified = -1, adLockOptimistic = 3 }

    public enum PersistFormatEnum { adPersistADTG = 0, adPersistXML = 1 }

    public class Field
    {
        private readonly Recordset rs;
        private readonly int ordinal;

        internal Field(Recordset rs, int ordinal, string name, DataTypeEnum type, int definedSize, FieldAttributeEnum attributes)
        {
            this.rs = rs; this.ordinal = ordinal;
            Name = name; Type = type; DefinedSize = definedSize; Attributes = attributes;
        }

        public string Name { get; }
        public DataTypeEnum Type { get; }
        public int DefinedSize { get; }
        public FieldAttributeEnum Attributes { get; }

        /// <summary>The value of this field in the current record.</summary>
        public object Value
        {
            get { return rs.CurrentRow()[ordinal]; }
            set { rs.CurrentRow()[ordinal] = value; }
        }
    }

    public class Fields : IEnumerable
    {
        private readonly Recordset rs;
        private readonly List<Field> list = new List<Field>();

        internal Fields(Recordset rs) { this.rs = rs; }

        public int Count => list.Count;
        internal void Clear() => list.Clear();

        public Field this[object index]
        {
            get
            {
                if (index is string name)
                {
                    Field f = list.Find(x => string.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase));
                    if (f == null) throw new IndexOutOfRangeException("Item cannot be found in the collection: " + name);
                    return f;
                }
                return list[Convert.ToInt32(index)];
            }
        }

        public void Append(string Name, DataTypeEnum Type, int DefinedSize = 0, FieldAttributeEnum Attrib = FieldAttributeEnum.adFldUnspecified, object FieldValue = null)
        {
            if (rs.IsOpen) throw new InvalidOperationException("Operation is not allowed when the object is open.");
            list.Add(new Field(rs, list.Count, Name, Type, DefinedSize, Attrib));
        }

        public IEnumerator GetEnumerator() => list.GetEnumerator();
    }

    [ProgId("ADODB.Recordset")]
    public partial class Recordset
    {
        private readonly List<object[]> rows = new List<object[]>();
        private int position = -1;

        public Recordset() { Fields = new Fields(this); }

        public Fields Fields { get; }
        public int CursorLocation { get; set; }
        internal bool IsOpen { get; private set; }

        public int RecordCount => rows.Count;
        public bool EOF => position < 0 || position >= rows.Count;
        public bool BOF => position < 0 || rows.Count == 0;

        /// <summary>Opens the recordset; with no source, an empty one of the appended fields.</summary>
        public void Open(object Source = null, object ActiveConnection = null,
            CursorTypeEnum CursorType = CursorTypeEnum.adOpenUnspecified,
            LockTypeEnum LockType = LockTypeEnum.adLockOptimistic, int Options = -1)
        {
            // A non-empty string that is not an existing file, or any other source, throws
            // NotSupportedException here, unlike ADO, which would run it as a command over
            // ActiveConnection.
            if (Source is string file && file.Length > 0 && System.IO.File.Exists(file)) Load(file);
            else if (Source != null && !(Source is string s && s.Length == 0))
                throw new NotSupportedException("ADODB stand-in: only a recordset built in memory can be opened.");
            IsOpen = true;
            position = rows.Count > 0 ? 0 : -1;
        }

        public void AddNew()
        {
            if (!IsOpen) throw new InvalidOperationException("Operation is not allowed when the object is closed.");
            rows.Add(new object[Fields.Count]);
            position = rows.Count - 1;
        }

        public void MoveFirst() { position = rows.Count > 0 ? 0 : -1; }
        /// <summary>
        /// At EOF this leaves the position unchanged, unlike ADO, which raises an error when
        /// MoveNext is called with EOF already true.
        /// </summary>
        public void MoveNext() { if (position < rows.Count) position++; }

        /// <summary>
        /// Only clears the open flag and keeps the rows and fields; ADO's Close releases the
        /// recordset's data.
        /// </summary>
        public void Close() { IsOpen = false; }

        internal object[] CurrentRow()
        {
            if (EOF) throw new InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.");
            return rows[position];
        }
    }
}
