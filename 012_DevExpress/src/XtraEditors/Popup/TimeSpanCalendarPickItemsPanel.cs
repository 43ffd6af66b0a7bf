/*
 * Holds the picker column for time-span values and its helpers: each item info carries the step of
 * its column's provider, and the calculator passes indexes through unchanged.
 */
using DevExpress.XtraEditors.Popups;

namespace DevExpress.XtraEditors.Popup {
    public class TimeSpanCalendarPickItemsPanel : CalendarPickItemsPanel {
        /// <summary>
        /// Kept so that CreateItemInfo can read the provider's Increment.
        /// </summary>
        IItemsProvider provider;

        public TimeSpanCalendarPickItemsPanel(PickItemsContainer container, IItemsProvider provider) : base(container, provider) {
            this.provider = provider;
        }
        public TimeSpanCalendarPickItemsPanel(PickItemsContainer container, IItemsProvider provider, int index) : base(container, provider, index) {
            this.provider = provider;
        }
        PickItemsPanelCalculator calculator;
        /// <summary>
        /// Built on first access and reused after that; it comes from the overridden factory below,
        /// so it is a TimeSpanPickItemsPanelCalculator.
        /// </summary>
        public PickItemsPanelCalculator Calculator {
            get {
                if (calculator == null)
                    calculator = CreatePickItemsPanelCalculator();
                return calculator;
            }
        }

        protected override PickItemsPanelCalculator CreatePickItemsPanelCalculator() {
            return new TimeSpanPickItemsPanelCalculator(this);
        }

        public new int SelectedItemRealIndex {
            get {
                return base.SelectedItemRealIndex;
            }
        }
        protected override PickItemInfo CreateItemInfo() {
            // The provider is cast to TimeSpanElementsItemsProvider, so this panel needs that
            // provider type; its Increment is copied onto every new item.
            return new TimeSpanPickItemInfo(this) { Increment = ((TimeSpanElementsItemsProvider)provider).Increment };
        }
    }

    public class TimeSpanPickItemInfo : PickItemInfo {
        public TimeSpanPickItemInfo(PickItemsPanel panel) : base(panel) { }
        public int Increment { get; internal set; }
    }
    public class TimeSpanPickItemsPanelCalculator : PickItemsPanelCalculator {
        public TimeSpanPickItemsPanelCalculator(PickItemsPanel panel) : base(panel) { }

        /// <summary>
        /// Returns the index as given, with no clamping or wrapping applied here.
        /// </summary>
        public override int CheckIndex(int index) {
            return index;
        }
    }
}
