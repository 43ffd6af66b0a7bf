/*
 * Renders the placeholder list as a skinned list box whose primary column draws each entry's text
 * inside a clickable token, and turns clicks on those tokens into a PlaceholderClick event. The
 * view info keeps a single active token rectangle and its hot or pressed state. The handler
 * updates that pair from mouse moves, presses, releases and leaves, and each cell info compares
 * its own token rectangle with it to choose the state to paint. The painter recomputes every cell
 * before drawing it and picks a different skin element for quantifier placeholders. A click is
 * raised when a press and its release both land on the active token, or on a double-click
 * elsewhere in a row.
 */
namespace DevExpress.XtraEditors.Mask.Design
{
    using DevExpress.Data;
    using DevExpress.Data.Mask.MaskManager.ManagerInfo;
    using DevExpress.Skins;
    using DevExpress.Utils;
    using DevExpress.Utils.Controls;
    using DevExpress.Utils.Drawing;
    using DevExpress.XtraEditors.Popup;
    using System;
    using System.ComponentModel;
    using System.Diagnostics.CodeAnalysis;
    using System.Drawing;
    using System.Windows.Forms;

    public partial class CustomMaskSpecifiersEditor
    {
        /// <summary>
        /// A list that never takes focus and handles mouse input itself, so hovering and clicking a
        /// token only change token state and raise PlaceholderClick.
        /// </summary>
        [ToolboxItem(false)]
        internal class PlaceholdersListBox : MaskSettingsForm.MaskSpecifiersListBoxBase
        {
            /// <summary>
            /// Key for this event's entry in the component's Events list; it is static, so every
            /// instance stores its handlers under the same key.
            /// </summary>
            static readonly object placeholderClick = new object();

            public PlaceholdersListBox()
            {
                // Clicking the list does not give it keyboard focus, and TabStop is cleared to
                // match.
                SetStyle(ControlStyles.Selectable, false);
                SetStyle(ControlStyles.UserMouse, true);
                TabStop = false;
            }

            /// <summary>
            /// The base list calls these factories, so the custom view info, handler and painter
            /// below replace the stock ones.
            /// </summary>
            protected override MultiColumnListBoxViewInfo CreateViewInfo() => new PlaceholdersListBoxViewInfo(this);
            protected override MultiColumnListBoxHandler CreateHandler() => new PlaceholdersListBoxHandler(this);
            protected override PopupBaseSizeableFormPainter CreatePainter() => new PlaceholdersListBoxPainter();

            public event EventHandler<PlaceholderClickEventArgs> PlaceholderClick
            {
                add { this.Events.AddHandler(placeholderClick, value); }
                remove { this.Events.RemoveHandler(placeholderClick, value); }
            }

            /// <summary>
            /// Invokes the handlers stored under the shared key; with no subscribers it does
            /// nothing.
            /// </summary>
            void RaisePlaceholderClick(PlaceholderClickEventArgs e)
            {
                (this.Events[placeholderClick] as EventHandler<PlaceholderClickEventArgs>)?.Invoke(this, e);
            }

            internal sealed class PlaceholdersListBoxViewInfo : MultiColumnListBoxViewInfo
            {
                /// <summary>
                /// Rectangle of the token under the mouse, or empty when none is active. Only one
                /// token is active at a time.
                /// </summary>
                Rectangle activeTokenBound;
                ObjectState activeTokenState;

                public PlaceholdersListBoxViewInfo(PlaceholdersListBox owner) : base(owner) { }

                /// <summary>
                /// Compares by value, so recomputing the same rectangle on every mouse move causes
                /// no repaint.
                /// </summary>
                public Rectangle ActiveTokenBounds
                {
                    get { return activeTokenBound; }
                    set
                    {
                        if(value == activeTokenBound)
                            return;

                        // The old rectangle is kept so both the token losing its highlight and the
                        // token gaining it are invalidated. Empty rectangles are skipped because
                        // nothing was drawn there.
                        var bounds = activeTokenBound;
                        activeTokenBound = value;

                        if(!bounds.IsEmpty)
                            Form.Invalidate(bounds);
                        if(!activeTokenBound.IsEmpty)
                            Form.Invalidate(activeTokenBound);
                    }
                }
                /// <summary>
                /// A state change repaints only the active token's rectangle, because no other
                /// token shows hot or pressed.
                /// </summary>
                public ObjectState ActiveTokenState
                {
                    get { return activeTokenState; }
                    set
                    {
                        if(value == activeTokenState)
                            return;

                        activeTokenState = value;

                        if(!activeTokenBound.IsEmpty)
                            Form.Invalidate(activeTokenBound);
                    }
                }

