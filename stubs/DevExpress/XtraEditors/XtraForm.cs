// Stand-in for the DevExpress library: DevExpress.XtraEditors.XtraForm.
using System.ComponentModel;
using System.Windows.Forms;

namespace DevExpress.XtraEditors
{
    public class XtraForm : Form
    {
        private FormIconOptions _iconOptions;
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public FormIconOptions IconOptions => _iconOptions ?? (_iconOptions = new FormIconOptions(this));
        public DevExpress.LookAndFeel.UserLookAndFeel LookAndFeel { get; } = new DevExpress.LookAndFeel.UserLookAndFeel();
        public DevExpress.Utils.AppearanceObject Appearance { get; } = new DevExpress.Utils.AppearanceObject();
        /// <summary>The images that HTML text of the form names (kept; no HTML is drawn).</summary>
        public object HtmlImages { get; set; }
    }
}
