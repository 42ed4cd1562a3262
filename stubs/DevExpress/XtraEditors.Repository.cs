// Plain stand-in for the DevExpress.XtraEditors.Repository namespace (DevExpress WinForms suite,
// not served): the settings objects behind each editor ("Properties"). When an editor owns one,
// what is set here is shown on that editor's Windows Forms control.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItem : Component, ISupportInitialize
    {
        /// <summary>
        /// Empty here, while the real RepositoryItem holds back updates between BeginInit and
        /// EndInit; every setter in this stub acts on the owner at once.
        /// </summary>
        public void BeginInit() { }
        public void EndInit() { }
        protected internal Control OwnerEdit;
        private bool readOnly;

        public AppearanceObject Appearance { get; } = new AppearanceObject();
        public bool AutoHeight { get; set; } = true;
        public BorderStyles BorderStyle { get; set; }
        /// <summary>
        /// Held only: the editors raise EditValueChanged on each change whatever this mode is,
        /// whereas the real Buffered mode delays the event.
        /// </summary>
        public EditValueChangedFiringMode EditValueChangedFiringMode { get; set; }
        /// <summary>
        /// Held only; no editor here shows this text for an empty value, as the real one does.
        /// </summary>
        public string NullText { get; set; }
        public string Name { get; set; }
        public object Tag { get; set; }
        public bool ReadOnly
        {
            get { return readOnly; }
            set { readOnly = value; ApplyToOwner(); }
        }

        internal void Attach(Control owner)
        {
            OwnerEdit = owner;
            Appearance.Owner = owner;
            ApplyToOwner();
        }

        /// <summary>
        /// Read-only reaches only text-box owners here, so combo, check, spin, date and picture
        /// owners stay editable, unlike the real editors, which all honour ReadOnly.
        /// </summary>
        protected virtual void ApplyToOwner()
        {
            if (OwnerEdit is TextBoxBase tb) tb.ReadOnly = readOnly;
        }
    }

    public class RepositoryItemTextEdit : RepositoryItem
    {
        private char passwordChar;
        public char PasswordChar
        {
            get { return passwordChar; }
            set { passwordChar = value; if (OwnerEdit is TextBox tb) tb.PasswordChar = value; }
        }
        /// <summary>
        /// Held only; the owner's text box gets no limit, whereas the real property caps the length
        /// of typed input.
        /// </summary>
        public int MaxLength { get; set; }
        public string NullValuePrompt { get; set; }
        public bool NullValuePromptShowForEmptyValue { get; set; }
        public bool ValidateOnEnterKey { get; set; }
        public bool AllowNullInput { get; set; }
    }

    public class RepositoryItemButtonEdit : RepositoryItemTextEdit
    {
        private TextEditStyles textEditStyle;
        public EditorButtonCollection Buttons { get; } = new EditorButtonCollection();
        public BorderStyles ButtonsStyle { get; set; }
        public TextEditStyles TextEditStyle
        {
            get { return textEditStyle; }
            set
            {
                textEditStyle = value;
                if (OwnerEdit is ComboBox cb) cb.DropDownStyle = value == TextEditStyles.Standard ? ComboBoxStyle.DropDown : ComboBoxStyle.DropDownList;
            }
        }
    }

    public class RepositoryItemComboBox : RepositoryItemButtonEdit
    {
        public ComboBoxItemCollection Items { get; } = new ComboBoxItemCollection();
        protected override void ApplyToOwner()
        {
            base.ApplyToOwner();
            if (OwnerEdit is ComboBox cb && !itemsBound) { Items.Bind(cb); itemsBound = true; }
        }
        private bool itemsBound;
    }

    public class LookUpColumnInfo
    {
        public LookUpColumnInfo() { }
        public LookUpColumnInfo(string fieldName) { FieldName = fieldName; Caption = fieldName; }
        public string FieldName { get; set; }
        public string Caption { get; set; }
        public bool Visible { get; set; } = true;
        public int Width { get; set; }
    }

    public class LookUpColumnInfoCollection : System.Collections.ObjectModel.Collection<LookUpColumnInfo>
    {
        public LookUpColumnInfo this[string fieldName]
        {
            get { foreach (var c in this) if (c.FieldName == fieldName) return c; return null; }
        }
        public void AddRange(LookUpColumnInfo[] columns) { foreach (var c in columns) Add(c); }
    }

    /// <summary>The list of a lookup editor: a data source shown by DisplayMember, valued by ValueMember.</summary>
    public class RepositoryItemLookUpEdit : RepositoryItemComboBox
    {
        private object dataSource;
        public string DisplayMember { get; set; }
        public string ValueMember { get; set; }
        public bool ShowHeader { get; set; } = true;
        public SearchMode SearchMode { get; set; }
        public LookUpColumnInfoCollection Columns { get; } = new LookUpColumnInfoCollection();
        public object DataSource
        {
            get { return dataSource; }
            set
            {
                dataSource = value;
                if (OwnerEdit is ComboBox cb)
                {
                    cb.DataSource = null;
                    cb.DisplayMember = DisplayMember ?? "";
                    cb.ValueMember = ValueMember ?? "";
                    cb.DataSource = value;
                }
            }
        }
        /// <summary>
        /// Does nothing here; the real call makes the lookup load its data at once.
        /// </summary>
        public void ForceInitialize() { }
        /// <summary>One column per field of the data source.</summary>
        public void PopulateColumns()
        {
            // Only a DataTable or DataView yields columns here, and any other source leaves
            // Columns empty, whereas the real method reads the fields of any bound list.
            Columns.Clear();
            var table = dataSource as System.Data.DataTable ?? (dataSource as System.Data.DataView)?.Table;
            if (table != null) foreach (System.Data.DataColumn c in table.Columns) Columns.Add(new LookUpColumnInfo(c.ColumnName));
        }
    }

    public class RepositoryItemPopupContainerEdit : RepositoryItemButtonEdit
    {
    }

    public class RepositoryItemCheckedComboBoxEdit : RepositoryItemPopupContainerEdit
    {
        public CheckedListBoxItemCollection Items { get; } = new CheckedListBoxItemCollection();
        public object DataSource { get; set; }
        public string DisplayMember { get; set; }
        public string ValueMember { get; set; }
        public bool AllowMultiSelect { get; set; } = true;
        public DevExpress.Utils.DefaultBoolean ForceUpdateEditValue { get; set; }
        public string SelectAllItemCaption { get; set; }
        public bool SelectAllItemVisible { get; set; } = true;
        public char SeparatorChar { get; set; } = ',';
        /// <summary>The items: those added, or one per row of DataSource (ValueMember / DisplayMember).</summary>
        public CheckedListBoxItemCollection GetItems()
        {
            if (Items.Count > 0 || DataSource == null) return Items;
            var list = DataSource is IListSource ls ? ls.GetList() : DataSource as System.Collections.IList;
            var result = new CheckedListBoxItemCollection();
            if (list == null) return result;
            foreach (var row in list)
            {
                object v = row, d = row;
                if (row is System.Data.DataRowView rv)
                {
                    v = string.IsNullOrEmpty(ValueMember) ? rv[0] : rv[ValueMember];
                    d = string.IsNullOrEmpty(DisplayMember) ? v : rv[DisplayMember];
                }
                result.Add(v, Convert.ToString(d));
            }
            return result;
        }
    }

    public class RepositoryItemImageComboBox : RepositoryItemComboBox
    {
    }

    public class RepositoryItemFontEdit : RepositoryItemComboBox
    {
    }

    public class RepositoryItemSpinEdit : RepositoryItemButtonEdit
    {
        private decimal minValue, maxValue;
        private bool isFloatValue = true;
        public decimal MinValue
        {
            get { return minValue; }
            set { minValue = value; ApplyToOwner(); }
        }
        public decimal MaxValue
        {
            get { return maxValue; }
            set { maxValue = value; ApplyToOwner(); }
        }
        public bool IsFloatValue
        {
            get { return isFloatValue; }
            set { isFloatValue = value; ApplyToOwner(); }
        }
        public MaskProperties Mask { get; } = new MaskProperties();
        protected override void ApplyToOwner()
        {
            base.ApplyToOwner();
            if (OwnerEdit is NumericUpDown n)
            {
                // DevExpress: MinValue = MaxValue = 0 means no limits
                if (minValue == 0 && maxValue == 0) { n.Minimum = decimal.MinValue; n.Maximum = decimal.MaxValue; }
                else { n.Minimum = minValue; n.Maximum = maxValue; }
                if (!isFloatValue) n.DecimalPlaces = 0;
            }
        }
    }

    public class RepositoryItemPictureEdit : RepositoryItem
    {
        private PictureSizeMode sizeMode;
        public PictureSizeMode SizeMode
        {
            get { return sizeMode; }
            set { sizeMode = value; ApplyToOwner(); }
        }
        protected override void ApplyToOwner()
        {
            if (OwnerEdit is PictureBox pb)
                pb.SizeMode = sizeMode == PictureSizeMode.Stretch ? PictureBoxSizeMode.StretchImage
                    : sizeMode == PictureSizeMode.Zoom || sizeMode == PictureSizeMode.Squeeze ? PictureBoxSizeMode.Zoom
                    : PictureBoxSizeMode.Normal;
        }
    }

    public class RepositoryItemMemoEdit : RepositoryItemTextEdit
    {
        private bool wordWrap = true, acceptsTab;
        public bool WordWrap
        {
            get { return wordWrap; }
            set { wordWrap = value; if (OwnerEdit is TextBox tb) tb.WordWrap = value; }
        }
        public bool AcceptsTab
        {
            get { return acceptsTab; }
            set { acceptsTab = value; if (OwnerEdit is TextBox tb) tb.AcceptsTab = value; }
        }
    }

    public class RepositoryItemCheckEdit : RepositoryItem
    {
        private string caption;
        public string Caption
        {
            get { return caption; }
            set { caption = value; if (OwnerEdit != null) OwnerEdit.Text = value; }
        }
    }

    public class RepositoryItemToggleSwitch : RepositoryItemCheckEdit
    {
        private string onText, offText;
        /// <summary>Text shown beside the switch while on.</summary>
        public string OnText
        {
            get { return onText; }
            set { onText = value; if (OwnerEdit is CheckBox cb && cb.Checked) cb.Text = value; }
        }
        /// <summary>Text shown beside the switch while off.</summary>
        public string OffText
        {
            get { return offText; }
            set { offText = value; if (OwnerEdit is CheckBox cb && !cb.Checked) cb.Text = value; }
        }
    }

    public class RepositoryItemDateEdit : RepositoryItemButtonEdit
    {
        public DevExpress.Data.Mask.Internal.MaskSettings<DevExpress.XtraEditors.Mask.MaskType> MaskSettings { get; } = new DevExpress.Data.Mask.Internal.MaskSettings<DevExpress.XtraEditors.Mask.MaskType>();
        public RepositoryItemTimeEdit CalendarTimeProperties { get; } = new RepositoryItemTimeEdit();
    }

    public class RepositoryItemTimeEdit : RepositoryItemButtonEdit
    {
    }

    public class RepositoryItemTrackBar : RepositoryItem
    {
        private int maximum = 10, minimum, tickFrequency = 1;
        public AppearanceObject LabelAppearance { get; } = new AppearanceObject();
        public int Maximum
        {
            get { return maximum; }
            set { maximum = value; if (OwnerEdit is TrackBar t) t.Maximum = value; }
        }
        public int Minimum
        {
            get { return minimum; }
            set { minimum = value; if (OwnerEdit is TrackBar t) t.Minimum = value; }
        }
        public int TickFrequency
        {
            get { return tickFrequency; }
            set { tickFrequency = value; if (OwnerEdit is TrackBar t) t.TickFrequency = value; }
        }
    }

    /// <summary>The input mask of an editor (held, not enforced).</summary>
    public class MaskProperties
    {
        public string EditMask { get; set; }
    }
}