                protected override BorderPainter CreateSkinBorderPainter() => new SkinTextBorderPainter(Form.LookAndFeel);

                /// <summary>
                /// Every cell of this list is a PlaceholdersListBoxCellInfo, which is what the
                /// painter and handler cast to.
                /// </summary>
                protected internal override MultiColumnListBoxCellInfo CreateCellInfo(int columnIndex, MultiColumnListBoxRowInfo rowInfo)
                {
                    return new PlaceholdersListBoxCellInfo(columnIndex, rowInfo);
                }

                /// <summary>
                /// Reads the owner's PrimaryColumnIndex, which the designer sets to 0, so the
                /// Placeholder column gets the token.
                /// </summary>
                int PrimaryColumnIndex => ((PlaceholdersListBox)this.Form).PrimaryColumnIndex;

                internal sealed class PlaceholdersListBoxCellInfo : MultiColumnListBoxCellInfo
                {
                    public PlaceholdersListBoxCellInfo(int columnIndex, MultiColumnListBoxRowInfo rowInfo) : base(columnIndex, rowInfo) { }

                    /// <summary>
                    /// Empty unless the cell is in the primary column, because only that branch of
                    /// CalcContent assigns it.
                    /// </summary>
                    public Rectangle TokenBounds { get; private set; }
                    public bool IsQuantifier { get; private set; }

                    public ObjectState TokenState { get; private set; }

                    /// <summary>
                    /// Lays out the cell. Every column gets a slightly inset text rectangle, and
                    /// the primary column also gets a token rectangle around its text, a text
                    /// rectangle inside the token margins, a paint state and a quantifier flag.
                    /// </summary>
                    internal override void CalcContent(GraphicsCache cache, MultiColumnListBoxViewInfo viewInfo, Rectangle bounds)
                    {
                        var listBoxViewInfo = viewInfo as PlaceholdersListBoxViewInfo;

                        var xPadding = viewInfo.ScaleInteger(2);
                        var yPadding = viewInfo.ScaleInteger(1);

                        // The default text area is inset by 2 scaled pixels left and right and 1
                        // pixel top and bottom.
                        ValueBounds = new Rectangle(bounds.Left + xPadding, bounds.Top + yPadding, bounds.Width - xPadding * 2, bounds.Height - yPadding * 2);

                        if(IsPrimaryColumn(listBoxViewInfo))
                        {
                            var tokenMargin = this.GetTokenMargin(cache, viewInfo, new Padding(2, 1, 2, 1));

                            // Measured with unbounded width so the token wraps the whole text. For
                            // example, text 100 px wide with a 2+2 margin gives a token 104 px
                            // wide.
                            var textSizeWithoutPadding = PaintAppearance.CalcTextSizeInt(cache, this.Value, Int32.MaxValue);
                            TokenBounds = new Rectangle(ValueBounds.Left, ValueBounds.Top, textSizeWithoutPadding.Width + tokenMargin.Horizontal, ValueBounds.Height);

                            // Short texts (under 160 px) reserve 32 scaled pixels on the right of
                            // the text area; longer ones reserve only 4.
                            var horzPadding = textSizeWithoutPadding.Width < 160 ? 32 : 4;
                            ValueBounds = new Rectangle(
                                x: bounds.Left + tokenMargin.Left,
                                y: bounds.Top + tokenMargin.Top + (bounds.Height - tokenMargin.Vertical - textSizeWithoutPadding.Height) / 2,
                                width: bounds.Width - tokenMargin.Horizontal - viewInfo.ScaleInteger(horzPadding),
                                height: bounds.Height - tokenMargin.Vertical
                                );

                            // Tokens are told apart only by bounds, so only the cell whose token
                            // equals the view info's active rectangle takes the hot or pressed
                            // state; all others paint with the default state.
                            if(listBoxViewInfo.ActiveTokenBounds == TokenBounds)
                                TokenState = listBoxViewInfo.ActiveTokenState;
                            else
                                TokenState = default(ObjectState);

                            // Decides whether the painter uses the quantifier skin element for
                            // this row.
                            IsQuantifier = PlaceholdersBox.IsQuantifier(Row as DevExpress.Data.Mask.MaskManager.ManagerInfo.CustomPlaceholder);
                        }
                    }

