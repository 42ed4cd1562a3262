// Plain stand-in for the DevExpress.XtraEditors.Design namespace (DevExpress WinForms suite, not
// served): the expression editor of an unbound column is a dialog with the expression text and
// the columns to insert into it.
using System.ComponentModel.Design;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Design
{
    public class UnboundColumnExpressionEditorForm : Form
    {
        private readonly TextBox expression = new TextBox { Multiline = true, Dock = DockStyle.Fill, ScrollBars = ScrollBars.Vertical };
        private readonly ListBox columns = new ListBox { Dock = DockStyle.Right, Width = 180 };

        public UnboundColumnExpressionEditorForm(object contextInstance, IDesignerHost designerHost)
        {
            Text = "Expression Editor";
            Size = new System.Drawing.Size(560, 320);
            StartPosition = FormStartPosition.CenterParent;
            var buttons = new FlowLayoutPanel { Dock = DockStyle.Bottom, FlowDirection = FlowDirection.RightToLeft, Height = 36 };
            var ok = new Button { Text = "OK", DialogResult = DialogResult.OK };
            var cancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel };
            buttons.Controls.Add(cancel);
            buttons.Controls.Add(ok);
            AcceptButton = ok;
            CancelButton = cancel;
            Controls.Add(expression);
            Controls.Add(columns);
            Controls.Add(buttons);
            // The context lists its columns (a Columns property of IDataColumnInfo items).
            var list = contextInstance?.GetType().GetProperty("Columns")?.GetValue(contextInstance) as System.Collections.IEnumerable;
            if (list != null)
                foreach (var c in list)
                    columns.Items.Add(c is DevExpress.Data.IDataColumnInfo info ? info.FieldName : c.ToString());
            columns.DoubleClick += (s, e) => { if (columns.SelectedItem != null) expression.SelectedText = "[" + columns.SelectedItem + "]"; };
        }

        public string Expression { get => expression.Text; set => expression.Text = value; }
    }
}
