// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Base.BaseView.
using System.IO;
using System.Xml.Linq;
using DevExpress.Utils;

namespace DevExpress.XtraGrid.Views.Base
{
    /// <summary>A view of a GridControl; its layout is saved and restored as XML.</summary>
    public class BaseView : System.ComponentModel.Component, System.ComponentModel.ISupportInitialize
    {
        int lockUpdate;

        public GridControl GridControl { get; set; }
        public string Name { get; set; } = "";
        /// <summary>Raised when the grid control is double-clicked.</summary>
        public event System.EventHandler DoubleClick;
        internal void RaiseDoubleClick(System.EventArgs e) { if (DoubleClick != null) DoubleClick(this, e); }

        void System.ComponentModel.ISupportInitialize.BeginInit() { BeginUpdate(); }
        void System.ComponentModel.ISupportInitialize.EndInit() { EndUpdate(); }
        public virtual void BeginUpdate() { lockUpdate++; }
        public virtual void EndUpdate() { if (lockUpdate > 0) lockUpdate--; LayoutChanged(); }
        public bool IsUpdateLocked { get { return lockUpdate > 0; } }
        /// <summary>Shows the view's current columns in its grid, unless updates are locked.</summary>
        public virtual void LayoutChanged() { if (lockUpdate == 0 && GridControl != null) GridControl.RefreshView(); }

        protected virtual XElement SaveLayoutCore() { return new XElement("XtraSerializer"); }
        protected virtual void RestoreLayoutCore(XElement root) { }

        public void SaveLayoutToStream(Stream stream) { SaveLayoutToStream(stream, OptionsLayoutBase.FullLayout); }
        public void SaveLayoutToStream(Stream stream, OptionsLayoutBase options) { new XDocument(SaveLayoutCore()).Save(stream); }
        public void SaveLayoutToXml(string xmlFile) { new XDocument(SaveLayoutCore()).Save(xmlFile); }
        public void RestoreLayoutFromStream(Stream stream) { RestoreLayoutCore(XDocument.Load(stream).Root); }
        public void RestoreLayoutFromStream(Stream stream, OptionsLayoutBase options) { RestoreLayoutFromStream(stream); }
        public void RestoreLayoutFromXml(string xmlFile) { RestoreLayoutCore(XDocument.Load(xmlFile).Root); }
    }
}