                    bool IsPrimaryColumn(PlaceholdersListBoxViewInfo pViewInfo)
                    {
                        return ColumnIndex == pViewInfo.PrimaryColumnIndex;
                    }
                    /// <summary>
                    /// Uses the filter-panel skin element's content margins, mirrored for
                    /// right-to-left, when the skin has that element. Otherwise it uses the passed
                    /// padding with left and right swapped for right-to-left, scaled for DPI.
                    /// </summary>
                    Padding GetTokenMargin(GraphicsCache cache, MultiColumnListBoxViewInfo viewInfo, Padding padding)
                    {
                        var isRightToLeft = viewInfo.IsRightToLeft;
                        var skin = CommonSkins.GetSkin(cache)[CommonSkins.SkinFilterPanelName];
                        if(skin != null)
                            return skin.ContentMargins.GetRightToLeft(isRightToLeft).ToPadding();

                        if(isRightToLeft)
                            padding = new Padding(padding.Right, padding.Top, padding.Left, padding.Bottom);

                        return cache.ScaleDPI.ScalePadding(padding);
                    }
                }
            }
            sealed class PlaceholdersListBoxPainter : MultiColumnListBoxPainter
            {
                protected override void DrawBorder(PopupFormGraphicsInfoArgs info)
                {
                    // Draws the list's outer border with the border painter the view info created.
                    var borderInfo = new BorderObjectInfoArgs(info.Cache, info.Bounds, info.ViewInfo.Appearance, info.ViewInfo.State);
                    info.ViewInfo.BorderPainter.DrawObject(borderInfo);
                }
                /// <summary>
                /// Recreates and recalculates each column's cell on every row paint, so token
                /// bounds and hot or pressed state reflect the latest active token.
                /// </summary>
                protected override void DrawRow(PopupFormGraphicsInfoArgs info, MultiColumnListBoxRowInfo row, MultiColumnListBoxViewInfo vi)
                {
                    for(int i = 0; i < vi.Headers.Count; i++)
                    {
                        var cellInfo = vi.CreateCellInfo(i, row);
                        cellInfo.Calc(info.Cache, vi);
                        DrawCell(info.Cache, cellInfo, vi);
                    }
                }
                protected override void DrawCellCore(GraphicsCache cache, MultiColumnListBoxCellInfo cellInfo)
                {
                    var cell = cellInfo as PlaceholdersListBoxViewInfo.PlaceholdersListBoxCellInfo;
                    if(cell.TokenBounds != cell.ValueBounds)
                    {
                        // Quantifier rows use the filter-panel value element and all other rows
                        // the name element; the token background is drawn before the text so the
                        // text sits on top.
                        var skin = CommonSkins.GetSkin(cache)[
                            cell.IsQuantifier ?
                            CommonSkins.SkinFilterPanelValue :
                            CommonSkins.SkinFilterPanelName
                            ];
                        if(skin != null)
                        {
                            var skinInfo = new SkinElementInfo(skin, cell.TokenBounds);
                           
                            // Hot maps to image 1 and pressed to image 2. When the skin image has
                            // too few frames, for example index 2 with an ImageCount of 2, it
                            // falls back to 1.
                            var skinImageIndex = CalcSkinImageIndex(cell.TokenState);
                            if(skin.HasImage && skinImageIndex >= skin.Image.ImageCount)
                                skinImageIndex = 1;
                            skinInfo.ImageIndex = skinImageIndex;
                          
                            ObjectPainter.DrawObject(cache, SkinElementPainter.Default, skinInfo);
                        }
                    }

                    // The text is drawn in the text rectangle from CalcContent, which lies inside
                    // the token for the primary column.
                    cellInfo.PaintAppearance.DrawString(cache, cellInfo.Value, cellInfo.ValueBounds);
                }
                /// <summary>
                /// Hot is tested first, so a state carrying both flags paints as hot.
                /// </summary>
                int CalcSkinImageIndex(ObjectState state)
                {
                    if((state & ObjectState.Hot) == ObjectState.Hot)
                        return 1;
                    if((state & ObjectState.Pressed) == ObjectState.Pressed)
                        return 2;
                    return 0;
                }
            }
            sealed class PlaceholdersListBoxHandler : MultiColumnListBoxHandler
            {
                /// <summary>
                /// Set by a left press on the active token and cleared by the next left release. It
                /// survives the pointer leaving the token, so the token stays pressed while
                /// dragging.
                /// </summary>
                bool activeTokenPressed;

