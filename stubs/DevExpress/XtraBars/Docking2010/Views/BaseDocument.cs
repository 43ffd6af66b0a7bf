// Stand-in for the DevExpress library: DevExpress.XtraBars.Docking2010.Views.BaseDocument.
namespace DevExpress.XtraBars.Docking2010.Views
{
    /// <summary>A document of a view: its caption and the control it shows.</summary>
    public class BaseDocument : System.ComponentModel.Component
    {
        public System.Windows.Forms.Control Control { get; set; }
        public System.Windows.Forms.Form Form => Control as System.Windows.Forms.Form;
        string caption;
        /// <summary>The caption; the header of the document's container shows a new one at once.</summary>
        public string Caption { get { return caption; } set { caption = value; Control?.Parent?.Invalidate(); } }
        public string ControlName { get; set; }
        public object Tag { get; set; }
        public string Header { get; set; }
        public string Footer { get; set; }
        public DevExpress.Utils.ImageOptions ImageOptions { get; } = new DevExpress.Utils.ImageOptions();
        /// <summary>Layout changes are applied at once by the stand-in: the pair only brackets them.</summary>
        public void BeginUpdate() { }
        public void EndUpdate() { }
    }
}
