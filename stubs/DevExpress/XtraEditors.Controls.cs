// Plain stand-in for the DevExpress.XtraEditors.Controls namespace (DevExpress WinForms suite,
// not served): editor buttons, item collections and the editor enums.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Controls
{
    /// <summary>
    /// Editor enums, buttons, event arguments and two item collections here only hold what callers
    /// set. Each Add of CheckedListBoxItemCollection wraps a bare value in a new item and returns
    /// the last index.
    /// </summary>
    public enum BorderStyles { Default, NoBorder, Simple, Flat, HotFlat, UltraFlat, Style3D, Office2003 }
    public enum ButtonPredefines { Glyph, Close, Right, Left, Up, Down, Ellipsis, Undo, Redo, Delete, Plus, Minus, OK, Clear, Search, Combo, DropDown, SpinUp, SpinDown, SpinRight, SpinLeft }
    public enum TextEditStyles { Standard, DisableTextEditor, HideTextEditor }
    public enum EditValueChangedFiringMode { Default, Buffered }
    public enum PictureSizeMode { Clip, Stretch, Zoom, StretchHorizontal, StretchVertical, Squeeze }

    public enum SearchMode { AutoComplete, AutoFilter, OnlyInPopup, AutoSearch }

    public delegate void ItemCheckEventHandler(object sender, ItemCheckEventArgs e);

    public class ItemCheckEventArgs : EventArgs
    {
        public ItemCheckEventArgs(int index, CheckState state) { Index = index; State = state; }
        public int Index { get; }
        public CheckState State { get; }
    }

    public class ChangingEventArgs : System.ComponentModel.CancelEventArgs
    {
        public ChangingEventArgs(object oldValue, object newValue) { OldValue = oldValue; NewValue = newValue; }
        public object OldValue { get; }
        public object NewValue { get; set; }
    }

    /// <summary>A button of a button editor.</summary>
    public class EditorButton
    {
        public EditorButton() { }
        public EditorButton(ButtonPredefines kind) { Kind = kind; }
        public ButtonPredefines Kind { get; set; }
        public string Caption { get; set; }
        public bool Visible { get; set; } = true;
        public bool Enabled { get; set; } = true;
        public object Tag { get; set; }
    }

    public class EditorButtonCollection : Collection<EditorButton>
    {
        public void AddRange(EditorButton[] buttons) { foreach (var b in buttons) Add(b); }
    }

    /// <summary>Items of a combo editor: its own list until a ComboBox shows them, then that ComboBox's items.</summary>
    /// <summary>An item of a checked list: value, text and check state.</summary>
    public class CheckedListBoxItem
    {
        public CheckedListBoxItem() { }
        public CheckedListBoxItem(object value) { Value = value; }
        public CheckedListBoxItem(object value, string description) { Value = value; Description = description; }
        public CheckedListBoxItem(object value, bool isChecked) { Value = value; CheckState = isChecked ? CheckState.Checked : CheckState.Unchecked; }
        public CheckedListBoxItem(object value, string description, CheckState checkState) { Value = value; Description = description; CheckState = checkState; }
        public object Value { get; set; }
        public string Description { get; set; }
        public CheckState CheckState { get; set; }
        public bool Enabled { get; set; } = true;
        public object Tag { get; set; }
        public override string ToString() => Description ?? Convert.ToString(Value);
    }

    public class CheckedListBoxItemCollection : Collection<CheckedListBoxItem>
    {
        // base.Add: a plain Add(item) would pick Add(object) below again (endless).
        public int Add(object value) { base.Add(value as CheckedListBoxItem ?? new CheckedListBoxItem(value)); return Count - 1; }
        public int Add(object value, string description) { base.Add(new CheckedListBoxItem(value, description)); return Count - 1; }
        public int Add(object value, bool isChecked) { base.Add(new CheckedListBoxItem(value, isChecked)); return Count - 1; }
        public int Add(object value, CheckState checkState, bool enabled) { base.Add(new CheckedListBoxItem(value, null, checkState) { Enabled = enabled }); return Count - 1; }
        public int Add(object value, string description, CheckState checkState, bool enabled) { base.Add(new CheckedListBoxItem(value, description, checkState) { Enabled = enabled }); return Count - 1; }
        public void AddRange(object[] values) { foreach (var v in values) Add(v); }
        public void AddRange(CheckedListBoxItem[] items) { foreach (var i in items) Add(i); }
    }

    public class ComboBoxItemCollection : IList
    {
        private IList inner = new ArrayList();
        internal void Bind(ComboBox box)
        {
            foreach (var o in inner) box.Items.Add(o);
            inner = box.Items;
        }
        public object this[int index] { get => inner[index]; set => inner[index] = value; }
        public int Count => inner.Count;
        public bool IsReadOnly => false;
        public bool IsFixedSize => false;
        public object SyncRoot => this;
        public bool IsSynchronized => false;
        public int Add(object item) => inner.Add(item);
        public void AddRange(object[] items) { foreach (var o in items) inner.Add(o); }
        public void Clear() => inner.Clear();
        public bool Contains(object item) => inner.Contains(item);
        public int IndexOf(object item) => inner.IndexOf(item);
        public void Insert(int index, object item) => inner.Insert(index, item);
        public void Remove(object item) => inner.Remove(item);
        public void RemoveAt(int index) => inner.RemoveAt(index);
        public void CopyTo(Array array, int index) => inner.CopyTo(array, index);
        public IEnumerator GetEnumerator() => inner.GetEnumerator();
        /// <summary>
        /// Both do nothing here, while DevExpress holds back change updates between them.
        /// </summary>
        public void BeginUpdate() { }
        public void EndUpdate() { }
    }
}