                public PlaceholdersListBoxHandler(PlaceholdersListBox owner) : base(owner) { }

                protected override void ProcessMouseDown(object sender, MouseEventArgs e)
                {
                    // The base call runs first so HitInfo describes the point under this press.
                    base.ProcessMouseDown(sender, e);

                    var viewInfo = Owner.ViewInfo as PlaceholdersListBoxViewInfo;
                    if(base.HitInfo.HitType == LookUpPopupHitType.Row && e.Button == MouseButtons.Left)
                    {
                        if(viewInfo.ActiveTokenBounds.Contains(e.Location))
                        {
                            activeTokenPressed = true;
                            viewInfo.ActiveTokenState = ObjectState.Pressed;
                        }
                    }
                }

                protected override void ProcessMouseUp(object sender, MouseEventArgs e)
                {
                    base.ProcessMouseUp(sender, e);

                    var viewInfo = Owner.ViewInfo as PlaceholdersListBoxViewInfo;
                    // Captured before the flag is reset, so the click test below still knows the
                    // press began on a token.
                    var wasPressed = activeTokenPressed;
                    if(e.Button == MouseButtons.Left && activeTokenPressed)
                    {
                        activeTokenPressed = false;
                        viewInfo.ActiveTokenState = ObjectState.Normal;
                    }
                    // A click is raised only when the press started on the active token and the
                    // release is inside the same token's bounds. Releasing elsewhere cancels it.
                    if(base.HitInfo.HitType == LookUpPopupHitType.Row && e.Button == MouseButtons.Left)
                    {
                        if(viewInfo.ActiveTokenBounds.Contains(e.Location))
                        {
                            if(wasPressed)
                            {
                                ((PlaceholdersListBox)Owner).RaisePlaceholderClick(GetClickArgs(e, viewInfo));
                            }
                        }
                    }
                }

                protected override void ProcessMouseDoubleClick(object sender, MouseEventArgs e)
                {
                    base.ProcessMouseDoubleClick(sender, e);

                    var viewInfo = Owner.ViewInfo as PlaceholdersListBoxViewInfo;
                    // A double-click anywhere in a row except on its token also adds the
                    // placeholder; clicks on the token are already handled by the press and
                    // release.
                    if(base.HitInfo.HitType == LookUpPopupHitType.Row && e.Button == MouseButtons.Left)
                    {
                        if(!viewInfo.ActiveTokenBounds.Contains(e.Location))
                        {
                            ((PlaceholdersListBox)Owner).RaisePlaceholderClick(GetClickArgs(e, viewInfo));
                        }
                    }
                }

                protected override void ProcessMouseMove(object sender, MouseEventArgs e)
                {
                    base.ProcessMouseMove(sender, e);

                    var viewInfo = Owner.ViewInfo as PlaceholdersListBoxViewInfo;
                    // Over a row, the active token follows that row; anywhere else, such as the
                    // border or empty space, clears it.
                    if(base.HitInfo.HitType == LookUpPopupHitType.Row)
                    {
                        var rowInfo = viewInfo.FindRow(base.HitInfo.Index);

                        this.CalcActiveToken(e.Location, rowInfo, viewInfo);
                    }
                    else
                        ResetActiveToken(viewInfo);
                }

