/*
 * A tile view in which every item counts as medium. It plugs in the adaptive layout calculator and
 * adaptive drop info, and during a drag it sets InsertAfter by comparing the items' positions in
 * one flat order across all groups.
 */
namespace DevExpress.XtraEditors {
    public class TileControlAdaptiveViewInfo : TileControlViewInfo {
        public TileControlAdaptiveViewInfo(ITileControl control) : base(control) { }
       
        public override bool IsLargeItem(TileItem item) {
            return false;
        }
        public override bool IsSmallItem(TileItem item) {
            return false;
        }
        public override bool IsMediumItem(TileItem item) {
            return true;
        }

        protected internal override TileControlLayoutCalculator GetNewLayoutCalculator(TileControlViewInfo viewInfo) {
            return new TileControlAdaptiveCalculator(viewInfo);
        }

        protected override TileControlDropItemInfo CreateDropItemInfo() {
            return new TileControlAdaptiveDropItemInfo();
        }

        protected internal override TileControlDropItemInfo GetDropItemInfo(TileControlDropInfo dropInfo) {
            // InsertAfter is true when the dragged item comes earlier than the target, i.e. it
            // moves forward, or when there is no target item.
            TileControlAdaptiveDropItemInfo dropItemInfo = base.GetDropItemInfo(dropInfo) as TileControlAdaptiveDropItemInfo;
            if (dropItemInfo != null) {
                if (dropInfo.ItemInfo != null && dropInfo.DragItem != null) {
                    int indexTo = GetGlobalItemIndex(dropInfo.ItemInfo);
                    int indexFrom = GetGlobalItemIndex(dropInfo.DragItem);
                    dropItemInfo.InsertAfter = indexFrom < indexTo;
                }
                if (dropInfo.ItemInfo == null) {
                    dropItemInfo.InsertAfter = true;
                }
            }
            return dropItemInfo;
        }
        
        /// <summary>
        /// Flat index across groups in order. Example: groups of 3 and 2 items, with the second
        /// item of the second group, gives 4. If the item is not found, the result is the last
        /// index, or −1 when there are no items.
        /// </summary>
        private int GetGlobalItemIndex(TileItemViewInfo itemInfo) {
            int result = -1;
            foreach (var groupInfo in Groups) {
                foreach (var item in groupInfo.Items) {
                    result++;
                    if (item == itemInfo)
                        return result;
                }
            }
            return result;
        }
    }

    public class TileControlAdaptiveDropItemInfo : TileControlDropItemInfo {
        public bool InsertAfter { get; set; }
    }
}
