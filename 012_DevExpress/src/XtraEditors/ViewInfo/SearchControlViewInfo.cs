/*
 * Decides which editor buttons a search box shows from the item's default-buttons mode, its
 * auto-apply setting, whether search-by members exist and whether the edit value is empty.
 */
using DevExpress.Utils;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;
namespace DevExpress.XtraEditors.ViewInfo {
	public class SearchControlViewInfo : MRUEditViewInfo {
		public SearchControlViewInfo(RepositoryItem item) : base(item) {		
		}
		public new RepositoryItemSearchControl Item { get { return base.Item as RepositoryItemSearchControl; } }
		protected override bool CanDisplayButton(EditorButton btn) {
			switch(Item.ShowDefaultButtonsMode) {
				case ShowDefaultButtonsMode.Always:
					return base.CanDisplayButton(btn);
				case ShowDefaultButtonsMode.Default:
				case ShowDefaultButtonsMode.AutoChangeSearchToClear:
					// With auto-apply on, the search button shows only while the value is empty;
					// in every other case the checks below run.
					if(btn is SearchButton && Item.AllowAutoApply)
						return Item.IsNullOrEmpty(EditValue);
					break;
			}
			if(btn is SearchByButton)
				return Item.HasSearchByMembers;
			if(btn is ClearButton)
				return !Item.IsNullOrEmpty(EditValue);
			return base.CanDisplayButton(btn);
		}
	}
}
