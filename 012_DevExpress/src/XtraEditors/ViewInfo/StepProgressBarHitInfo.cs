/*
 * Records where a point falls within a step progress bar: the point, a hit-test category, and the
 * item and content block found there. Callers set the category through ContainsSet or SetHitTest
 * and assign Item and ContentBlock directly. The In* properties group the categories: a caption,
 * description or image hit also counts as a content block hit, and a content block or indicator
 * hit also counts as an item hit. Empty is one shared default instance.
 */
using System.Drawing;
namespace DevExpress.XtraEditors.ViewInfo {
    public class StepProgressBarHitInfo {
        static StepProgressBarHitInfo empty = new StepProgressBarHitInfo();
        Point hitPoint;
        StepProgressBarHitTest hitTest;
        StepProgressBarItem item;
        StepProgressBarItemContentBlock contentBlock;
        public StepProgressBarHitInfo(Point hitPoint) {
            this.hitPoint = hitPoint;
            this.hitTest = StepProgressBarHitTest.None;
            this.item = null;
            this.contentBlock = null;
        }
        /// <summary>
        /// Places the point far into negative coordinates, so typical control bounds do not contain
        /// it.
        /// </summary>
        public StepProgressBarHitInfo() : this(new Point(-10000, -10000)) { }
        /// <summary>
        /// Sets the category only when the point lies inside the bounds, and leaves the earlier
        /// category unchanged on a miss. Callers can therefore test several rectangles in turn,
        /// with each later match overwriting the previous one.
        /// </summary>
        internal bool ContainsSet(Rectangle bounds, StepProgressBarHitTest hitTest) {
            if (bounds.Contains(HitPoint)) {
                this.hitTest = hitTest;
                return true;
            }
            return false;
        }
        internal void SetHitTest(StepProgressBarHitTest hitTest) {
            this.hitTest = hitTest;
        }
        /// <summary>
        /// Compares the category and the reference identity of the item and block; the point is
        /// ignored, so two hits at different points on the same element are equal.
        /// </summary>
        public virtual bool IsEquals(StepProgressBarHitInfo hitInfo) {
            if (hitInfo == null) return false;
            return HitTest == hitInfo.HitTest && (object)Item == (object)hitInfo.Item && (object)ContentBlock == (object)hitInfo.ContentBlock;
        }
        public static StepProgressBarHitInfo Empty { get { return empty; } }
        /// <summary>
        /// True when the category is None and both item and block are null, whatever the point is.
        /// </summary>
        public bool IsEmpty { get { return IsEquals(Empty); } }
        /// <summary>
        /// For example, HitTest Caption makes InCaption, InContentBlock, InItem and
        /// InItemVisualElements all true.
        /// </summary>
        public bool InItem { get { return HitTest == StepProgressBarHitTest.Item || InIndicator || InContentBlock; } }
        public bool InItemVisualElements { get { return InIndicator || InCaption || InDescription || InImage; } }
        public bool InContentBlock { get { return HitTest == StepProgressBarHitTest.ContentBlock || InCaption || InDescription || InImage; } }
        public bool InDescription { get { return HitTest == StepProgressBarHitTest.Description; } }
        public bool InCaption { get { return HitTest == StepProgressBarHitTest.Caption; } }
        public bool InImage { get { return HitTest == StepProgressBarHitTest.Image; } }
        public bool InIndicator { get { return HitTest == StepProgressBarHitTest.Indicator; } }
        public Point HitPoint { get { return hitPoint; } set { hitPoint = value; } }
        public StepProgressBarHitTest HitTest { get { return hitTest; } }
        public StepProgressBarItem Item { get { return item; } set { item = value; } }
        public StepProgressBarItemContentBlock ContentBlock { get { return contentBlock; } set { contentBlock = value; } }
    }
}
