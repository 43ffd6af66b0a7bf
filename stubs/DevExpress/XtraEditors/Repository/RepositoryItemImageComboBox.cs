// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemImageComboBox : RepositoryItemComboBox
    {
    }
}
