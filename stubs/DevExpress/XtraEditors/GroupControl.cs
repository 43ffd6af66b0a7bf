// Stand-in for the DevExpress library: DevExpress.XtraEditors.GroupControl (a group box).
using System.ComponentModel;
using System.Windows.Forms;

namespace DevExpress.XtraEditors
{
    public class GroupControl : GroupBox, ISupportInitialize
    {
        public DevExpress.Utils.GroupElementLocation CustomHeaderButtonsLocation { get; set; }
        private bool _showCaption = true;
        private string _caption = "";
        public DevExpress.Utils.AppearanceObject AppearanceCaption { get; } = new DevExpress.Utils.AppearanceObject();
        public bool ShowCaption { get => _showCaption; set { _showCaption = value; base.Text = value ? _caption : ""; } }
        public override string Text { get => _caption; set { _caption = value ?? ""; base.Text = _showCaption ? _caption : ""; } }
        public DevExpress.XtraEditors.Controls.BorderStyles BorderStyle { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
