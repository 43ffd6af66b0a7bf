// Stand-in for the DevExpress library: DevExpress.XtraBars.Docking2010.Views.IBaseViewController (as a class).
namespace DevExpress.XtraBars.Docking2010.Views
{
    /// <summary>The view's document actions: Float marks a widget document floating.</summary>
    public class BaseViewController
    {
        public bool Float(BaseDocument document, System.Drawing.Point location, System.Drawing.Size size)
        {
            if (document is Widget.Document doc) doc.IsFloating = true;
            return true;
        }
        /// <summary>Docks a floating widget document back into the view.</summary>
        public bool Dock(BaseDocument document)
        {
            if (document is Widget.Document doc) doc.IsFloating = false;
            return true;
        }
    }
}
