// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.RichEditView.
namespace DevExpress.XtraRichEdit
{
    /// <summary>The control's active view; its zoom factor scales the text box's zoom.</summary>
    public class RichEditView
    {
        readonly System.Windows.Forms.RichTextBox box;
        internal RichEditView(System.Windows.Forms.RichTextBox box) { this.box = box; }
        public float ZoomFactor { get { return box.ZoomFactor; } set { if (value > 0) box.ZoomFactor = value; } }
    }
}
