// Stand-in for the DevExpress library: DevExpress.XtraEditors.FormIconOptions (the form icon).
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors
{
    [TypeConverter(typeof(ExpandableObjectConverter))]
    public class FormIconOptions
    {
        private readonly Form _form;
        public FormIconOptions(Form form) { _form = form; }
        public Icon Icon { get => _form.Icon; set { if (value != null) _form.Icon = value; } }
        public bool ShowIcon { get => _form.ShowIcon; set => _form.ShowIcon = value; }
        /// <summary>
        /// Image and SvgImage are only stored; the library shows them as the form's icon.
        /// </summary>
        public Image Image { get; set; }
        public DevExpress.Utils.Svg.SvgImage SvgImage { get; set; }
    }
}
