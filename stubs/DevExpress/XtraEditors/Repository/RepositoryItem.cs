// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItem (an editor's settings).
using System.ComponentModel;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItem : Component, ISupportInitialize
    {
        /// <summary>The editor these settings belong to, or Nothing for a stand-alone item.</summary>
        protected internal Control OwnerEdit { get; internal set; }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
