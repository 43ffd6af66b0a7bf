// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemColorPickEdit.
using System.Drawing;
using DevExpress.XtraEditors.Popup;

namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemColorPickEdit : RepositoryItemColorEdit
    {
        public Color AutomaticColor { get; set; }
        /// <summary>The color shown for an empty value.</summary>
        public Color NullColor { get; set; }
    }
}
