// Stand-in for Microsoft.Data.ConnectionUI: DataConnectionDialog (the connection string edited as text).
using System.Collections.Generic;
using System.Windows.Forms;

namespace Microsoft.Data.ConnectionUI
{
    public class DataConnectionDialog : Form
    {
        private readonly TextBox _text = new TextBox { Dock = DockStyle.Top };

        public DataConnectionDialog()
        {
            DataSources = new List<DataSource>();
            UnspecifiedDataSource = new DataSource("");
            Text = "Connection";
            Width = 520; Height = 120;
            var ok = new Button { Text = "OK", DialogResult = DialogResult.OK, Dock = DockStyle.Left };
            var cancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel, Dock = DockStyle.Right };
            Controls.Add(ok); Controls.Add(cancel); Controls.Add(_text);
            AcceptButton = ok; CancelButton = cancel;
        }

        public ICollection<DataSource> DataSources { get; private set; }
        public DataSource UnspecifiedDataSource { get; private set; }
        public DataSource SelectedDataSource { get; set; }
        public DataProvider SelectedDataProvider { get; set; }
        /// <summary>
        /// Here the string is typed into one text box; the real dialog builds it from a chosen data
        /// source, provider and properties.
        /// </summary>
        public string ConnectionString { get { return _text.Text; } set { _text.Text = value; } }

        public static DialogResult Show(DataConnectionDialog dialog) { return dialog.ShowDialog(); }
    }
}
