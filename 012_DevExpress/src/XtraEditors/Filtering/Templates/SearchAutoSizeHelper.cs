/*
 * Estimates the height a filter template needs and adjusts control margins and positions to fit.
 * GetBestHeight adds the main-control height that each subclass supplies, the search box height
 * when it is visible, the caller's vertical padding and, for button helpers, the taller of the
 * more/fewer buttons. Subclasses measure a tree, checked list or editor, using a fixed fallback
 * height until that control's handle exists, and read a preferred row count from the template's
 * FilterUIEditorContainerEdit parent. While measuring, some helpers also rewrite margins, and the
 * margins then counted are the rewritten ones.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using System.ComponentModel;
using System.Drawing;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Filtering.Controls;
using DevExpress.Utils.Filtering.Internal;

namespace DevExpress.XtraEditors.Filtering.Templates {
    [EditorBrowsable(EditorBrowsableState.Never)]
    [Browsable(false)]
    public abstract class SearchAutoSizeHelper {
        /// <summary>
        /// May be null (BaseEditAutoSizeHelper passes null), in which case the search box adds no
        /// height.
        /// </summary>
        private readonly SearchControl searchControl;
        /// <summary>
        /// Caps the automatic row count when the user has not set one, so a long list measures at
        /// most ten rows.
        /// </summary>
        protected const int MaxRowCount = 10;
        /// <summary>
        /// Width of the shared border line; the control below the search box overlaps it by this
        /// much, so the overlap is subtracted once from the height.
        /// </summary>
        protected const int BorderWidth = 1;

        public SearchAutoSizeHelper(SearchControl searchControl) {
            this.searchControl = searchControl;
        }
        public virtual int GetBestHeight(XtraUserControl template, int paddingVertical) {
            return CalcBestMainControlHeight(template) + CalcBestSearchHeight() + paddingVertical;
        }
        /// <summary>
        /// Returns 0 when there is no search box or it is hidden; otherwise its height plus
        /// vertical margins, less the one pixel it shares with the control placed below it.
        /// </summary>
        protected int CalcBestSearchHeight() {
            int result = 0;
            if (searchControl != null && searchControl.Visible) {
                result = CalcBestControlHeight(searchControl) - SearchAutoSizeHelper.BorderWidth;
            }
            return result;
        }
        internal static int CalcBestControlHeight(Control control) {
            return control.Height + control.Margin.Vertical;
        }
        internal static int CalcBestControlWidth(Control control) {
            return control.Width + control.Margin.Horizontal;
        }
        protected abstract int CalcBestMainControlHeight(XtraUserControl template);
        /// <summary>
        /// Three cases: with the search box visible, the control starts one pixel above the box's
        /// bottom so their borders share a line. An anchored TableLayoutPanel with a parent instead
        /// fills the parent inside the parent's margins. Otherwise the control moves up into the
        /// freed space and grows by the same amount, keeping its bottom edge; for a 24-pixel search
        /// box, Top drops by 23 and Height rises by 23.
        /// </summary>
        internal static void UpdatePartValuesPosition(Control control, SearchControl searchControl) {
            if (searchControl.Visible) {
                control.Top = searchControl.Bottom - SearchAutoSizeHelper.BorderWidth;
            } else if (control is TableLayoutPanel && control.Anchor != AnchorStyles.None && control.Parent != null) {
                control.Top = control.Parent.Margin.Top;
                control.Height = control.Parent.Height - control.Parent.Margin.Vertical;
            } else {
                control.Top -= searchControl.Height - SearchAutoSizeHelper.BorderWidth;
                control.Height += searchControl.Height - SearchAutoSizeHelper.BorderWidth;
            }
        }
    }
    [EditorBrowsableAttribute(EditorBrowsableState.Never)]
    [BrowsableAttribute(false)]
    public abstract class ButtonAutoSizeHelper : SearchAutoSizeHelper {
        private readonly SimpleButton moreButton;
        private readonly SimpleButton fewerButton;
        public ButtonAutoSizeHelper(SearchControl search, SimpleButton more, SimpleButton fewer) : base(search) {
            fewerButton = fewer;
            moreButton = more;
        }
        public override int GetBestHeight(XtraUserControl template, int paddingVertical) {
            return base.GetBestHeight(template, paddingVertical) + CalcBestButtonHeight();
        }
        /// <summary>
        /// Returns 0 when neither button has a handle, so DatesTreeAutoSizeHelper, which passes two
        /// null buttons, adds no button height.
        /// </summary>
        private int CalcBestButtonHeight() {
            int result = 0;
            if ((moreButton != null && moreButton.IsHandleCreated) || (fewerButton != null && fewerButton.IsHandleCreated))
                result = Math.Max(moreButton.Height + moreButton.Margin.Vertical, fewerButton.Height + fewerButton.Margin.Vertical);
            return result;
        }
        /// <summary>
        /// Buttons count as available only if the template sits in a FilterUIEditorContainerEdit
        /// whose EditValue is an ICollectionValueViewModel that can load more or fewer items; any
        /// other case returns false.
        /// </summary>
        protected bool CalcAreButtonsAvailable(XtraUserControl template) {
            FilterUIEditorContainerEdit parent = template.Parent as FilterUIEditorContainerEdit;
            if (parent != null) {
                ICollectionValueViewModel viewModel = parent.EditValue as ICollectionValueViewModel;
                if (viewModel != null)
                    return viewModel.IsLoadMoreAvailable || viewModel.IsLoadFewerAvailable;
            }
            return false;
        }
        /// <summary>
        /// Only the bottom margin is cleared, so the control ends flush where the absent buttons
        /// would have been.
        /// </summary>
        internal static void UpdateMarginLookupTemplateWithoutButtons(Control control) {
            Padding margin = control.Margin;
            control.Margin = new Padding(margin.Left, margin.Top, margin.Right, 0);
        }
    }
    [EditorBrowsableAttribute(EditorBrowsableState.Never)]
    [BrowsableAttribute(false)]
    public class BaseEditAutoSizeHelper : ButtonAutoSizeHelper {
        private readonly BaseEdit baseEdit;
        public BaseEditAutoSizeHelper(BaseEdit baseEdit, SimpleButton more, SimpleButton fewer) : base(null, more, fewer) {
            this.baseEdit = baseEdit;
        }
        /// <summary>
        /// Uses 20 until the editor's handle exists. The margin update runs before the margin is
        /// added, so a cleared bottom margin is already left out of the result.
        /// </summary>
        protected override int CalcBestMainControlHeight(XtraUserControl template) {
            int result = 20;
            if (baseEdit.IsHandleCreated) {
                result = CalcBaseEditHeight();
            }
            if (!CalcAreButtonsAvailable(template)) {
                UpdateIndents();
            }
            result += baseEdit.Margin.Vertical;
            return result;
        }
        protected virtual int CalcBaseEditHeight() {
            return baseEdit.CalcMinHeight();
        }
        protected virtual void UpdateIndents() {
            UpdateMarginLookupTemplateWithoutButtons(this.baseEdit);
        }
    }
    /// <summary>
    /// Height comes from tree rows plus border; this helper has no more/fewer buttons.
    /// </summary>
    [EditorBrowsableAttribute(EditorBrowsableState.Never)]
    [BrowsableAttribute(false)]
    public class TreeAutoSizeHelper : SearchAutoSizeHelper {
        private readonly FilterTreeControl tree;
        public TreeAutoSizeHelper(FilterTreeControl tree, SearchControl search) : base(search) {
            this.tree = tree;
        }
        protected override int CalcBestMainControlHeight(XtraUserControl template) {
            // Fallback height before the tree has a handle, scaled for DPI and touch mode.
            int result = ScaleUtils.ScaleContentWithTouchScale(20);
            if (tree.IsHandleCreated) {
                result = CalcTreeHeight(GetUserItemCount(template));
            }
            result += tree.Margin.Vertical;
            return result;
        }
        /// <summary>
        /// A user row count wins; otherwise the visible node count is used, capped at MaxRowCount
        /// and defaulting to 3 rows when nothing is visible. With ItemHeight 18: 25 visible nodes
        /// give min(180, 450) = 180, and no visible nodes give 54.
        /// </summary>
        protected int CalcTreeHeight(int userItemCount) {
            int itemsHeight;
            if (userItemCount > 0) {
                itemsHeight = this.tree.ItemHeight * userItemCount;
            } else {
                itemsHeight = Math.Min((tree.ItemHeight * MaxRowCount), tree.ItemHeight * (tree.VisibleNodeCount > 0 ? tree.VisibleNodeCount : 3));
            }
            // A temporary cache at the tree's DPI lets the border painter turn the rows' client
            // rectangle into outer bounds; the cache is disposed once the height is read.
            using (GraphicsCache cache = new GraphicsCache(null, tree.ScaleDPI)) {
                Rectangle bestRect = tree.BorderPainter.CalcBoundsByClientRectangle(new BorderObjectInfoArgs(cache, new Rectangle(0, 0, tree.Width, itemsHeight), null));
                return bestRect.Height;
            }
        }
        /// <summary>
        /// Returns 0 when the template is not inside a FilterUIEditorContainerEdit, which makes
        /// CalcTreeHeight fall back to the node count.
        /// </summary>
        protected int GetUserItemCount(XtraUserControl template) {
            FilterUIEditorContainerEdit parent = template.Parent as FilterUIEditorContainerEdit;
            if (parent != null) {
                return parent.Properties.DateTimeRangeOptions.ItemCount;
            }
            return 0;
        }
    }
    [EditorBrowsableAttribute(EditorBrowsableState.Never)]
    [BrowsableAttribute(false)]
    public class LookupAutoSizeHelper : ButtonAutoSizeHelper {
        private readonly CheckedListBoxControl list;
        public LookupAutoSizeHelper(CheckedListBoxControl list, SearchControl search, SimpleButton more, SimpleButton fewer) : base(search, more, fewer) {
            this.list = list;
        }
        /// <summary>
        /// The margin rules run in order: clearing the bottom margin when there are no buttons
        /// comes first, so the no-border rule that follows sees a zero bottom and sets it to 1
        /// instead of 3.
        /// </summary>
        protected override int CalcBestMainControlHeight(XtraUserControl template) {
            int result = 17;
            if (list.IsHandleCreated) {
                result = CalcListBoxHeight(GetUserItemCount(template));
            }
            if (!CalcAreButtonsAvailable(template)) {
                ButtonAutoSizeHelper.UpdateMarginLookupTemplateWithoutButtons(list);
            }
            if (list.BorderStyle == DevExpress.XtraEditors.Controls.BorderStyles.NoBorder) {
                UpdateMarginLookupTemplateNoBorder(list);
            }
            result += list.Margin.Vertical;
            return result;
        }
        protected int GetUserItemCount(XtraUserControl template) {
            FilterUIEditorContainerEdit parent = template.Parent as FilterUIEditorContainerEdit;
            if (parent != null) {
                return parent.Properties.LookupOptions.ItemCount;
            }
            return 0;
        }
        /// <summary>
        /// Rows are the user count, or the list's item count capped at MaxRowCount with at least
        /// one row, so an empty list still measures one row. Width is measured over at most the
        /// first 100 items, and the content padding is added on top of the bordered height.
        /// </summary>
        protected int CalcListBoxHeight(int userItemCount) {
            int itemsHeight;
            if (userItemCount > 0) {
                itemsHeight = this.list.ViewInfo.ItemHeight * userItemCount;
            } else {
                itemsHeight = Math.Min((list.ViewInfo.ItemHeight * MaxRowCount), list.ViewInfo.ItemHeight * (list.ItemCount > 0 ? list.ItemCount : 1));
            }
            int width = list.ViewInfo.CalcBestColumnWidth(Math.Min(100, list.ItemCount));
            // The null-conditional chain passes a null cache when the view info has no graphics
            // info.
            BorderObjectInfoArgs argsCalcRect = new BorderObjectInfoArgs(list.ViewInfo?.GInfo?.Cache, new Rectangle(0, 0, width, itemsHeight), null);
            Padding info = list.ViewInfo.GetContentPadding();

            return list.ViewInfo.BorderPainter.CalcBoundsByClientRectangle(argsCalcRect).Height + info.Vertical;
        }
        /// <summary>
        /// Sets left, top and right margins to the border width; the bottom becomes 1 if it was 0,
        /// otherwise 3.
        /// </summary>
        void UpdateMarginLookupTemplateNoBorder(Control control) {
            Padding margin = control.Margin;
            int bottom = margin.Bottom == 0 ? SearchAutoSizeHelper.BorderWidth : 3;
            control.Margin = new Padding(SearchAutoSizeHelper.BorderWidth, SearchAutoSizeHelper.BorderWidth, SearchAutoSizeHelper.BorderWidth, bottom);
        }
        /// <summary>
        /// Only borderless lists take the parent's colors; bordered lists keep their own
        /// appearance.
        /// </summary>
        public static void CheckParentBackColor(CheckedListBoxControl listBox) {
            if (listBox.BorderStyle == DevExpress.XtraEditors.Controls.BorderStyles.NoBorder) {
                ApplyParentBackColor(listBox, listBox.Parent);
            }
        }
        /// <summary>
        /// Walks up the parent chain to the first ancestor whose BackColor is not transparent and
        /// stops there; if none exists, nothing changes. The appearance is reset inside one
        /// BeginUpdate/EndUpdate pair before the colors are copied.
        /// </summary>
        static void ApplyParentBackColor(CheckedListBoxControl listBox, Control parent) {
            for (; parent != null; parent = parent.Parent) {
                if (parent.BackColor != Color.Transparent) {
                    listBox.Appearance.BeginUpdate();
                    listBox.Appearance.Reset();
                    listBox.BackColor = parent.BackColor;
                    // The fore color is copied only when the new back color would leave the text
                    // hard to read.
                    if (IsLowContrastColors(listBox.BackColor, listBox.ForeColor))
                        listBox.ForeColor = parent.ForeColor;
                    listBox.Appearance.EndUpdate();
                    break;
                }
            }
        }
        /// <summary>
        /// Compares only lightness: values such as 0.85 and 0.75 differ by 0.1, below the 0.2
        /// limit, so the pair counts as low contrast.
        /// </summary>
        static bool IsLowContrastColors(Color backColor, Color foreColor) {
            DevExpress.Utils.Colors.HueSatLight backColorHSL = DevExpress.Utils.Colors.ColorConverter.FromColor(backColor);
            DevExpress.Utils.Colors.HueSatLight foreColorHSL = DevExpress.Utils.Colors.ColorConverter.FromColor(foreColor);
            return Math.Abs(backColorHSL.Lightness - foreColorHSL.Lightness) < 0.2;
        }
    }
    [EditorBrowsableAttribute(EditorBrowsableState.Never)]
    [BrowsableAttribute(false)]
    public class DatesTreeAutoSizeHelper : ButtonAutoSizeHelper {
        private readonly CheckedListBoxControl list;
        /// <summary>
        /// Both buttons are passed as null, so the button height and button margin rules never
        /// apply here.
        /// </summary>
        public DatesTreeAutoSizeHelper(DatesFilterTreeControl list, SearchControl search) : base(search, null, null) {
            this.list = list;
        }
        protected override int CalcBestMainControlHeight(XtraUserControl template) {
            int result = 17;
            if (list.IsHandleCreated) {
                result = CalcListBoxHeight(GetUserItemCount(template));
            }
            if (list.BorderStyle == DevExpress.XtraEditors.Controls.BorderStyles.NoBorder) {
                UpdateMarginLookupTemplateNoBorder(list);
            }
            result += list.Margin.Vertical;
            return result;
        }
        protected int GetUserItemCount(XtraUserControl template) {
            FilterUIEditorContainerEdit parent = template.Parent as FilterUIEditorContainerEdit;
            if (parent != null) {
                return parent.Properties.DateTimeRangeOptions.ItemCount;
            }
            return 0;
        }
        protected int CalcListBoxHeight(int userItemCount) {
            int itemsHeight;
            if (userItemCount > 0) {
                itemsHeight = this.list.ViewInfo.ItemHeight * userItemCount;
            } else {
                itemsHeight = Math.Min((list.ViewInfo.ItemHeight * MaxRowCount), list.ViewInfo.ItemHeight * (list.ItemCount > 0 ? list.ItemCount : 1));
            }
            // Unlike the lookup list, width is the view info's stored best column width and no
            // content padding is added.
            return list.ViewInfo.BorderPainter.CalcBoundsByClientRectangle(new BorderObjectInfoArgs(list.ViewInfo?.GInfo?.Cache, new Rectangle(0, 0, list.ViewInfo.BestColumnWidth, itemsHeight), null)).Height;
        }
        void UpdateMarginLookupTemplateNoBorder(Control control) {
            Padding margin = control.Margin;
            int bottom = margin.Bottom == 0 ? SearchAutoSizeHelper.BorderWidth : 3;
            control.Margin = new Padding(SearchAutoSizeHelper.BorderWidth, SearchAutoSizeHelper.BorderWidth, SearchAutoSizeHelper.BorderWidth, bottom);
        }
    }
    [EditorBrowsableAttribute(EditorBrowsableState.Never)]
    [BrowsableAttribute(false)]
    public class TokenAutoSizeHelper : BaseEditAutoSizeHelper {
        private readonly LabelControl label;
        public TokenAutoSizeHelper(TokenEdit token, LabelControl label, SimpleButton more, SimpleButton fewer) : base(token, more, fewer) {
            this.label = label;
        }
        /// <summary>
        /// Sealed so the token editor and its label always lose their bottom margins together when
        /// no buttons are available.
        /// </summary>
        protected sealed override void UpdateIndents() {
            base.UpdateIndents();
            UpdateMarginLookupTemplateWithoutButtons(this.label);
        }
    }
    [EditorBrowsableAttribute(EditorBrowsableState.Never)]
    [BrowsableAttribute(false)]
    public class DropDownAutoSizeHelper : BaseEditAutoSizeHelper {
        /// <summary>
        /// Adds no behavior; the checked combo box is measured exactly like any other BaseEdit.
        /// </summary>
        public DropDownAutoSizeHelper(CheckedComboBoxEdit dropDown, SimpleButton more, SimpleButton fewer) : base(dropDown, more, fewer) { }
    }
}
