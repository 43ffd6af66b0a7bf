/*
 * Controller for multiline editing: it reports Multiline as true and supplies a
 * MemoEditEmbeddedLookAndFeel, so memo skin elements and padding style its elements.
 */
namespace DevExpress.XtraEditors.TextEditController
{
    using DevExpress.XtraEditors.ViewInfo;

    public class MultilineTextEditController : TextEditController
    {
        public MultilineTextEditController(ITextEditControllerOwner owner) : base(owner)
        {
        }

        protected override TextEditEmbeddedLookAndFeel CreateElementsLookAndFeel()
        {
            return new MemoEditEmbeddedLookAndFeel(this);
        }

        public override bool Multiline
        {
            get
            {
                return true;
            }
        }
    }
}
