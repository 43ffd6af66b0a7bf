// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemImageComboBox : RepositoryItemComboBox
    {
            /// <summary>The images the items show (an ImageCollection or ImageList); kept, the items are drawn as text.</summary>
        public object SmallImages { get; set; }
    }
}
