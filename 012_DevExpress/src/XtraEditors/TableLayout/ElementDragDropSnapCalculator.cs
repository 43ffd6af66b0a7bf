/*
 * Computes snap targets while a tile item element is dragged, and picks the one that its text
 * bounds touch. Calc clears both target lists and then fills them: first red alignment targets for
 * the nine content positions that no plainly aligned element holds, then black anchor targets for
 * each free side of every other element. UpdateResult then tests the targets in that same order.
 * GetUIElements yields the same lists for drawing, and ElementDragDropSnapResult.ApplyTo writes
 * the chosen alignment or anchor onto the target element.
 */
namespace DevExpress.XtraEditors.TableLayout {
    using DevExpress.Utils;
    using System.Collections.Generic;
    using System.Drawing;
    using System.Linq;

    public class ElementDragDropSnapCalculator : ElementDragDropCalculatorBase {
        /// <summary>
        /// Both lists are rebuilt from scratch on every Calc, so they only describe the latest drag
        /// position.
        /// </summary>
        public List<ElementDragDropAlignSnap> AlignSnapRects;
        public List<ElementDragDropAnchorSnap> AnchorSnapRects;

        public ElementDragDropSnapCalculator(ElementDragDropController controller) : base(controller) {
            this.AlignSnapRects = new List<ElementDragDropAlignSnap>();
            this.AnchorSnapRects = new List<ElementDragDropAnchorSnap>();
        }

#pragma warning disable 618
        protected override ElementDragDropResultBase Calc() {
            ElementDragDropSnapResult result = new ElementDragDropSnapResult();
            // The lists are cleared before the null check, so GetUIElements yields nothing stale
            // when no element is being dragged.
            AlignSnapRects.Clear();
            AnchorSnapRects.Clear();
            // With no dragged element, the result keeps its constructor default of SnapType None.
            if(ElementInfo == null)
                return result;
            CalcAlignmentSnapRects();
            CalcAnchorSnapRects();
            // UpdateResult needs both lists already filled, so it must run after the two Calc
            // methods.
            UpdateResult(result);
            return result;
        }

        void CalcAnchorSnapRects() {
            foreach(TileItemElementViewInfo elemInfo in ItemInfo.Elements) {
                // Skips the dragged element itself and any element whose anchor is the dragged
                // element, so neither is offered as an anchor parent.
                if(elemInfo.Element == Element || ((IAnchored)elemInfo).AnchorElement == ElementInfo) continue;
                foreach(AnchorAlignment align in AnchorAlignments()) {
                    TileItemElement parent = GetElementWithAnchorAlignment(elemInfo.Element, align);
                    // A side gets a target only when no text child already sits anchored there
                    // with zero offset.
                    if(parent == null) {
                        // Holds the candidate parent, side and the dragged text bounds, so
                        // AnchorLayoutHelper.LayoutToAnchor can compute where the dragged text
                        // would land on that side.
                        FakeAnchorable fakeAnchorable = new FakeAnchorable();
                        fakeAnchorable.AnchorElement = elemInfo;
                        fakeAnchorable.AnchorAlignment = align;
                        fakeAnchorable.AnchorBounds = elemInfo.TextBounds;
                        fakeAnchorable.Bounds = ElementInfo.TextBounds;
                        Rectangle rect = AnchorLayoutHelper.LayoutToAnchor(fakeAnchorable);
                        AnchorSnapRects.Add(new ElementDragDropAnchorSnap() { Bounds = rect, Color = Color.Black, Alignment = align, ParentElement = elemInfo.Element });
                    }
                }
            }
        }

        TileItemElement GetElementWithAnchorAlignment(TileItemElement parentElement, AnchorAlignment align) {
            // Finds the first anchored child that has text, matches the side and has no offset;
            // children with an offset do not block the side.
            TileItemElement elemInfo = parentElement.AnchorChildsList.FirstOrDefault(x => IsAnchoredOnly(x, align));
            if(elemInfo != null) return elemInfo;
            return null;
        }
        bool IsAnchoredOnly(TileItemElement element, AnchorAlignment align) {
            if(string.IsNullOrEmpty(element.Text)) return false;
            if(element.AnchorAlignment != align) return false;
            if(element.AnchorOffset != Point.Empty) return false;
            return true;
        }
        void CalcAlignmentSnapRects() {
            // A position gets a target only if no element already occupies it purely by alignment.
            foreach(TileItemContentAlignment align in Alignments()) {
                TileItemElement elemInfo = GetElementWithAlignment(align);
                if(elemInfo == null) {
                    // The target is the dragged text size placed in the item's content bounds at
                    // this alignment with no offset.
                    Rectangle rect = LayoutRectInItem(ElementInfo.TextBounds.Size, align);
                    AlignSnapRects.Add(new ElementDragDropAlignSnap() { Bounds = rect, Color = Color.Red, Alignment = align });
                }
            }
        }
        TileItemElement GetElementWithAlignment(TileItemContentAlignment align) {
            // The search covers all elements of the item, the dragged one included.
            TileItemElementViewInfo elemInfo = ItemInfo.Elements.FirstOrDefault(x => IsAlignedOnly(x, align));
            if(elemInfo != null) return elemInfo.Element;
            return null;
        }
        bool IsAlignedOnly(TileItemElementViewInfo elementInfo, TileItemContentAlignment align) {
            if(string.IsNullOrEmpty(elementInfo.Text)) return false;
            if(elementInfo.ActualTextAlignment != align) return false;
            // Elements moved by a location or attached by an anchor do not count as holding an
            // alignment.
            if(elementInfo.Location != Point.Empty) return false;
            if(((IAnchored)elementInfo).AnchorElement != null) return false;
            return true;
        }
        /// <summary>
        /// The yield order sets priority in UpdateResult: if the text touches both the TopLeft and
        /// TopCenter targets, TopLeft wins.
        /// </summary>
        IEnumerable<TileItemContentAlignment> Alignments() {
            yield return TileItemContentAlignment.TopLeft;
            yield return TileItemContentAlignment.TopCenter;
            yield return TileItemContentAlignment.TopRight;

            yield return TileItemContentAlignment.MiddleLeft;
            yield return TileItemContentAlignment.MiddleCenter;
            yield return TileItemContentAlignment.MiddleRight;

            yield return TileItemContentAlignment.BottomLeft;
            yield return TileItemContentAlignment.BottomCenter;
            yield return TileItemContentAlignment.BottomRight;
        }
        /// <summary>
        /// Anchor sides are tried Left, Right, Bottom, Top, which is also their order of priority.
        /// </summary>
        IEnumerable<AnchorAlignment> AnchorAlignments() {
            yield return AnchorAlignment.Left;
            yield return AnchorAlignment.Right;
            yield return AnchorAlignment.Bottom;
            yield return AnchorAlignment.Top;
        }

