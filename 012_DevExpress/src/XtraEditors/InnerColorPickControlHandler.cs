/*
 * Turns mouse and keyboard input on a color pick grid into hot-object changes and committed color
 * choices. A mouse press records hit info. The release then commits whatever lies under the
 * pointer, and leaving the control drops the record. Keys go first to the keyboard handler, which
 * moves the single hot mark among the automatic button, the color rows and the more-colors button.
 * Enter or Space then commits whatever is hot. Row and column lookups come from a navigation
 * helper that rebuilds each row from the view info's items on every query, ordered by X.
 */
namespace DevExpress.XtraEditors {
    using DevExpress.Utils;
    using DevExpress.Utils.Drawing;
    using System;
    using System.Collections.Generic;
    using System.Drawing;
    using System.Linq;
    using System.Windows.Forms;
    public class InnerColorPickControlHandler: IDisposable {
        InnerColorPickControl owner;
        InnerColorPickControlKeyboardHandler keyboardHandler;
        public InnerColorPickControlHandler(InnerColorPickControl owner) {
            this.owner = owner;
            this.mouseDownHitInfo = null;
            // CreateKeyboardHandler is virtual and is called from the constructor, so an override
            // runs before any derived constructor body has run.
            this.keyboardHandler = CreateKeyboardHandler(owner);
        }
        protected virtual InnerColorPickControlKeyboardHandler CreateKeyboardHandler(InnerColorPickControl owner) {
            return new InnerColorPickControlKeyboardHandler(owner);
        }
        public virtual void OnMouseDown(MouseEventArgs e) {
            // The stored hit info only marks that the press began inside this control; its
            // contents are never read on release.
            this.mouseDownHitInfo = this.CalcHitInfo(e.Location);
            this.Owner.GetViewInfo().UpdateState(e.Location);
        }
        public virtual void OnMouseUp(MouseEventArgs e) {
            this.Owner.GetViewInfo().UpdateState(e.Location);
            // A commit needs a press that started here. Resetting the field afterwards means one
            // press yields at most one commit.
            if(this.mouseDownHitInfo != null)
                CheckItemClick(e.Location); 
            this.mouseDownHitInfo = null;
        }
        public virtual void OnMouseMove(MouseEventArgs e) {
            Owner.GetViewInfo().CheckHotObject(e.Location);
        }
        public virtual void OnMouseEnter(EventArgs e) {
            Owner.GetViewInfo().CheckHotObject();
        }
        public virtual void OnMouseLeave(EventArgs e) {
            Owner.GetViewInfo().ResetHotObject();
            // Clearing here means a press, a leave, then a release after re-entering commits
            // nothing.
            this.mouseDownHitInfo = null;
        }
        protected InnerColorPickControlHitInfo CalcHitInfo(Point pt) {
            return Owner.GetViewInfo().CalcHitInfo(pt);
        }
        protected InnerColorPickControlKeyboardHandler KeyboardHandler {
            get {
                return this.keyboardHandler;
            }
        }
        public virtual void OnKeyDown(KeyEventArgs e) {
            // Navigation runs before the post check. Enter and Space are ignored by the keyboard
            // handler, so they commit the object that earlier arrow keys made hot.
            KeyboardHandler.OnKeyDown(e);
            if(IsPostKey(e))
                DoPostValue();
        }
        protected virtual bool IsPostKey(KeyEventArgs e) {
            if (e.KeyCode == Keys.Enter)
                return true;
            if (e.KeyCode == Keys.Space)
                return true;
            return false;
        }
        protected virtual void CheckItemClick(Point pt) {
            DoPostValue(this.CalcHitInfo(pt));
        }
        /// <summary>
        /// Commits by hot state rather than pointer position. A hot automatic button applies the
        /// automatic color and raises its click; otherwise a hot more button raises its click. The
        /// hot color item is checked independently of those branches.
        /// </summary>
        protected virtual void DoPostValue() {
            if(Owner.ViewInfo.AutomaticButtonState.HasFlag(ObjectState.Hot))
            {
                Owner.ApplyAutomaticColor();
                Owner.OnAutomaticButtonClick(EventArgs.Empty);
            }
            else if(Owner.ViewInfo.MoreButtonState.HasFlag(ObjectState.Hot))
                Owner.OnMoreButtonClick(EventArgs.Empty);
            ColorItemInfo chk = Owner.ViewInfo.GetHotColorItem();
            if(chk != null) {
                // RaiseColorChanging returns true when a handler cancels, so the selection is set
                // only when nobody cancels.
                if(!RaiseColorChanging(chk))
                Owner.DoSetSelectedColor(chk);
            }
        }
        /// <summary>
        /// The checks are separate ifs, but a hit test holds one value, so at most one branch runs
        /// per click.
        /// </summary>
        protected virtual void DoPostValue(InnerColorPickControlHitInfo hitInfo) {
            if(hitInfo.HitTest == InnerColorPickControlHitTest.MoreButton)
                Owner.OnMoreButtonClick(EventArgs.Empty);
            if(hitInfo.HitTest == InnerColorPickControlHitTest.ColorItem) {
                if(!RaiseColorChanging(hitInfo.ColorItem))
                Owner.DoSetSelectedColor(hitInfo.ColorItem);
            }
            if(hitInfo.HitTest == InnerColorPickControlHitTest.AutomaticButton)
            {
                Owner.ApplyAutomaticColor();
                Owner.OnAutomaticButtonClick(EventArgs.Empty);
            }
        }
        InnerColorPickControlHitInfo mouseDownHitInfo;
        /// <summary>
        /// The event args carry the current selected item and the candidate's ColorItem; the value
        /// returned by Owner.OnSelectedColorChanging is passed back as the cancel flag.
        /// </summary>
        protected bool RaiseColorChanging(ColorItemInfo itemInfo) {
            InnerColorPickControlSelectedColorChangingEventArgs e = 
                new InnerColorPickControlSelectedColorChangingEventArgs(Owner.SelectedColorItem, itemInfo.ColorItem);
            bool cancel = Owner.OnSelectedColorChanging(e);
            return cancel;
        }
        public InnerColorPickControl Owner { get { return owner; } }
        #region IDisposable Members
        public void Dispose() {
            Dispose(true);
        }
        /// <summary>
        /// This class holds no resources itself, so the base body is empty; overrides can release
        /// their own.
        /// </summary>
        protected virtual void Dispose(bool disposing) {
        }
        #endregion
    }
    /// <summary>
    /// Moves the hot mark in response to navigation keys. Each DoSet method resets all states
    /// before marking one object hot, so only the newly chosen object is left hot, and then
    /// invalidates the owner to repaint.
    /// </summary>
    public class InnerColorPickControlKeyboardHandler {
        InnerColorPickControl owner;
        InnerColorPickControlColorItemNavigationHelper navHelper;
        public InnerColorPickControlKeyboardHandler(InnerColorPickControl owner) {
            this.owner = owner;
            this.navHelper = new InnerColorPickControlColorItemNavigationHelper(Owner);
        }
        public virtual void OnKeyDown(KeyEventArgs e) {
            // Keys not listed, Enter and Space included, leave the hot mark unchanged.
            switch(e.KeyCode) {
                case Keys.Up:
                    DoMoveUp();
                    break;
                case Keys.Down:
                    DoMoveDown();
                    break;
                case Keys.Left:
                    DoMoveLeft();
                    break;
                case Keys.Right:
                    DoMoveRight();
                    break;
                case Keys.Home:
                    DoMoveHome();
                    break;
                case Keys.End:
                    DoMoveEnd();
                    break;
                case Keys.PageUp:
                    DoMovePageUp();
                    break;
                case Keys.PageDown:
                    DoMovePageDown();
                    break;
            }
        }
        /// <summary>
        /// Cases are tried in order. No hot object, a hot automatic button or a disabled automatic
        /// button all wrap to the more button. A hot more button jumps to the right-most item of
        /// the bottom row. A top-row item goes to the automatic button. Otherwise the move goes to
        /// the item directly above, and a null result leaves the hot mark where it was.
        /// </summary>
        public virtual void DoMoveUp()
        {
            if(!IsHotObjectInitialized || ViewInfo.AutomaticButtonState == ObjectState.Hot
                || ViewInfo.AutomaticButtonState == ObjectState.Disabled) 
            {
                DoSetMoreColorsButton();
                return;
            }
            if(this.ViewInfo.MoreButtonState == ObjectState.Hot)
            {
                ColorItemInfo newItem = navHelper.GetBottomItem();
                if(newItem != null) {
                    DoSetColorItem(newItem);
                    return;
                }
            }
            else if (this.navHelper.HotItemInTopRow())
            {
                DoSetAutomaticButton();
            }
            else {
                ColorItemInfo newItem = this.navHelper.MoveUp();
                if(newItem != null)
                    DoSetColorItem(newItem);
            }
        }
        /// <summary>
        /// This mirrors DoMoveUp. When the automatic button is hot, Down goes to the middle of row
        /// 1. Down on the bottom row goes to the more button. Otherwise the move picks the item
        /// below, or the right-most item of a shorter next row.
        /// </summary>
        public virtual void DoMoveDown() {
            if(!IsHotObjectInitialized || ViewInfo.MoreButtonState == ObjectState.Hot
                || ViewInfo.AutomaticButtonState == ObjectState.Disabled) {
                DoSetAutomaticButton();
                return;
            }
            if(this.ViewInfo.AutomaticButtonState == ObjectState.Hot) {
                ColorItemInfo newItem = this.navHelper.TopItem();
                if(newItem != null) {
                    DoSetColorItem(newItem);
                    return;
                }
            }
            else if(this.navHelper.HotItemInLastRow()) {
                DoSetMoreColorsButton();
            }
            else {
                ColorItemInfo newItem = this.navHelper.MoveDown();
                if(newItem != null)
                    DoSetColorItem(newItem);
            }            
        }
        /// <summary>
        /// When a button rather than a color item is hot, HasSelectedItem is false and nothing
        /// moves. The guard also ensures MoveLeft returns non-null before it reaches
        /// DoSetColorItem.
        /// </summary>
        public virtual void DoMoveLeft() {
            if(!IsHotObjectInitialized || ViewInfo.AutomaticButtonState == ObjectState.Disabled) {
                DoSetMoreColorsButton();
                return;
            }
            if(this.navHelper.HasSelectedItem()) {
                ColorItemInfo newItem = this.navHelper.MoveLeft();
                DoSetColorItem(newItem);
            }
        }
        public virtual void DoMoveRight() {
            if(!IsHotObjectInitialized || ViewInfo.AutomaticButtonState == ObjectState.Disabled) {
                DoSetAutomaticButton();
                return;
            }
            if(this.navHelper.HasSelectedItem()) {
                ColorItemInfo newItem = this.navHelper.MoveRight();
                DoSetColorItem(newItem);
            }
        }
        public virtual void DoMoveHome() {
            DoSetAutomaticButton();
        }
        public virtual void DoMoveEnd() {
            DoSetMoreColorsButton();
        }
        public void DoMovePageUp() {
            DoSetAutomaticButton();
        }
        public void DoMovePageDown() {
            DoSetMoreColorsButton();
        }
        protected virtual void DoSetAutomaticButton() {
            ViewInfo.ResetStates(true);
            ViewInfo.SetAutomaticButtonState(ObjectState.Hot);
            Owner.Invalidate();
        }
        protected virtual void DoSetMoreColorsButton() {
            ViewInfo.ResetStates(true);
            ViewInfo.SetMoreButtonState(ObjectState.Hot);
            Owner.Invalidate();
        }
        /// <summary>
        /// colorItem must not be null; callers check for null themselves or rely on
        /// HasSelectedItem.
        /// </summary>
        protected virtual void DoSetColorItem(ColorItemInfo colorItem) {
            ViewInfo.ResetStates(true);
            colorItem.SetState(ObjectState.Hot);            
            Owner.Invalidate();
        }
        public InnerColorPickControlViewInfo ViewInfo { get { return Owner.ViewInfo; } }
        protected bool IsHotObjectInitialized { get { return ViewInfo.IsHotObjectInitialized(); } }
        public InnerColorPickControl Owner { get { return owner; } }
    }
    public class InnerColorPickControlColorItemNavigationHelper {
        InnerColorPickControl owner;
        public InnerColorPickControlColorItemNavigationHelper(InnerColorPickControl owner) {
            this.owner = owner;
        }
        public ColorItemInfo TopItem() {
            var rowItems = GetRowItems(1);
            if(rowItems.Count == 0) return null; 
            // The middle index is integer division. Five items give index 2, the true center. Four
            // items also give index 2, the item just right of center. An empty row 1 yields null.
            return rowItems[rowItems.Count / 2];
        }
        public ColorItemInfo GetBottomItem() {
            var rowItems = this.GetBottomRowItems();
            if(rowItems == null || rowItems.Count == 0) return null;
            return rowItems[rowItems.Count - 1];
        }
        /// <summary>
        /// The match must be exact: if the row above has no item at the same X, null is returned
        /// and the caller leaves the hot mark in place.
        /// </summary>
        public ColorItemInfo MoveUp() {
            ColorItemInfo hotItem = this.Owner.ViewInfo.GetHotColorItem();
            if(hotItem == null) return null;
            foreach(ColorItemInfo item in this.Owner.ViewInfo.GetAllItems()) {
                if(item.Line == hotItem.Line - 1) {
                    if(item.Bounds.X == hotItem.Bounds.X)
                        return item;
                }
            }
            return null;
        }
        public ColorItemInfo MoveDown() {
            ColorItemInfo colorItem = this.Owner.ViewInfo.GetHotColorItem();
            if(colorItem == null) return null;
            var rowItems = GetRowItems(colorItem.Line + 1);
            // Falls back to the right-most item when the next row is shorter. For example, hot
            // X=100 with the next row at X 0, 20, 40 returns the item at 40. An empty next row
            // yields null.
            ColorItemInfo result = rowItems.FirstOrDefault(x => x.Bounds.X == colorItem.Bounds.X);
            if(result == null)
            {
                result = rowItems.LastOrDefault();
            }
            return result;
        }
        public bool HasSelectedItem() {
            return Owner.ViewInfo.GetHotColorItem() != null;
        }
        public bool HotItemInTopRow() {
            ColorItemInfo hotItem = Owner.ViewInfo.GetHotColorItem();
            if(hotItem == null) return false;
            return hotItem.Line == 1;
        }
        public bool HotItemInLastRow() {
            ColorItemInfo hotItem = Owner.ViewInfo.GetHotColorItem();
            if(hotItem == null) return false;
            return hotItem.Line == GetBottomLine();
        }
        public ColorItemInfo MoveLeft() {
            ColorItemInfo hotItem = this.Owner.ViewInfo.GetHotColorItem();
            if(hotItem == null) return null;
            var rowItems = GetRowItems(hotItem.Line);
            int itemIndex = rowItems.IndexOf(hotItem);

            // Wraps within the row. With four items, index 0 moves to index 3. A missing item
            // (IndexOf of -1) also takes the wrap branch.
            return itemIndex <= 0 ?
                rowItems[rowItems.Count - 1] :
                rowItems[itemIndex - 1];
        }
        public ColorItemInfo MoveRight() {
            ColorItemInfo hotItem = this.Owner.ViewInfo.GetHotColorItem();
            if(hotItem == null) return null;
            var rowItems = GetRowItems(hotItem.Line);
            int itemIndex = rowItems.IndexOf(hotItem);
            // Wraps from the last index back to index 0. An IndexOf of -1 also lands on index 0,
            // since -1 + 1 is 0.
            return itemIndex == rowItems.Count - 1 ?
                rowItems[0] : rowItems[itemIndex + 1];  
        }
        protected int GetBottomLine() {
            // Starts at -1 so an empty item set reports -1, which makes GetBottomRowItems return
            // null.
            int maxNumber = -1;
            foreach(ColorItemInfo item in this.Owner.ViewInfo.GetAllItems()) {
                if(item.Line > maxNumber) maxNumber = item.Line;
            }
            return maxNumber;
        }
        protected System.Collections.ObjectModel.ReadOnlyCollection<ColorItemInfo> GetBottomRowItems() {
            int line = this.GetBottomLine();
            if(line < 0) return null;
            return GetRowItems(line);
        }
        protected System.Collections.ObjectModel.ReadOnlyCollection<ColorItemInfo> GetRowItems(int line) {
            List<ColorItemInfo> result = new List<ColorItemInfo>();
            foreach(ColorItemInfo item in this.Owner.ViewInfo.GetAllItems()) {
                if(item.Line == line) result.Add(item);
            }
            // Sorting by X gives left-to-right order for index-based moves; List.Sort is unstable,
            // so items sharing an X keep no guaranteed order.
            result.Sort(new Comparison<ColorItemInfo>(delegate (ColorItemInfo x,ColorItemInfo y) {
                return x.Bounds.X.CompareTo(y.Bounds.X);
            }));
            return new System.Collections.ObjectModel.ReadOnlyCollection<ColorItemInfo>(result);
        }
        public InnerColorPickControl Owner { get { return owner; } }
    }
}
