/*
 * Exposes one editable element of a filter node to accessibility and UI Automation clients, giving
 * it a role, name, state, bounds and a default action that replays a mouse click on it. Nearly
 * every member first calls EnsureElementAlive, which re-finds a stale element (negative index)
 * from the filter control's root node through the path captured at construction. Bounds and clicks
 * both need the element's position among the node's view items, which GetRealIndex derives by
 * skipping separator and plain-text items. Elements with the ComboBox role also serve as an
 * expand/collapse provider.
 */
using DevExpress.UIAutomation;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Filtering {
    [EditorBrowsable(EditorBrowsableState.Never)]
    public class FilterControlElementAccessible : FilterControlNodeAccessibleBase, IExpandCollapseProvider {
        /// <summary>
        /// Route from the root node to this element, captured only while the element's index is
        /// valid; while null, EnsureElementAlive cannot re-find the element.
        /// </summary>
        ElementPath elementPath;
        public FilterControlElementAccessible(Node node, NodeEditableElement elem) : base(node) {
            this.Element = elem;
            // A path is recorded for any non-negative index, so the element can be found again
            // once it goes stale.
            if(Element != null && Element.Index >= 0)
                elementPath = ElementPath.BuildElementPath(node, Element.Index);
        }
        public NodeEditableElement Element { get; set; }
        public override object GetOwner() { return Element; }

        /// <summary>
        /// Returns false when the object is disposed, the element is null, or a stale element
        /// cannot be found again. Space elements and elements without a path count as alive even
        /// with a negative index. On success Node is replaced too, since the Model lookups
        /// elsewhere are keyed by the element's node.
        /// </summary>
        internal bool EnsureElementAlive() {
            if(IsDisposed || Element == null)
                return false;
            if(Element.Index < 0 && !IsDisposed && !(Element is SpaceNodeEditableElement) && elementPath != null) {
                NodeEditableElement element = elementPath.GetElementByRoot((GetOwnerControl() as DevExpress.XtraEditors.FilterControl).RootNode);
                if(element != null) {
                    Element = element;
                    this.Node = element.Node;
                    return true;
                }
                return false;
            }
            return true;
        }
        /// <summary>
        /// Parenthesis, operation and format-string elements are ComboBox, separator words are
        /// Text, and every other type, listed or not, is PushButton.
        /// </summary>
        protected override AccessibleRole GetRole() {
            if(!EnsureElementAlive())
                return AccessibleRole.None;
            switch(Element.ElementType) {
                case ElementType.AndOrOperation:
                case ElementType.CompareOperation:
                case ElementType.FormatString:
                case ElementType.LeftParent:
                case ElementType.RightParent:
                    return AccessibleRole.ComboBox;
                case ElementType.PropertyName:
                case ElementType.SeparatorDot:
                case ElementType.Value:
                    return AccessibleRole.PushButton;
                case ElementType.SeparatorWord:
                    return AccessibleRole.Text;
            }
            return AccessibleRole.PushButton;
        }
        /// <summary>
        /// Simulates a left click one pixel inside the element's bounds: it selects that label,
        /// makes the matching view item hot-tracked, then raises mouse-down and element-click in
        /// that order. Space elements have no click action.
        /// </summary>
        protected override void DoDefaultAction() {
            if(Element is SpaceNodeEditableElement) return;
            if(!EnsureElementAlive())
                return;
            int tempLocationX = ClientBounds.Left + 1;
            int tempLocationY = ClientBounds.Top + 1;
            FilterControl.SetActiveLabelInfo(tempLocationX, tempLocationY);
            FilterControlLabelInfo flivi = FilterControl.Model[Element.Node];
            if(flivi != null) {
                int realIndex = GetRealIndex(flivi, Element);
                // An element that cannot be mapped to a view item is not clicked.
                if(realIndex < 0)
                    return;
                FilterControl.HotTrackLabelInfoViewInfo.ActiveItem = flivi.ViewInfo[realIndex];
                FilterControl.SetMouseDown(new MouseEventArgs(MouseButtons.Left, 1, tempLocationX, tempLocationY, 0));
                FilterControl.OnElementClick(Element);
            }
        }

        /// <summary>
        /// Maps the element's Index, which counts only real elements, to a position among the
        /// node's view items; a Tag match returns early and running out of items gives -1. Example:
        /// Index 1 with items [a, ' ', b]: a uses index 0 (i 0, res 1), the space is skipped (res
        /// 2), and b matches or uses the last unit, giving 2.
        /// </summary>
        int GetRealIndex(FilterControlLabelInfo flivi, NodeEditableElement element) {
            int i = element.Index;
            int res = 0;
            while(i >= 0) {
                if(flivi.ViewInfo.Count <= res)
                    return -1;
                FilterLabelInfoTextViewInfo fitem = (FilterLabelInfoTextViewInfo)flivi.ViewInfo[res];
                if(fitem?.InfoText?.Tag == element)
                    return res;
                bool ignore = false;
                if(fitem is FilterElementViewInfo) {
                    FilterElementViewInfo vifei = fitem as FilterElementViewInfo;
                    ignore = (vifei.ElementType == NodeElementType.SeparatorSpace ||
                              vifei.ElementType == NodeElementType.SeparatorWord ||
                              vifei.ElementType == NodeElementType.SeparatorDot);
                }
                if(fitem.GetType() == typeof(FilterLabelInfoTextViewInfo))
                    ignore = true;
                // Skipped items undo the decrement below, so they consume no index.
                if((fitem.TextElement.Text == " ") || (ignore)) { i++; }
                res++;
                i--;
            }
            // The loop exits one step past the item that consumed the last unit.
            return res - 1;
        }

        /// <summary>
        /// Last bounds found, returned when the element no longer maps to a view item.
        /// </summary>
        Rectangle cachedClientBounds = Rectangle.Empty;
        public override Rectangle ClientBounds {
            get {
                if(!EnsureElementAlive())
                    return Rectangle.Empty;
                FilterControlLabelInfo flivi = FilterControl.Model[this.Element.Node];
                if(flivi == null) return Rectangle.Empty;
                // Space elements carry their view position directly because they are not counted
                // in the element index.
                int realIndex = (Element is SpaceNodeEditableElement) ? ((Element as SpaceNodeEditableElement).RealIndex) : GetRealIndex(flivi, Element);
                if(realIndex >= 0) {
                    var item = flivi.ViewInfo[realIndex];
                    var viewInfo = item as FilterLabelInfoTextViewInfo;
                    cachedClientBounds = viewInfo.ItemBounds;
                    return viewInfo.ItemBounds;
                }
                return cachedClientBounds;
            }
        }
        protected override string GetDefaultAction() {
            return GetName();
        }
        protected override AccessibleStates GetState() {
            if(!EnsureElementAlive())
                return AccessibleStates.None;
            // Value and dot-separator elements report only Default, with no focusable or
            // selectable flags.
            if(Element.ElementType == ElementType.Value || Element.ElementType == ElementType.SeparatorDot)
                return AccessibleStates.Default;
            AccessibleStates res = AccessibleStates.Focusable | AccessibleStates.Selectable;
            if(FilterControl.FocusInfo.Node == this.Node && Element.Index == FilterControl.FocusInfo.ElementIndex)
                res |= AccessibleStates.Focused;
            if(Element is SpaceNodeEditableElement)
                res |= AccessibleStates.ReadOnly;
            return res;
        }
        protected override object GetPatternProvider(AutomationPattern pattern) {
            // The expand/collapse pattern is offered only while the role is ComboBox.
            if(pattern == AutomationPattern.ExpandCollapse && GetRole() == AccessibleRole.ComboBox)
                return this;
            return base.GetPatternProvider(pattern);
        }
        void IExpandCollapseProvider.Expand() {
            DoDefaultAction();
        }
        void IExpandCollapseProvider.Collapse() {
            FilterControl.CloseDropDown();
        }
        /// <summary>
        /// Reports Expanded whenever the filter control has any active editor, not only one opened
        /// for this element.
        /// </summary>
        ExpandCollapseState IExpandCollapseProvider.ExpandCollapseState {
            get {
                if(FilterControl?.ActiveEditor == null)
                    return ExpandCollapseState.Collapsed;
                return ExpandCollapseState.Expanded;
            }
        }
        protected override string GetName() {
            if(!EnsureElementAlive())
                return "";
            switch(Element.Text) {
                case "@-": return "Remove";
                case "@+": return "Add";
            }
            return Element.Text;
        }
    }
}
