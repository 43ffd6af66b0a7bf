// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemImageComboBox : RepositoryItemComboBox
    {
        /// <summary>An image combo box's text is its item's, not typed: a click anywhere on it opens the list.</summary>
        public RepositoryItemImageComboBox() { TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor; }
            /// <summary>The images the items show (an ImageCollection or ImageList); kept, the items are drawn as text.</summary>
        public object SmallImages { get; set; }
    }
}
