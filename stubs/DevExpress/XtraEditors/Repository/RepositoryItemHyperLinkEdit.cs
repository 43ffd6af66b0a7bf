// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit.
using System;

namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemHyperLinkEdit : RepositoryItemButtonEdit
    {
        public bool SingleClick { get; set; }
        /// <summary>
        /// Nothing in this stub raises OpenLink; DevExpress raises it when the link is activated.
        /// </summary>
        public event EventHandler<DevExpress.XtraEditors.Controls.OpenLinkEventArgs> OpenLink;
    }
}
