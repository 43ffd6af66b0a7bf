// Stand-in for the DevExpress library: DevExpress.Utils.Editors.UIObjectEditor.
namespace DevExpress.Utils.Editors
{
    /// <summary>The design-time editor of an object value (design time only).</summary>
    public class UIObjectEditor : System.Drawing.Design.UITypeEditor { }
}
