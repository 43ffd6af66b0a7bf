/*
 * Shows a checked list of date periods in one or two columns, depending on whether its best size
 * fits within half the control. UpdateMultiColumn makes that choice on handle creation, resize and
 * look-and-feel change, then pushes ColumnWidth into the view info. The nested view info lays
 * items out in groups of three separated by gaps. MultiColumnChanged lets listeners react when the
 * layout flips.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.ViewInfo;
namespace DevExpress.XtraEditors.Filtering.Controls {
    [ToolboxItem(false)]
    public sealed class DatePeriodsList : CheckedListBoxControl {
        /// <summary>
        /// When true, MultiColumn always reads false and UpdateMultiColumn does nothing; null
        /// behaves as false.
        /// </summary>
        internal bool? ForceSingleColumnLayout;
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public override int ColumnWidth { 
            // Half the width inside the content padding, minus one pixel: width 300 with
            // horizontal padding 10 gives 144. It is 0 before the items or view info exist, and
            // the setter ignores assignments.
            get {
                if(ItemsCore == null || ViewInfo == null) {
                    return 0;
                }
                var padding = ViewInfo.GetContentPadding();
                return (Width - padding.Horizontal) / 2 - 1;
            } 
            set { }
        }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public override BorderStyles BorderStyle {
            // Two-column mode draws no border; assignments are ignored.
            get {
                if(!MultiColumn)
                    return BorderStyles.Default;
                return BorderStyles.NoBorder;
            }
            set { }
        }
        public sealed override bool MultiColumn {
            get => !ForceSingleColumnLayout.GetValueOrDefault() && base.MultiColumn;
            set => base.MultiColumn = value;
        }
        protected sealed override void OnMultiColumnChanged() {
            base.OnMultiColumnChanged();
            RaiseMultiColumnChanged();
        }
        static readonly object multiColumnChanged = new object();
        public event EventHandler MultiColumnChanged {
            add { Events.AddHandler(multiColumnChanged, value); }
            remove { Events.RemoveHandler(multiColumnChanged, value); }
        }
        void RaiseMultiColumnChanged() {
            var handler = Events[multiColumnChanged] as EventHandler;
            if(handler != null) handler(this, EventArgs.Empty);
        }
        /// <summary>
        /// Clicking an item always toggles its check box, and assignments are ignored.
        /// </summary>
        protected override bool CheckOnClickCore { get { return true; } set { } }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public void UpdateMultiColumn() {
            if(ItemCount == 0 || ForceSingleColumnLayout.GetValueOrDefault()) {
                return;
            }
            int itemHeight = ViewInfo.ItemHeight / 2;
            var padding = ViewInfo.GetContentPadding();
            var bestSize = CalcBestSize();
            // Two columns are used only when both conditions hold. Example with a scale of 1: best
            // size 100×180, item height 20, padding 4 each way and a 250×130 control. Width gives
            // 104 < 125, and height gives 90 + 10 + 4 = 104 < 128, so MultiColumn becomes true.
            MultiColumn = bestSize.Width + padding.Horizontal < Width / 2 && bestSize.Height / 2 + itemHeight + padding.Vertical < Height - ScaleInteger(2);
            // Hands the half-width column to the view info so the layout uses it.
            ViewInfo.ColumnWidth = ColumnWidth;
        }
        protected override void OnLookAndFeelChanged(object sender, EventArgs e) {
            base.OnLookAndFeelChanged(sender, e);
            UpdateMultiColumn();
        }
        protected override void OnHandleCreated(EventArgs e) {
            base.OnHandleCreated(e);
            UpdateMultiColumn();
            // Listeners are told about the initial layout here even when it stays single-column.
            if(!MultiColumn)
                RaiseMultiColumnChanged();
        }
        protected override void OnSizeChanged(EventArgs e) {
            // Runs before the base call, so base resize handling sees the column mode chosen for
            // the new size.
            UpdateMultiColumn();
            base.OnSizeChanged(e);
        }
        protected sealed override ViewInfo.BaseStyleControlViewInfo CreateViewInfo() {
            return new DatePeriodsListViewInfo(this);
        }

        private sealed class DatePeriodsListViewInfo : CheckedListBoxViewInfo {
            public DatePeriodsListViewInfo(DatePeriodsList listBox) : base(listBox) { }
            /// <summary>
            /// In two-column mode, integer division splits the items, so 6 items give 3 per column.
            /// </summary>
            protected override int CalcItemsPerColumnCount() {
                if(!OwnerControl.MultiColumn)
                    return ItemCount;

                return ItemCount / 2;
            }
            /// <summary>
            /// Each item is placed below the previous one's bottom. Before every third item except
            /// the first, a gap of half an item height is added. Example with item height 20: items
            /// 0–2 get tops 0, 20 and 40, and item 3 gets 70. Items with empty bounds are left out
            /// of itemsInfo.
            /// </summary>
            protected override void CalcItemsInfo() {
                if(IsDesignTimeAndEmpty || IsSingleColumn) {
                    base.CalcItemsInfo();
                    return;
                }
                itemsInfo.Clear();
                int gap = ItemHeight / 2;
                Rectangle bounds = Rectangle.Empty;
                for(int i = 0; i < ItemCount; i++) {
                    int calcTop = bounds.Bottom;
                    if(calcTop > 0 && (i % 3 == 0))
                        calcTop = calcTop + gap;
                    bounds = CalcItemBounds(i, calcTop);
                    if(!bounds.IsEmpty) {
                        itemsInfo.Add(i, CalcItemInfo(bounds, i));
                    }
                }
            }
            /// <summary>
            /// Base layout is used for design mode with no items and for run-time single-column
            /// mode; any other design-mode case uses the grouped layout.
            /// </summary>
            bool IsDesignTimeAndEmpty => OwnerControl.IsDesignMode && ItemCount == 0;
            bool IsSingleColumn => !OwnerControl.IsDesignMode && !OwnerControl.MultiColumn; 
        }
    }
}
