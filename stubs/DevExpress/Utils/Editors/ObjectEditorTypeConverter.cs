// Stand-in for the DevExpress library: DevExpress.Utils.Editors.ObjectEditorTypeConverter.
namespace DevExpress.Utils.Editors
{
    /// <summary>The design-time type converter of an object value.</summary>
    public class ObjectEditorTypeConverter : System.ComponentModel.TypeConverter { }
}
