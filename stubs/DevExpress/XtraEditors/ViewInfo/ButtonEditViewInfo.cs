// Stand-in for the DevExpress library: DevExpress.XtraEditors.ViewInfo.ButtonEditViewInfo.
using System.Drawing;

namespace DevExpress.XtraEditors.ViewInfo
{
    /// <summary>What a button editor shows; its buttons are not laid out by the stand-in.</summary>
    public class ButtonEditViewInfo : BaseEditViewInfo
    {
        /// <summary>The button under the point: none, as no button has a place.</summary>
        public object ButtonInfoByPoint(Point p) { return null; }
        /// <summary>The buttons on the right: the editor's default button.</summary>
        public System.Collections.Generic.List<EditorButtonObjectInfo> RightButtons { get; } = new System.Collections.Generic.List<EditorButtonObjectInfo> { new EditorButtonObjectInfo() };
    }
}