        Rectangle LayoutRectInItem(Size size, TileItemContentAlignment align) {
            return TileItemCalculator.LayoutContent(ItemInfo.ContentBounds, size, align, Point.Empty);
        }
        void UpdateResult(ElementDragDropSnapResult result) {
            // IsEmpty starts false and is set back to true only when no target is touched.
            result.IsEmpty = false;
            // Alignment targets are checked before anchor targets, and the first one that
            // intersects the dragged text bounds decides the result.
            foreach(ElementDragDropAlignSnap snap in AlignSnapRects) {
                if(snap.Bounds.IntersectsWith(ElementInfo.TextBounds)) {
                    result.SnapType = ElementDragDropSnapType.SetAlignment;
                    result.Alignment = snap.Alignment;
                    return;
                }
            }
            // Anchor targets are reached only when no alignment target intersects the text.
            foreach(ElementDragDropAnchorSnap snap in AnchorSnapRects) {
                if(snap.Bounds.IntersectsWith(ElementInfo.TextBounds)) {
                    result.SnapType = ElementDragDropSnapType.SetAnchor;
                    result.AnchorParent = snap.ParentElement;
                    result.AnchorAlignment = snap.Alignment;
                    return;
                }
            }
            result.IsEmpty = true;
        }

        /// <summary>
        /// Alignment targets are yielded first, then anchor targets, matching the order in which
        /// they are tested.
        /// </summary>
        public override IEnumerable<ElementDragDropSnapBase> GetUIElements() {
            foreach(ElementDragDropAlignSnap snap in AlignSnapRects) yield return snap;
            foreach(ElementDragDropAnchorSnap snap in AnchorSnapRects) yield return snap;
        }

        /// <summary>
        /// Exists only to carry values into AnchorLayoutHelper; none of its properties raise
        /// events.
        /// </summary>
        class FakeAnchorable : IAnchored {
            public AnchorAlignment AnchorAlignment { get; set; }
            public Rectangle AnchorBounds { get; set; }
            public IAnchored AnchorElement { get; set; }
            public int AnchorIndent { get; set; }
            public Point AnchorOffset { get; set; }
            public Rectangle Bounds { get; set; }
            public bool IsRightToLeft { get; set; }
        }
#pragma warning restore 618
    }
    public class ElementDragDropSnapResult : ElementDragDropResultBase {
        public ElementDragDropSnapType SnapType { get; internal set; }
        public TileItemContentAlignment Alignment { get; internal set; }

        public TileItemElement AnchorParent { get; internal set; }
        public AnchorAlignment AnchorAlignment { get; internal set; }
        /// <summary>
        /// Starts as None, so ApplyTo changes nothing unless UpdateResult picked a target.
        /// </summary>
        public ElementDragDropSnapResult() : base() {
            this.SnapType = ElementDragDropSnapType.None;
        }

        public override void ApplyTo(TileItemElement targetElement, TileItemElement prevStateElement) {
            switch(SnapType) {
                case ElementDragDropSnapType.None:
                    break;
                case ElementDragDropSnapType.SetAlignment:
                    // The location is cleared so the element sits exactly at the alignment, which
                    // is the state that IsAlignedOnly recognises.
                    targetElement.TextLocation = Point.Empty;
                    targetElement.TextAlignment = Alignment;
                    break;
                case ElementDragDropSnapType.SetAnchor:
                    targetElement.AnchorAlignment = AnchorAlignment;
                    // The offset is zeroed to match the zero-offset check in IsAnchoredOnly, so
                    // this side then counts as occupied.
                    targetElement.AnchorOffset = Point.Empty;
                    targetElement.AnchorElement = AnchorParent;
                    break;
                default:
                    break;
            }
        }
    }

    public class ElementDragDropAlignSnap : ElementDragDropSnapBase {
        public TileItemContentAlignment Alignment { get; set; }
    }

    public class ElementDragDropAnchorSnap : ElementDragDropSnapBase {
        public TileItemElement ParentElement { get; set; }
        public AnchorAlignment Alignment { get; set; }
    }
}