                protected override void ProcessMouseLeave(object sender, EventArgs e)
                {
                    base.ProcessMouseLeave(sender, e);

                    // Clears the active token so no token stays hot after the pointer leaves the
                    // list.
                    ResetActiveToken(Owner.ViewInfo as PlaceholdersListBoxViewInfo);
                }

                /// <summary>
                /// Points the active token at the hovered row's token, then derives its state. A
                /// press in progress forces Pressed; otherwise the token is Hot only while the
                /// pointer is inside it. The cursor is updated to match.
                /// </summary>
                void CalcActiveToken(Point hitPoint, MultiColumnListBoxRowInfo rowInfo, PlaceholdersListBoxViewInfo viewInfo)
                {
                    var cellInfo = CalcActiveCell(viewInfo, rowInfo);

                    viewInfo.ActiveTokenBounds = cellInfo.TokenBounds;

                    var hotState = viewInfo.ActiveTokenBounds.Contains(hitPoint) && !activeTokenPressed;
                    var activeTokenState = hotState ? ObjectState.Hot : ObjectState.Normal;
                    if(activeTokenPressed)
                        activeTokenState = ObjectState.Pressed;
                    viewInfo.ActiveTokenState = activeTokenState;

                    UpdateCursor(activeTokenState);
                }
                /// <summary>
                /// Lays out column 0 of the given row outside a paint pass. It borrows a graphics
                /// cache with the form's DPI scale and the active skin, and releases it in finally
                /// even if the calculation throws.
                /// </summary>
                PlaceholdersListBoxViewInfo.PlaceholdersListBoxCellInfo CalcActiveCell(PlaceholdersListBoxViewInfo viewInfo, MultiColumnListBoxRowInfo rowInfo)
                {
                    var cellInfo = viewInfo.CreateCellInfo(0, rowInfo) as PlaceholdersListBoxViewInfo.PlaceholdersListBoxCellInfo;

                    var cache = viewInfo.GInfo.AddGraphicsCache(null, viewInfo.Form?.ScaleDPI);
                    try
                    {
                        cache.SetActiveSkinInfo(viewInfo.Form.LookAndFeel);
                        cellInfo.Calc(cache, viewInfo);
                        return cellInfo;
                    }
                    finally
                    {
                        viewInfo.GInfo.ReleaseGraphics();
                    }
                }
                void ResetActiveToken(PlaceholdersListBoxViewInfo viewInfo)
                {
                    viewInfo.ActiveTokenBounds = Rectangle.Empty;
                    // Restores the default cursor, which UpdateCursor may have set to a hand.
                    Cursor.Current = Cursors.Default;
                }
                void UpdateCursor(ObjectState state)
                {
                    var hot = (state & ObjectState.Hot) == ObjectState.Hot;
                    // The hand cursor appears only in the hot state, not while pressed.
                    Cursor.Current = hot ? DXCursors.GetCursor(Cursors.Hand) : Cursors.Default;
                }

                PlaceholderClickEventArgs GetClickArgs(MouseEventArgs e, PlaceholdersListBoxViewInfo viewInfo)
                {
                    // The row comes from the last hit-test index. Placeholder is null when the row
                    // object is not a CustomPlaceholder.
                    var placeholder = viewInfo.FindRow(this.HitInfo.Index).GetRow() as DevExpress.Data.Mask.MaskManager.ManagerInfo.CustomPlaceholder;
                    return new PlaceholderClickEventArgs(e, placeholder);
                }
            }

            public class PlaceholderClickEventArgs : MouseEventArgs
            {
                /// <summary>
                /// Copies the button, click count, position and wheel delta from the original mouse
                /// event and adds the placeholder of the clicked row.
                /// </summary>
                public PlaceholderClickEventArgs(MouseEventArgs source, CustomPlaceholder placeholder) 
                    : base(source.Button, source.Clicks, source.X, source.Y, source.Delta)
                {
                    this.Placeholder = placeholder;
                }
                public CustomPlaceholder Placeholder { get; private set; }
            }
        }
    }
}
