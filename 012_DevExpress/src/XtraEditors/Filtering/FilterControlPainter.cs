/*
 * Paints the filter control: the model first computes label sizes, then each node's label is
 * drawn, followed by its children and the tree lines that connect them. After the nodes, Draw
 * refreshes focus, hot-tracking, the editor position and scroll state on the owner, then paints
 * the focus rectangle, border and scroll corner on top. Actions queued in the owner's doAfterPaint
 * list run at the end of each paint and are then cleared. Tree lines and the focus rectangle are
 * skipped in the visual criteria display style, and right-to-left layout mirrors the line
 * positions.
 */
using System;
using System.Drawing;
using System.Collections.Generic;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.Drawing;

namespace DevExpress.XtraEditors.Filtering {
    public class FilterControlPainter : BaseControlPainter {
        readonly FilterControl owner;
        public FilterControlPainter(FilterControl owner) {
            this.owner = owner;
        }
        bool IsRightToLeft {
            get { return Owner.FilterViewInfo.RightToLeft; }
        }
        public FilterControl Owner {
            get { return owner; }
        }
        protected WinFilterTreeNodeModel Model {
            get { return Owner.Model; }
        }
        public override void Draw(ControlGraphicsInfoArgs info) {
            // Runs before any node is drawn, so the label sizes are in place when painting starts.
            Owner.Model.CalcSizes(info);
            DrawNode(Owner.RootNode, info);
            Owner.EnsureDelayedFocusAfterRebuild();
            Owner.UpdateHotTrackItem();
            Owner.RefreshEditorPosition();
            Owner.InvalidateScrollBarPosition();
            Owner.InvalidateHorzScroll();
            DrawFocusRectangle(info);
            DrawBorder(info, owner.FilterViewInfo);
            DrawScrollSquareRectangle(owner.ScrollSquareRectangle, info);
            // Queued actions run after everything is drawn, and the list is cleared, so each
            // action fires on one paint only.
            foreach(Action action in owner.doAfterPaint) {
                action();
            }
            owner.doAfterPaint.Clear();
        }
        protected void DrawBorder(ControlGraphicsInfoArgs info, FilterControlViewInfo viewInfo) {
            BorderPainter painter = DevExpress.Utils.Drawing.BorderHelper.GetPainter(owner.BorderStyle, owner.LookAndFeel);
            painter.DrawObject(new BorderObjectInfoArgs(info.Cache, viewInfo.PaintAppearance, viewInfo.Bounds, viewInfo.State));
        }
        protected void DrawNode(Node node, ControlGraphicsInfoArgs info) {
            DrawNodeLabel(node, info);
            DrawNodeChildren(node, info);
        }
        protected void DrawNodeChildren(Node node, ControlGraphicsInfoArgs info) {
            if(node == null) return;
            foreach(Node child in node.GetChildren())
                DrawNode(child, info);
            // Lines are drawn after the children have been painted.
            if(!Owner.IsVisualFilterCriteriaDisplayStyle())
                DrawTreeLines(node, info);
        }
        protected virtual void DrawNodeLabel(Node node, ControlGraphicsInfoArgs info) {
            FilterControlLabelInfo label = Model[node];
            if(label == null) return;
            label.Paint(info);
        }
        protected virtual void DrawTreeLines(Node node, ControlGraphicsInfoArgs info) {
            IList<DevExpress.Data.Filtering.Helpers.INode> children = node.GetChildren();
            if(children.Count == 0) return;
            FilterControlLabelInfo label = Model[node];
            // The width of the node's first view info item, its operator text, sets where the
            // vertical line goes.
            int operatorWidth = ((FilterLabelInfoTextViewInfo)label.ViewInfo[0]).ItemBounds.Width;
            // Example: an operator 40 wide and a LevelIndent of 30 give min(20, 15) = 15, so in
            // left-to-right layout the line sits at ContentLocation.X + 15, and in right-to-left
            // layout at ContentLocation.X + 70.
            int indentWidth = Math.Min(operatorWidth / 2, Owner.LevelIndent / 2);
            int left = label.ContentLocation.X + indentWidth + (IsRightToLeft ? operatorWidth + indentWidth : 0);
            int top = label.NodeBounds.Bottom;
            int height = 0;
            if(children.Count > 0)
                height = Model[(Node)children[children.Count - 1]].ContentBounds.Top + Owner.FilterViewInfo.SingleLineHeight / 2 - top;
            info.Cache.FillRectangle(Owner.FilterViewInfo.LineBrush, new Rectangle(left, top, 1, height));
            foreach(Node child in children) {
                FilterControlLabelInfo childLabel = Model[child];
                top = childLabel.ContentBounds.Top + Owner.FilterViewInfo.SingleLineHeight / 2;
                int width = childLabel.Left - left;
                if(IsRightToLeft)
                    width = left - childLabel.ContentLocation.X - childLabel.ContentBounds.Width;
                info.Cache.FillRectangle(Owner.FilterViewInfo.LineBrush, new Rectangle(left - (IsRightToLeft ? width : 0), top, width, 1));
            }
        }
        public virtual void DrawFocusRectangle(ControlGraphicsInfoArgs info) {
            if(Owner.ActiveEditor != null ||
                Owner.IsVisualFilterCriteriaDisplayStyle() || Owner.ReadOnly)
                return;
            if(Owner.ShowEditors) {
                if (Owner.FocusedItemType == ElementType.LogicalOperatorOrButton ||
                    Owner.FocusedItemType == ElementType.BetweenOperatorStaticLabel)
                    return;
            }
            if(Owner.FocusedItem != null) {
                Rectangle rect = Owner.FocusedItem.ItemBounds;
                // Grows the rectangle by 2 on each side and 3 above and below, then trims one
                // pixel of width, for a net gain of 3 in width and 6 in height.
                rect.Inflate(2, 3);
                rect.Width--;
                // A Control-coloured rectangle when the control lacks focus becomes
                // WindowText-coloured once it is focused.
                Color foreColor = Owner.FilterViewInfo.GetSystemColor(SystemColors.Control);
                if(Owner.Focused)
                    foreColor = Owner.FilterViewInfo.GetSystemColor(SystemColors.WindowText);
                info.Cache.DrawFocusRectangle(rect, foreColor, Color.Empty);
            }
        }
        public virtual void DrawScrollSquareRectangle(Rectangle rect, ControlGraphicsInfoArgs info) {
            if(rect.IsEmpty) return;
            info.ViewInfo.PaintAppearance.FillRectangle(info.Cache, rect);
        }
    }
}
