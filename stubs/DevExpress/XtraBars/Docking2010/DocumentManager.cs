// Stand-in for the DevExpress library: DevExpress.XtraBars.Docking2010.DocumentManager.
using System.Collections.Generic;
using System.Windows.Forms;
using DevExpress.XtraBars.Docking2010.Views;

namespace DevExpress.XtraBars.Docking2010
{
    /// <summary>The manager that widget documents belong to: its View is laid out in ContainerControl when that is shown.</summary>
    public class DocumentManager : System.ComponentModel.Component, System.ComponentModel.ISupportInitialize {
        public void BeginInit() { }
        public void EndInit() { }

        Control container;
        public DocumentManager() { }
        public DocumentManager(System.ComponentModel.IContainer container) { container?.Add(this); }
        public BaseView View { get; set; }
        public List<BaseView> ViewCollection { get; } = new List<BaseView>();
        public object MenuManager { get; set; }
        public object Images { get; set; }
        public DevExpress.Utils.DefaultBoolean ShowThumbnailsInTaskBar { get; set; }
        public Control ContainerControl
        {
            get { return container; }
            set
            {
                container = value;
                if (container is Form form) form.Shown += (s, e) => BuildView(container);
                else if (container != null) container.HandleCreated += (s, e) => BuildView(container);
            }
        }
        /// <summary>
        /// Runs only from the Shown or HandleCreated handler, so a View assigned later is never
        /// laid out in this stub, unlike the library.
        /// </summary>
        void BuildView(System.Windows.Forms.Control container) { if (View == null) return; View.Manager = this; View.Build(container); }
    }
}
