// Stand-in for the DevExpress library: DevExpress.XtraTab.XtraTabPageCollection.
namespace DevExpress.XtraTab
{
    /// <summary>The pages of an XtraTabControl, indexed as XtraTabPage.</summary>
    public class XtraTabPageCollection : System.Windows.Forms.TabControl.TabPageCollection
    {
        public XtraTabPageCollection(XtraTabControl owner) : base(owner) { }
        public new XtraTabPage this[int index] { get { return (XtraTabPage)base[index]; } }
    }
}
