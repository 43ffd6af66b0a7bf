/*
 * Text painter for the multiline editor: it always reports multiline text and takes word wrapping
 * from the WordWrap setting of the view info's item, leaving everything else to
 * TextBoxTextPainter.
 */
namespace DevExpress.XtraEditors.TextEditController
{
    using DevExpress.XtraEditors.ViewInfo;

    public class MemoEditTextPainter : TextBoxTextPainter
    {
        public MemoEditTextPainter(MemoEditViewInfo viewInfo) : base(viewInfo)
        {
            this.ViewInfo = viewInfo;
        }

        private MemoEditViewInfo ViewInfo { get; }

        public override bool Multiline
        {
            get
            {
                return true;
            }
        }

        public override bool WordWrap
        {
            get
            {
                return this.ViewInfo.Item.WordWrap;
            }
        }
    }
}
