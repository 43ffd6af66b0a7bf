// Stand-in for the DevExpress library: DevExpress.Utils.VisualEffects.AdornerUIManager.
using System.ComponentModel;
using System.Windows.Forms;

namespace DevExpress.Utils.VisualEffects
{
    /// <summary>Keeps the adorner elements (badges) of a form; the stand-in draws none.</summary>
    public class AdornerUIManager : Component, ISupportInitialize
    {
        public AdornerUIManager() { }
        public AdornerUIManager(IContainer container) { if (container != null) container.Add(this); }
        public Control Owner { get; set; }
        public AdornerElementCollection Elements { get; } = new AdornerElementCollection();
        public void Refresh() { }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
