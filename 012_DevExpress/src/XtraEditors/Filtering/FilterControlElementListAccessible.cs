/*
 * Exposes a filter node to accessibility clients as an outline for group nodes or an outline item
 * otherwise. Its children are one accessible per shown element in display order, followed, for
 * qualifying non-empty groups, by a nested list accessible per child node. The list is built
 * lazily from the node's view items and rebuilt through RebuildChildren, which disposes the old
 * children before replacing them.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;

namespace DevExpress.XtraEditors.Filtering {
    [EditorBrowsable(EditorBrowsableState.Never)]
    public class FilterControlElementListAccessible : FilterControlNodeAccessibleBase {
        /// <summary>
        /// Child accessibles, null until first read through ChildrenList.
        /// </summary>
        List<FilterControlNodeAccessibleBase> childrenList;
        public FilterControlElementListAccessible(Node node) : base(node) { }
        protected override System.Windows.Forms.AccessibleRole GetRole() {
            if(Node is GroupNode)
                return System.Windows.Forms.AccessibleRole.Outline;
            return System.Windows.Forms.AccessibleRole.OutlineItem;
        }
        protected override DevExpress.Accessibility.ChildrenInfo GetChildrenInfo() {
            // Reading ChildrenList here performs the first build when needed.
            return new DevExpress.Accessibility.ChildrenInfo(DevExpress.Accessibility.ChildType.ManagedFragment, ChildrenList.Count);
        }

        /// <summary>
        /// True only for group nodes with exactly 3 elements under the visual criteria display
        /// style, or exactly 2 otherwise; only such groups list their child nodes.
        /// </summary>
        bool IsGroupType() {
            if(FilterControl?.IsVisualFilterCriteriaDisplayStyle() ?? false) {
                if(Node is GroupNode) {
                    return Node?.Elements?.Count==3;
                }
                return false;
            }
            if(Node is GroupNode) {
                return Node?.Elements?.Count==2;
            }
            return false;
        }

        bool IsNotEmptyGroup() {
            return IsGroupType() && (Node.GetChildren().Count > 0);
        }

        List<FilterControlNodeAccessibleBase> ChildrenList {
            get {
                if (childrenList == null) {
                    childrenList = CreateChildrenList();
                }
                return childrenList;
            }
        }

        internal void RebuildChildren() {
            OnChildrenCountChanged();
        }

        List<FilterControlNodeAccessibleBase> CreateChildrenList() {
            List<FilterControlNodeAccessibleBase> res = new List<FilterControlNodeAccessibleBase>();
            FilterControlLabelInfo flivi = FilterControl.Model[Node];
            if(flivi == null)
                return res;
            // In view order: spaces and non-element items are skipped, separator words and
            // aggregate operations get synthetic space elements holding their view position i, and
            // every other item is paired with the next node element, j counting those used. Items
            // beyond the node's element count get no accessible.
            if(flivi.ViewInfo is FilterElementsViewInfo) {
                FilterElementsViewInfo view = flivi.ViewInfo as FilterElementsViewInfo;
                int j = 0;
                for(int i = 0; i < view.Count; i++) {
                    var item = view[i] as FilterElementViewInfo;
                    if(item == null || item.ElementType == NodeElementType.SeparatorSpace)
                        continue;
                    if(item.ElementType == NodeElementType.SeparatorWord || item.ElementType == NodeElementType.AggregateOperation)
                        res.Add(new FilterControlElementAccessible(Node, new SpaceNodeEditableElement(Node, ElementType.SeparatorWord, item.TextElement.Text, i)));
                    else {
                        if(Node.Elements.Count > j)
                            res.Add(new FilterControlElementAccessible(Node, Node.Elements[j++]));
                    }
                }
            }
            else {
                // Without an elements view, one accessible per node element, in element order.
                foreach(var item in Node.Elements)
                    res.Add(new FilterControlElementAccessible(Node, item));
            }
            if(IsNotEmptyGroup()) {
                foreach(var item in Node.GetChildren())
                    res.Add(new FilterControlElementListAccessible(item));
            }
            return res;
        }
        /// <summary>
        /// Disposes both the children registered with the base and the previous list, then builds a
        /// fresh list and registers every entry, keeping the two in step.
        /// </summary>
        protected override void OnChildrenCountChanged() {
            base.OnChildrenCountChanged();
            var destination = Children;
            var childrenToDispose = destination.ToArray();
            foreach(var child in childrenToDispose)
                child.Dispose();
            destination.Clear();
            if(childrenList != null)
                foreach(var it in childrenList)
                    it.Dispose();
            childrenList = CreateChildrenList();
            foreach(var child in childrenList)
                destination.Add(child);
        }
        public override Rectangle ClientBounds {
            get {
                if(FilterControl == null)
                    return Rectangle.Empty;
                FilterControlLabelInfo flivi = FilterControl.Model[this.Node];
                if(flivi == null)
                    return Rectangle.Empty;
                // The bounds cover the node's whole label, from its client location and size.
                return new Rectangle(flivi.ClientLocation, flivi.ClientSize);
            }
        }
        protected override string GetName() {
            return Node?.Text;
        }
    }
}
