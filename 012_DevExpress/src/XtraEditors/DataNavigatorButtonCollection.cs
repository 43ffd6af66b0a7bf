/*
 * Fills a data navigator's button collection with ten helpers: first, previous page, previous,
 * next, next page, last, add, remove, end edit and cancel edit. Each helper is built around the
 * same buttons object that the collection was constructed with.
 */
namespace DevExpress.XtraEditors {
    #region DataNavigatorButtonCollection
    public class DataNavigatorButtonCollection : NavigatorButtonCollectionBase {
        public DataNavigatorButtonCollection(NavigatorButtonsBase buttons)
            : base(buttons) {
        }
        /// <summary>
        /// Each AddButton call adds one helper per button kind. All ten receive the same buttons
        /// argument, so every helper works against the one owning buttons object.
        /// </summary>
        protected override void CreateButtons(NavigatorButtonsBase buttons) {
            AddButton(new XtraEditors.NavigatorButtons.DataNavigatorFirstButtonHelper(buttons));
            AddButton(new XtraEditors.NavigatorButtons.DataNavigatorPrevPageButtonHelper(buttons));
            AddButton(new XtraEditors.NavigatorButtons.DataNavigatorPrevButtonHelper(buttons));
            AddButton(new XtraEditors.NavigatorButtons.DataNavigatorNextButtonHelper(buttons));
            AddButton(new XtraEditors.NavigatorButtons.DataNavigatorNextPageButtonHelper(buttons));
            AddButton(new XtraEditors.NavigatorButtons.DataNavigatorLastButtonHelper(buttons));
            AddButton(new XtraEditors.NavigatorButtons.DataNavigatorAddButtonHelper(buttons));
            AddButton(new XtraEditors.NavigatorButtons.DataNavigatorRemoveButtonHelper(buttons));
            AddButton(new XtraEditors.NavigatorButtons.DataNavigatorEndEditButtonHelper(buttons));
            AddButton(new XtraEditors.NavigatorButtons.DataNavigatorCancelEditButtonHelper(buttons));
        }
    }
    #endregion
}
