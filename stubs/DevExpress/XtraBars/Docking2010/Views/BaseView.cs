// Stand-in for the DevExpress library: DevExpress.XtraBars.Docking2010.Views.BaseView.
namespace DevExpress.XtraBars.Docking2010.Views
{
    /// <summary>A view of a document manager; it lays its documents out in the manager's container.</summary>
    public class BaseView : System.ComponentModel.Component
    {
        public BaseView() { }
        public BaseView(System.ComponentModel.IContainer container) { container?.Add(this); }
        public BaseViewController Controller { get; } = new BaseViewController();
        internal virtual void Build(System.Windows.Forms.Control container) { }
        /// <summary>The document manager that shows the view.</summary>
        public DocumentManager Manager { get; internal set; }
    }
}
