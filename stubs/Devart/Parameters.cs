// Stand-in plumbing shared by stubs/Devart and stubs/Sap (linked into both): the parameter and
// parameter-collection types behind their commands' Parameters. They hold what the code puts in.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Data.Common;

namespace StubData
{
    internal sealed class Param : DbParameter
    {
        DbType _dbType = DbType.String;
        string _name = "", _sourceColumn = "";

        internal bool DbTypeSet { get; private set; }

        public override DbType DbType
        {
            get => _dbType;
            set { _dbType = value; DbTypeSet = true; }
        }
        public override ParameterDirection Direction { get; set; } = ParameterDirection.Input;
        public override bool IsNullable { get; set; }
        public override string ParameterName { get => _name; set => _name = value ?? ""; }
        public override int Size { get; set; }
        public override string SourceColumn { get => _sourceColumn; set => _sourceColumn = value ?? ""; }
        public override bool SourceColumnNullMapping { get; set; }
        public override DataRowVersion SourceVersion { get; set; } = DataRowVersion.Current;
        public override object Value { get; set; }
        public override void ResetDbType() { _dbType = DbType.String; DbTypeSet = false; }
    }

    internal sealed class ParamList : DbParameterCollection
    {
        readonly List<DbParameter> _items = new List<DbParameter>();

        public override int Count => _items.Count;
        public override object SyncRoot => ((ICollection)_items).SyncRoot;

        static DbParameter Check(object value) =>
            value as DbParameter ?? throw new InvalidCastException("The value is not a DbParameter.");

        public override int Add(object value) { _items.Add(Check(value)); return _items.Count - 1; }
        public override void AddRange(Array values) { foreach (var v in values) Add(v); }
        public override void Clear() => _items.Clear();
        public override bool Contains(object value) => _items.Contains(value as DbParameter);
        public override bool Contains(string value) => IndexOf(value) >= 0;
        public override void CopyTo(Array array, int index) => ((ICollection)_items).CopyTo(array, index);
        public override IEnumerator GetEnumerator() => _items.GetEnumerator();
        public override int IndexOf(object value) => _items.IndexOf(value as DbParameter);
        public override int IndexOf(string parameterName)
        {
            for (int i = 0; i < _items.Count; i++)
                if (string.Equals(Bare(_items[i].ParameterName), Bare(parameterName), StringComparison.OrdinalIgnoreCase))
                    return i;
            return -1;
        }
        public override void Insert(int index, object value) => _items.Insert(index, Check(value));
        public override void Remove(object value) => _items.Remove(value as DbParameter);
        public override void RemoveAt(int index) => _items.RemoveAt(index);
        public override void RemoveAt(string parameterName)
        {
            int i = IndexOf(parameterName);
            if (i < 0) throw new IndexOutOfRangeException("No parameter named " + parameterName + ".");
            _items.RemoveAt(i);
        }
        protected override DbParameter GetParameter(int index) => _items[index];
        protected override DbParameter GetParameter(string parameterName)
        {
            int i = IndexOf(parameterName);
            if (i < 0) throw new IndexOutOfRangeException("No parameter named " + parameterName + ".");
            return _items[i];
        }
        protected override void SetParameter(int index, DbParameter value) => _items[index] = Check(value);
        protected override void SetParameter(string parameterName, DbParameter value)
        {
            int i = IndexOf(parameterName);
            if (i < 0) Add(value); else _items[i] = Check(value);
        }

        static string Bare(string name) => (name ?? "").TrimStart('@', ':', '?');
    }
}
