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
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public DevExpress.Utils.AppearanceObject Appearance { get; } = new DevExpress.Utils.AppearanceObject();
        public DevExpress.LookAndFeel.UserLookAndFeel LookAndFeel { get; } = new DevExpress.LookAndFeel.UserLookAndFeel();
        /// <summary>The images that HTML text of the form names (kept; no HTML is drawn).</summary>
        public object HtmlImages { get; set; }
        /// <summary>When the form shows; kept for subclasses that override it.</summary>
        protected virtual FormShowMode ShowMode => FormShowMode.Default;
    }
}
