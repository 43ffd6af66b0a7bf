/*
 * Exposes the buttons of a navigator bound to data and links them to the CurrencyManager its owner
 * provides. The manager is not stored. Each read asks the owner again, and gives null unless the
 * owner implements IDataNavigatorOwner. List and BindingList derive from it, so they are null in
 * that case too. Button objects live in the collection that the CreateNavigatorButtonCollection
 * override builds. Each named button property looks its button up by NavigatorButtonType.
 * PageRecordCount sets how far the page buttons move.
 */
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;
using System.Collections;

namespace DevExpress.XtraEditors {
    /// <summary>
    /// ExpandableObjectConverter lets a property grid expand this object to show the nested button
    /// properties.
    /// </summary>
    [TypeConverter("System.ComponentModel.ExpandableObjectConverter, System")]
    public class DataNavigatorButtons : NavigatorButtonsBase {
        /// <summary>
        /// Defaults to 10. The setter never stores a value below 2.
        /// </summary>
        private int pageRecordCount = 10;
        public DataNavigatorButtons(INavigatorOwner owner)
            : base(owner) {
        }
        /// <summary>
        /// Passes this object into the collection, so every helper it creates refers back to these
        /// buttons.
        /// </summary>
        protected override NavigatorButtonCollectionBase CreateNavigatorButtonCollection() {
            return new DataNavigatorButtonCollection(this);
        }
        [Browsable(false)]
        public CurrencyManager CurrencyManager {
            // Nothing is cached, so a manager replaced on the owner is picked up on the next read.
            get {
                if(Owner is IDataNavigatorOwner)
                    return ((IDataNavigatorOwner)Owner).CurrencyManager;
                return null;
            }
        }
        /// <summary>
        /// Null when there is no manager, or when its list lacks IBindingList, as with a plain
        /// array. The CurrencyManager getter runs up to three times here, querying the owner each
        /// time.
        /// </summary>
        protected internal IBindingList BindingList {
            get { return CurrencyManager != null && CurrencyManager.List is IBindingList ? CurrencyManager.List as IBindingList : null; }
        }
        /// <summary>
        /// Any IList the manager holds, with no IBindingList requirement.
        /// </summary>
        protected internal IList List {
            get { return CurrencyManager != null ? CurrencyManager.List : null; }
        }
        /// <summary>
        /// Only recomputes button state through UpdateButtonsState. A new manager needs no storing
        /// because the getter reads it from the owner each time.
        /// </summary>
        public void CurrencyManagerChanged() {
            UpdateButtonsState();
        }
        #region Properties
        [Description("Gets or sets the number of records by which the current position moves when a user presses the Previous Page or Next Page button.")]
        public override int PageRecordCount {
            get { return pageRecordCount; }
            set {
                // Values of 1 or less are silently ignored, with no exception. Setting 0, 1 or -5
                // keeps the previous value, while setting 2 stores 2.
                if(value <= 1) return;
                pageRecordCount = value;
            }
        }
        #region First
        /// <summary>
        /// Follows the designer's ShouldSerialize&lt;Property&gt; convention. The button's own
        /// ShouldSerialize flag decides whether First is written to designer code.
        /// </summary>
        bool ShouldSerializeFirst() { return First.ShouldSerialize; }
        /// <summary>
        /// Content visibility makes the designer serialize the button's inner properties, since the
        /// property has no setter to assign a new button.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content), Description("The button that moves the current position to the first record in the data source.")]
        public NavigatorButton First { get { return ButtonByButtonType(NavigatorButtonType.First); } }
        #endregion
        #region PrevPage
        bool ShouldSerializePrevPage() { return PrevPage.ShouldSerialize; }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content), Description("The button that moves the current position to the previous page.")]
        public NavigatorButton PrevPage { get { return ButtonByButtonType(NavigatorButtonType.PrevPage); } }
        #endregion
        #region Prev
        bool ShouldSerializePrev() { return Prev.ShouldSerialize; }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content), Description("The button that moves the current position to the previous record.")]
        public NavigatorButton Prev { get { return ButtonByButtonType(NavigatorButtonType.Prev); } }
        #endregion
        #region Next
        bool ShouldSerializeNext() { return Next.ShouldSerialize; }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content), Description("The button that moves the current position to the next record.")]
        public NavigatorButton Next { get { return ButtonByButtonType(NavigatorButtonType.Next); } }
        #endregion
        #region NextPage
        bool ShouldSerializeNextPage() { return NextPage.ShouldSerialize; }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content), Description("The button that moves the current position to the next page.")]
        public NavigatorButton NextPage { get { return ButtonByButtonType(NavigatorButtonType.NextPage); } }
        #endregion
        #region Last
        bool ShouldSerializeLast() { return Last.ShouldSerialize; }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content), Description("The button that moves the current position to the last record in the data source.")]
        public NavigatorButton Last { get { return ButtonByButtonType(NavigatorButtonType.Last); } }
        #endregion
        #region Append
        /// <summary>
        /// Same lookup-and-serialize pattern as the navigation buttons, keyed by
        /// NavigatorButtonType.Append.
        /// </summary>
        bool ShouldSerializeAppend() { return Append.ShouldSerialize; }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content), Description("The button used to insert a new record.")]
        public NavigatorButton Append { get { return ButtonByButtonType(NavigatorButtonType.Append); } }
        #endregion
        #region Remove
        bool ShouldSerializeRemove() { return Remove.ShouldSerialize; }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content), Description("The button used to delete the current record.")]
        public NavigatorButton Remove { get { return ButtonByButtonType(NavigatorButtonType.Remove); } }
        #endregion
        #region EndEdit
        bool ShouldSerializeEndEdit() { return EndEdit.ShouldSerialize; }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content), Description("The button used to post modifications to the data source.")]
        public NavigatorButton EndEdit { get { return ButtonByButtonType(NavigatorButtonType.EndEdit); } }
        #endregion
        #region CancelEdit
        /// <summary>
        /// CancelEdit is the last button that the collection creates.
        /// </summary>
        bool ShouldSerializeCancelEdit() { return CancelEdit.ShouldSerialize; }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content), Description("The button used to cancel modifications to the current record.")]
        public NavigatorButton CancelEdit { get { return ButtonByButtonType(NavigatorButtonType.CancelEdit); } }
        #endregion
        #endregion
    }
}
