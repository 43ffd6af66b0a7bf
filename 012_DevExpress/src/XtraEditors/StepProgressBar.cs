/*
 * Implements a step progress bar control: an ordered item collection in which a single selected
 * index decides which items are drawn as active, laid out by a view info object and drawn by a
 * painter through GDI or a DirectX provider. Property setters store the new value and call
 * OnPropertiesChanged, which is skipped while the BeginInit/EndInit counter is nonzero; EndInit
 * then recomputes item states, marks item options dirty and recalculates the view info. Mouse
 * input goes to a lazily created handler, while scrolling, hit testing and layout go to the view
 * info and its Scroll object. Events live in the Events list under static key objects and are
 * raised by protected Raise methods that skip argument creation when nobody subscribed.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Design;
using System.Linq;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using DevExpress.Accessibility;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.DPI;
using DevExpress.Utils.Extensions;
using DevExpress.Utils.DirectXPaint;
using DevExpress.Utils.Drawing.Animation;
using DevExpress.Utils.Editors;
using DevExpress.Utils.Paint;
using DevExpress.Utils.Design;
using DevExpress.Utils.Serializing;
using DevExpress.Utils.Svg;
using DevExpress.XtraEditors.ContextButtons;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Controls.StepProgressBar;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Helpers;
using DevExpress.XtraEditors.Internal;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.XtraGrid;

namespace DevExpress.XtraEditors {
    /// <summary>
    /// The control keeps one piece of selection state, SelectedItemIndex, in the range -1 to
    /// Items.Count - 1; every Select method funnels into SetSelectedItemIndex, which clamps the
    /// value, recomputes item states and raises SelectedItemChanged.
    /// </summary>
    [ToolboxBitmap(typeof(XtraEditors.ToolboxIcons.ToolboxIconsRootNS), "StepProgressBar.bmp")]
    [ToolboxTabName("DX.24.1: Common Controls"), Designer("DevExpress.XtraEditors.Design.StepProgressBarDesigner, DevExpress.XtraEditors.v24.1.Design", "System.ComponentModel.Design.IDesigner, System.ComponentModel.TypeConverter"), DXToolboxItem(DXToolboxItemKind.Free)]
    [SmartTagAction(typeof(StepProgressBarActions), "Items", "Edit Items", SmartTagActionType.CloseAfterExecute)]
    [TypeConverter(typeof(ExpandableObjectConverter))]
    public class StepProgressBar : BaseStyleControl, IStepProgressBarDirectXOwner, ISupportXtraAnimation, ISupportInitialize, IStepProgressBarAppearanceOwner, ITouchScrollBarOwner, IMouseWheelSupport, IStepProgressBarCustomDraw, IStepProgressBarItemOptionsOwner, IImageListOwner {
        /// <summary>
        /// Owns the DirectX provider for this control; UseDirectXPaint, DirectXProvider and
        /// GetUseDirectXPaint all delegate to it, and it receives the control itself through the
        /// IStepProgressBarDirectXOwner interface.
        /// </summary>
        readonly DevExpress.XtraEditors.Helpers.StepProgressBarDirectXHelper directXHelper;
        /// <summary>
        /// Each event has its own static key object, so the add, remove and Raise code for one
        /// event always reach the same entry in the Events list and never collide with another
        /// event.
        /// </summary>
        private static readonly object paintEx = new object();
        private static readonly object itemHyperlinkClick = new object();
        private static readonly object itemProgressChanged = new object();
        private static readonly object customDrawItemIndicator = new object(),
            customDrawItemContentBlock = new object(),
            customDrawConnector = new object();
        private static readonly object selectedItemChanged = new object();
        /// <summary>
        /// Left null by the constructor and built on first access through the Handler property.
        /// </summary>
        StepProgressBarHandler handler;
        /// <summary>
        /// Each control gets the result of Clone() on the shared Instance, and
        /// ScaleDefaultProperties scales this object rather than touching the shared Instance
        /// directly.
        /// </summary>
        internal DefaultStepProgressBarItemOptions DefaultOptions { get; private set; }
    = DefaultStepProgressBarItemOptions.Instance.Clone();

        /// <summary>
        /// The items collection, appearances and DirectX helper are created before any property is
        /// touched; selectedItemIndex starts at -1, so no item is active until something is
        /// selected.
        /// </summary>
        public StepProgressBar() {
            this.items = CreateItemsCollection();
            this.selectedItemIndex = -1;
            this.appearances = this.CreateAppearances();
            this.directXHelper = new DevExpress.XtraEditors.Helpers.StepProgressBarDirectXHelper(this);
            this.handler = null;
            this.indentBetweenItems = DefaultIndentBetweenItems;
            this.orientation = Orientation.Horizontal;
            this.inversedProgressDirection = false;
            this.scrollMode = ScrollMode.Default;
            this.layoutMode = StepProgressBarLayoutMode.Default;
            this.progressMode = ProgressMode.Default;
            this.indicatorToContentBlockDistance = DefaultDistance;
            this.distanceBetweenContentBlockElements = DefaultDistance;
            this.contentAlignment = ContentAlignment.TopCenter;
            this.drawConnectors = true;
            this.shadowDrawMode = StepProgressBarShadowDrawMode.None;
            this.shadowSize = DefaultShadowSize;
            this.indicatorLineThickness = DefaultThickness;
            this.connectorLineThickness = DefaultThickness;
            this.allowHtmlTextCore = DefaultBoolean.Default;
            this.nullText = string.Empty;
            this.itemOptions = CreateItemOptions();
            this.images = this.htmlImages = null;
            this.autoSize = false;
            // Assigned through the property so the base class sees it; this matches the
            // DefaultValue(NoBorder) attribute on the BorderStyle override, keeping the designer
            // from serializing the default.
            BorderStyle = BorderStyles.NoBorder;
            // Lets BackColor be set to a transparent color without Windows Forms rejecting it.
            SetStyle(ControlStyles.SupportsTransparentBackColor, true);
        }

        #region Hide Features
        /// <summary>
        /// Text and Appearance are hidden from the property grid and IntelliSense, since the
        /// control draws from Items and Appearances instead.
        /// </summary>
        [Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
        public override string Text { get { return base.Text; } set { base.Text = value; } }
        [Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
        public override AppearanceObject Appearance { get { return base.Appearance; } }
        #endregion

        /// <summary>
        /// Creation goes through the virtual CreateHandler, so a derived control can supply its own
        /// handler; the first mouse event is what usually triggers it.
        /// </summary>
        protected internal StepProgressBarHandler Handler {
            get {
                if(handler == null)
                    handler = CreateHandler();
                return handler;
            }
        }


        /// <summary>
        /// Each mouse override hands the event and the base implementation to the handler, so
        /// whether and when the standard mouse event is raised is left to the handler.
        /// </summary>
        protected override void OnMouseLeave(EventArgs e) {
            Handler.OnMouseLeave(e, base.OnMouseLeave);

        }
  
        protected override void OnMouseDown(MouseEventArgs e) {
            Handler.OnMouseDown(e, base.OnMouseDown);
        }

        protected override void OnMouseUp(MouseEventArgs e) {
            Handler.OnMouseUp(e, base.OnMouseUp);
        }

        protected override void OnMouseClick(MouseEventArgs e) {
            Handler.OnMouseClick(e, base.OnMouseClick);
        }

        protected override void OnMouseMove(MouseEventArgs e) {
            // The scroll bar is told to clear its step-progress-bar state before the handler
            // processes the move.
            ViewInfo.Scroll.NotifyScrollBar(ScrollNotifyAction.StepProgressBarClear);
            Handler.OnMouseMove(e, base.OnMouseMove);
        }

        [DefaultValue(BorderStyles.NoBorder)]
        public override BorderStyles BorderStyle {
            get { return base.BorderStyle; }
            set { base.BorderStyle = value; }
        }
        [Category("Action"), Description("Occurs when users click on the step progress bar item’s hyperlink.")]
        public event StepProgressBarItemHyperlinkClickEventHandler ItemHyperlinkClick {
            add { this.Events.AddHandler(StepProgressBar.itemHyperlinkClick, value); }
            remove { this.Events.RemoveHandler(StepProgressBar.itemHyperlinkClick, value); }
        }
        [DevExpress.Utils.Localization.DXCategory("Property Changed"), Description("Fires when the selection moves to another item.")]
        public event StepProgressBarSelectedItemChangedEventHandler SelectedItemChanged {
            add { this.Events.AddHandler(selectedItemChanged, value); }
            remove { this.Events.RemoveHandler(selectedItemChanged, value); }
        }
        /// <summary>
        /// Wraps the hit info, the clicked string block and the original mouse arguments into one
        /// event argument; when no handler is attached nothing is allocated.
        /// </summary>
        protected internal void RaiseItemHyperlinkClick(StepProgressBarHitInfo hitInfo, Utils.Text.Internal.StringBlock stringBlock, MouseEventArgs mouseArgs) {
            StepProgressBarItemHyperlinkClickEventHandler handler = (StepProgressBarItemHyperlinkClickEventHandler)Events[itemHyperlinkClick];
            if(handler != null)
                handler(this, new StepProgressBarItemHyperlinkClickEventArgs(hitInfo, stringBlock, mouseArgs));
        }
        /// <summary>
        /// Both arrays are prefixes of Items, from index 0 through the old and the new selected
        /// index, as built in SetSelectedItemIndex.
        /// </summary>
        protected void RaiseSelectedItemChanged(StepProgressBarItem[] prevSelectedItems, StepProgressBarItem[] selectedItems) {
            StepProgressBarSelectedItemChangedEventHandler handler = (StepProgressBarSelectedItemChangedEventHandler)Events[selectedItemChanged];
            if(handler != null)
                handler(this, new StepProgressBarSelectedItemChangedEventArgs(prevSelectedItems, selectedItems));
        }
        /// <summary>
        /// While an update is open this returns at once: states are not recomputed and
        /// SelectedItemChanged is never raised for that change; EndInit later calls UpdateStates
        /// but does not raise the event. Otherwise states are updated first, so handlers of the
        /// event already see the new Active/Inactive states, and then the control relayouts.
        /// </summary>
        private void SelectedItemIndexChanged(StepProgressBarItem[] prevSelectedItems, StepProgressBarItem[] selectedItems) {
            if(IsUpdate)
                return;
            UpdateStates();
            RaiseSelectedItemChanged(prevSelectedItems, selectedItems);
            OnPropertiesChanged();
        }

        [DevExpress.Utils.Localization.DXCategory("Property Changed"), Description("Occurs when an item’s Progress property is changed.")]
        public event StepProgressBarItemProgressChangedEventHandler ItemProgressChanged {
            add { this.Events.AddHandler(StepProgressBar.itemProgressChanged, value); }
            remove { this.Events.RemoveHandler(StepProgressBar.itemProgressChanged, value); }
        }
        /// <summary>
        /// Raised with just the item whose progress changed; nothing is built when there are no
        /// subscribers.
        /// </summary>
        protected internal void RaiseItemProgressChanged(StepProgressBarItem item) {
            StepProgressBarItemProgressChangedEventHandler handler = (StepProgressBarItemProgressChangedEventHandler)Events[itemProgressChanged];
            if(handler != null)
                handler(this, new StepProgressBarItemProgressChangedEventArgs(item));
        }
        /// <summary>
        /// Called by SetSelectedItemIndex on every real index change unless the caller passes
        /// resetItemsInProgress as false.
        /// </summary>
        internal void ResetItemsInProgress() {
            Items.ForEach(x => x.ResetIsInProgress());
        }
        /// <summary>
        /// Pushes the state computed by GetStateByIndex into every item through SetStateCore; it
        /// has no IsUpdate check, so it runs even during a batch.
        /// </summary>
        void UpdateStates() {
            for(int i = 0; i < Items.Count; i++) {
                Items[i].SetStateCore(GetStateByIndex(i));
            }
        }
        /// <summary>
        /// In single-step mode only the selected item is active; otherwise the selected item and
        /// all before it are. Example with five items and SelectedItemIndex 2: default mode makes
        /// items 0, 1, 2 active, single-step mode only item 2. With -1 no item is active in either
        /// mode.
        /// </summary>
        StepProgressBarItemState GetStateByIndex(int i) {
            bool isActive = ViewInfo.IsSingleStepProgressMode ? i == SelectedItemIndex : i <= SelectedItemIndex;
            return isActive ? StepProgressBarItemState.Active : StepProgressBarItemState.Inactive;
        }
        /// <summary>
        /// An active item keeps its own position as the selected index; an inactive one yields the
        /// position before it, so that item becomes the first inactive one. Example: an inactive
        /// item at position 3 sets SelectedItemIndex to 2. A foreign item gives IndexOf -1,
        /// possibly -2, which the setter clamps to -1.
        /// </summary>
        internal void SetSelectedIndexByItem(StepProgressBarItem item) {
            if(IsUpdate)
                return;
            int index = Items.IndexOf(item);
            if(!item.IsActive) index--;
            SelectedItemIndex = index;
        }
        /// <summary>
        /// On an empty collection this becomes -1, the same as UnselectAll.
        /// </summary>
        public void SelectAll() {
            SelectedItemIndex = Items.Count - 1;
        }
        public void UnselectAll() {
            SelectedItemIndex = -1;
        }
        /// <summary>
        /// SelectNext and SelectPrevious rely on the setter's clamp: at the last item or at -1 the
        /// value does not change, so no reset and no event occur.
        /// </summary>
        public void SelectNext() {
            SelectedItemIndex++;
        }
        public void SelectPrevious() {
            SelectedItemIndex--;
        }
        /// <summary>
        /// Items not in the collection are ignored, leaving the selection unchanged.
        /// </summary>
        public void SelectItem(StepProgressBarItem item) {
            if(!Items.Contains(item))
                return;
            SelectedItemIndex = Items.IndexOf(item);
        }
        /// <summary>
        /// ElementAtOrDefault returns null for any index outside the collection, including -1.
        /// </summary>
        public StepProgressBarItem GetItemByIndex(int index) {
            return Items.ElementAtOrDefault(index);
        }
        /// <summary>
        /// Null when nothing is selected, because SelectedItemIndex is then -1.
        /// </summary>
        [Browsable(false)]
        public StepProgressBarItem SelectedItem {
            get { return GetItemByIndex(SelectedItemIndex); }
        }
        /// <summary>
        /// Suppressed while BeginInit is open; EndInit recalculates the view info itself instead of
        /// calling this.
        /// </summary>
        protected internal override void OnPropertiesChanged() {
            if(!IsUpdate)
                base.OnPropertiesChanged();
        }

        /// <summary>
        /// Null items or items of another control are ignored; otherwise the scroll position is
        /// moved using the bounds the item's view info last computed.
        /// </summary>
        public void ScrollToItem(StepProgressBarItem item) {
            if(item == null || !Items.Contains(item))
                return;
            ViewInfo.Scroll.ToItem(item.ViewInfo.Bounds);
        }

        /// <summary>
        /// Padding changes the space items are laid out in, so the control relayouts.
        /// </summary>
        protected override void OnPaddingChanged(EventArgs e) {
            base.OnPaddingChanged(e);
            OnPropertiesChanged();
        }

        /// <summary>
        /// After the base layout, AdjustSize resizes the control when AutoSize is on.
        /// </summary>
        protected internal override void LayoutChanged() {
            base.LayoutChanged();
            AdjustSize();
        }

        /// <summary>
        /// The paint appearance is refreshed before the layout pass; since AdjustSize needs a
        /// handle, this is the first point where AutoSize can resize the control.
        /// </summary>
        protected override void OnHandleCreated(EventArgs e) {
            base.OnHandleCreated(e);
            ViewInfo.UpdatePaintAppearance();
            LayoutChanged();
        }
        /// <summary>
        /// DirectX paint is used if either the base class or the helper asks for it.
        /// </summary>
        protected override bool GetUseDirectXPaint() {
            if(base.GetUseDirectXPaint()) return true;
            return directXHelper.GetUseDirectXPaint();
        }
        /// <summary>
        /// The view info is recalculated for the new size before the scroll bar is notified, so the
        /// scroll bar works with fresh layout data.
        /// </summary>
        protected override void OnSizeChanged(EventArgs e) {
            base.OnSizeChanged(e);
            ViewInfo.CalcViewInfo();
            ViewInfo.Scroll.NotifyScrollBar(ScrollNotifyAction.SizeChanged);
        }

        #region Scale            
        /// <summary>
        /// Changes are batched inside BeginInit/EndInit so per-item edits do not each trigger a
        /// relayout; both content blocks get the horizontal DPI factor for their images and each
        /// item's options are marked dirty, and EndInit recalculates everything once.
        /// </summary>
        protected override void OnScaleDpiChanged() {
            base.OnScaleDpiChanged();
            BeginInit();
            DoItemsAction(i => {
                i.ContentBlock1.ImageOptions.SetDpiScaleFactor(ScaleDPI.ScaleFactorHorz);
                i.ContentBlock2.ImageOptions.SetDpiScaleFactor(ScaleDPI.ScaleFactorHorz);
                i.ViewInfo.SetOptionsDirty();
            });
            EndInit();
        }
        /// <summary>
        /// After the base scaling, the control's own pixel values are scaled too.
        /// </summary>
        protected override void OnScaleControl() {
            base.OnScaleControl();
            ScaleProperties();
        }

        /// <summary>
        /// Defaults, control options and item options are scaled in that order inside one
        /// BeginInit/EndInit pair, so only one recalculation follows.
        /// </summary>
        void ScaleProperties() {
            BeginInit();
            ScaleDefaultProperties();
            ScaleControlOptions();
            ScaleItemsOptions();
            EndInit();
        }
        void ScaleDefaultProperties() {
            DefaultOptions.Scale(ScaleHelper);
        }
        void ScaleItemsOptions() {
            this.DoItemsAction<ScaleHelper>((i, p) => {
                i.Options.Scale(p);
                i.ViewInfo.SetOptionsDirty();
            }, this.ScaleHelper);
        }
        /// <summary>
        /// Passes the same parameter to the action for every item, in collection order.
        /// </summary>
        void DoItemsAction<TParam>(Action<StepProgressBarItem, TParam> action, TParam p) {
            foreach(StepProgressBarItem item in Items) action(item, p);
        }
        void DoItemsAction(Action<StepProgressBarItem> action) {
            foreach(StepProgressBarItem item in Items) action(item);
        }
        /// <summary>
        /// Each scaled value is written back through its property setter, so the usual limits still
        /// apply: IndentBetweenItems stays at 0 or more and ShadowSize stays within 1 to 24. All
        /// values, thickness included, use the horizontal line scale.
        /// </summary>
        void ScaleControlOptions() {
            IndentBetweenItems = ScaleHelper.ScaleHLine(IndentBetweenItems);
            IndicatorToContentBlockDistance = ScaleHelper.ScaleHLine(IndicatorToContentBlockDistance);
            DistanceBetweenContentBlockElements = ScaleHelper.ScaleHLine(DistanceBetweenContentBlockElements);
            IndicatorLineThickness = ScaleHelper.ScaleHLine(IndicatorLineThickness);
            ConnectorLineThickness = ScaleHelper.ScaleHLine(ConnectorLineThickness);
            ShadowSize = ScaleHelper.ScaleHLine(ShadowSize);
            ItemOptions.Scale(ScaleHelper);
        }
        #endregion Scale

        /// <summary>
        /// In DirectX mode the GDI background is skipped; OnPaint clears the surface through the
        /// graphics cache instead.
        /// </summary>
        protected override void OnPaintBackground(PaintEventArgs pevent) {
            if(UseDirectXPaintCore) return;
            base.OnPaintBackground(pevent);
        }
        /// <summary>
        /// Forces an immediate redraw of the given bounds: DirectX invalidates and renders the
        /// dirty rectangles right away, while GDI invalidates and then calls Update to paint
        /// synchronously. Before a handle exists the call does nothing.
        /// </summary>
        internal void InvalidateInternal(Rectangle bounds) {
            if(!IsHandleCreated) return;
            if(UseDirectXPaintCore) {
                var dx = DirectXProvider;
                dx.Invalidate(bounds);
                dx.RenderDirtyRects(null);
                return;
            }
            Invalidate(bounds);
            Update();
        }
        /// <summary>
        /// Nothing is painted while an update is open. In DirectX mode drawing starts with
        /// BeginDraw; a SkipEndRender result ends the draw and returns before BeginPaint, so no
        /// EndPaint is needed on that path. The painter draws, then PaintEx and Paint are raised,
        /// in that order.
        /// </summary>
        protected override void OnPaint(PaintEventArgs e) {
            if(IsUpdate)
                return;
            using(GraphicsCache cache = new GraphicsCache(new DXPaintEventArgs(e), ScaleDPI)) {
                if(UseDirectXPaintCore) {
                    RenderOperationState state = DirectXProvider.BeginDraw(cache);
                    if(DirectXProvider.Enabled && ShouldDrawBackgroundOnDirectXPaint) {
                        // During a WM_PRINTCLIENT print the color comes from GetBackColor(this)
                        // rather than the BackColor property.
                        Color bcolor = DirectXProvider.IsInWmPrintClient ? GetBackColor(this) : BackColor;
                        cache.Clear(bcolor);
                    }
                    if(state == RenderOperationState.SkipEndRender) {
                        if(UseDirectXPaintCore) DirectXProvider.EndDraw();
                        return;
                    }
                }
                try {
                    XPaint.Graphics.BeginPaint(e.Graphics);
                    ControlGraphicsInfoArgs info = new ControlGraphicsInfoArgs(ViewInfo, cache, ViewInfo.Bounds);
                    Painter.Draw(info);
                    RaisePaintEx(cache, e);
                    RaisePaintEvent(this, e);
                }
                catch(COMException exc) {
                    if(DirectXProvider.ShouldRecreateDevice(exc.ErrorCode)) {
                        DirectXProvider.RecreateDirectXDevice();
                    } else {
                        throw;
                    }
                }
                finally {
                    XPaint.Graphics.EndPaint(e.Graphics);
                    if(UseDirectXPaintCore) DirectXProvider.EndDraw();
                }
            }
        }

        /// <summary>
        /// Unlike Paint, PaintEx hands subscribers the GraphicsCache used for drawing the control.
        /// </summary>
        public event PaintExEventHandler PaintEx {
            add { Events.AddHandler(paintEx, value); }
            remove { Events.RemoveHandler(paintEx, value); }
        }
        protected void RaisePaintEx(GraphicsCache cache, PaintEventArgs e) {
            PaintExEventHandler extPaint = (PaintExEventHandler)Events[StepProgressBar.paintEx];
            if(extPaint != null)
                extPaint(this, new PaintExEventArgs(cache, e));
        }
        /// <summary>
        /// Virtual so a derived control can supply its own input handling.
        /// </summary>
        protected virtual StepProgressBarHandler CreateHandler() {
            return new StepProgressBarHandler(this);
        }
        /// <summary>
        /// The ViewInfo property casts base.ViewInfo to StepProgressBarViewInfo, so an override
        /// that returned another type would leave ViewInfo null.
        /// </summary>
        protected override BaseStyleControlViewInfo CreateViewInfo() { return new StepProgressBarViewInfo(this); }
        protected override Drawing.BaseControlPainter CreatePainter() { return new StepProgressBarPainter(); }

        /// <summary>
        /// Any add, remove or change in the item collection leads to a relayout through
        /// OnPropertiesChanged.
        /// </summary>
        protected internal virtual void OnItemsCollectionChanged() {
            OnPropertiesChanged();
        }
        protected virtual void OnAppearanceChanged() {
            OnPropertiesChanged();
        }
        /// <summary>
        /// Asks for the preferred size with no limit, so with AutoSize on the result is the view
        /// info's best fit for all items.
        /// </summary>
        public override Size CalcBestSize() {
            return GetPreferredSize(new Size(int.MaxValue, int.MaxValue));
        }
        protected override Size CalcSizeableMaxSize() {
            if(!AutoSizeInLayoutControl && !AutoSize)
                return Size.Empty;
            return base.CalcSizeableMinSize();
        }
        /// <summary>
        /// With AutoSize on, proposedSize is ignored and the size comes from measuring content with
        /// the view info's graphics.
        /// </summary>
        public override Size GetPreferredSize(Size proposedSize) {
            if(AutoSize)
                return ViewInfo.CalcBestFit(ViewInfo.GInfo.Graphics);
            return base.GetPreferredSize(proposedSize);
        }
        /// <summary>
        /// Reapplies AutoSize once the DPI change from the parent has been handled.
        /// </summary>
        protected override void DoDpiChangeAfterParent() {
            base.DoDpiChangeAfterParent();
            AdjustSize();
        }
        /// <summary>
        /// Only runs with AutoSize on and a handle created. A docked side keeps its current length:
        /// Dock Top with best size 400x80 and current size 600x50 gives 600x80; Dock Fill keeps
        /// both dimensions, so the size does not change.
        /// </summary>
        void AdjustSize() {
            if(AutoSize && IsHandleCreated) {
                Size size = CalcBestSize();
                if(DockedVertically) size.Height = Size.Height;
                if(DockedHorizontally) size.Width = Size.Width;
                Size = size;
            }
        }
        /// <summary>
        /// True when docking stretches the control across the parent's width: Fill, Top or Bottom.
        /// </summary>
        internal bool DockedHorizontally {
            get {
                return Dock == DockStyle.Fill || Dock == DockStyle.Top || Dock == DockStyle.Bottom;
            }
        }
        /// <summary>
        /// True when docking stretches the control over the parent's height: Fill, Left or Right.
        /// </summary>
        internal bool DockedVertically {
            get {
                return Dock == DockStyle.Fill || Dock == DockStyle.Left || Dock == DockStyle.Right;
            }
        }
        /// <summary>
        /// Nesting depth of BeginInit/EndInit; while nonzero, OnPaint, OnPropertiesChanged and
        /// selection handling are skipped.
        /// </summary>
        int update;
        protected internal bool IsUpdate { get { return update != 0; } }

        [DefaultValue(DefaultBoolean.Default), DevExpress.Utils.Localization.DXCategory(CategoryName.Appearance), Description("Gets or sets whether this control employs DirectX Hardware Acceleration.")]
        public DefaultBoolean UseDirectXPaint { get { return directXHelper.UseDirectXPaint; } set { directXHelper.UseDirectXPaint = value; } }
        /// <summary>
        /// Reflects whether the provider is actually enabled, not merely the UseDirectXPaint
        /// setting.
        /// </summary>
        protected internal bool UseDirectXPaintCore { get { return DirectXProvider.Enabled; } }

        protected override DirectXProvider DirectXProvider { get { return directXHelper.DirectXProvider; } }

        protected internal virtual StepProgressBarViewInfo ViewInfo {
            get { return base.ViewInfo as StepProgressBarViewInfo; }
        }

        /// <summary>
        /// 260x90 pixels with 10 pixels of padding on every side before any DPI scaling.
        /// </summary>
        protected override Size DefaultSize { get { return new Size(260, 90); } }
        protected override Padding DefaultPadding { get { return new Padding(10); } }
        #region IStepProgressBarDirectXOwner
        /// <summary>
        /// Explicit implementations give the DirectX helper access to protected control members
        /// such as OnPaint, SetStyle and DoubleBuffered.
        /// </summary>
        void IStepProgressBarDirectXOwner.OnPaint(PaintEventArgs e) { OnPaint(e); }
        void IStepProgressBarDirectXOwner.SetStyle(ControlStyles flag, bool value) { SetStyle(flag, value); }
        IDirectXClient IStepProgressBarDirectXOwner.DirectXClient { get { return this; } }
        bool IStepProgressBarDirectXOwner.DoubleBuffered { get { return DoubleBuffered; } set { DoubleBuffered = value; } }
        bool IStepProgressBarDirectXOwner.IsHandleCreated { get { return IsHandleCreated; } }
        Graphics IStepProgressBarDirectXOwner.CreateGraphics() { return CreateGraphics(); }
        Size IStepProgressBarDirectXOwner.Size { get { return Size; } }
        #endregion

        // ISupportXtraAnimation
        Control ISupportXtraAnimation.OwnerControl { get { return this; } }
        /// <summary>
        /// Animation is always allowed, with this control as the owner.
        /// </summary>
        bool ISupportXtraAnimation.CanAnimate { get { return true; } }

        #region ISupportInitialize
        /// <summary>
        /// Calls nest; every BeginInit needs a matching EndInit to resume painting and change
        /// notifications.
        /// </summary>
        public void BeginInit() {
            update++;
        }
        /// <summary>
        /// Recalculation happens on every EndInit, even a nested one: states are recomputed, item
        /// options marked dirty, and the view info recalculated.
        /// </summary>
        public void EndInit() {
            update--;
            UpdateStates();
            ViewInfo.SetItemOptionsDirty();
            ViewInfo.CalcViewInfo();
        }
        #endregion ISupportInitialize

        // IStepProgressBarAppearanceOwner
        void IStepProgressBarAppearanceOwner.OnChanged() {
            // Any appearance change relayouts and repaints through OnAppearanceChanged.
            OnAppearanceChanged();
        }

        // IStepProgressBarCustomDraw
        void IStepProgressBarCustomDraw.RaiseCustomDrawItemIndicator(StepProgressBarItemIndicatorCustomDrawEventArgs args) {
            // The explicit custom-draw methods forward the painter's arguments unchanged to the
            // protected Raise methods.
            RaiseCustomDrawItemIndicator(args);
        }
        void IStepProgressBarCustomDraw.RaiseCustomDrawItemContentBlock(StepProgressBarItemContentBlockCustomDrawEventArgs args) {
            RaiseCustomDrawItemContentBlock(args);
        }
        void IStepProgressBarCustomDraw.RaiseCustomDrawConnector(StepProgressBarConnectorCustomDrawEventArgs args) {
            RaiseCustomDrawConnector(args);
        }

        #region Appearances
        [DevExpress.Utils.Localization.DXCategory(CategoryName.CustomDraw), Description("Allows you to custom draw indicators.")]
        public event StepProgressBarItemIndicatorCustomDrawEventHandler CustomDrawItemIndicator {
            add { this.Events.AddHandler(StepProgressBar.customDrawItemIndicator, value); }
            remove { this.Events.RemoveHandler(StepProgressBar.customDrawItemIndicator, value); }
        }
        /// <summary>
        /// The argument object comes from the caller and goes to subscribers as-is; without
        /// subscribers nothing happens.
        /// </summary>
        protected internal void RaiseCustomDrawItemIndicator(StepProgressBarItemIndicatorCustomDrawEventArgs args) {
            StepProgressBarItemIndicatorCustomDrawEventHandler handler = (StepProgressBarItemIndicatorCustomDrawEventHandler)Events[customDrawItemIndicator];
            if(handler != null)
                handler(this, args);
        }
        [DevExpress.Utils.Localization.DXCategory(CategoryName.CustomDraw), Description("Allows you to custom draw an item’s content blocks.")]
        public event StepProgressBarItemContentBlockCustomDrawEventHandler CustomDrawItemContentBlock {
            add { this.Events.AddHandler(StepProgressBar.customDrawItemContentBlock, value); }
            remove { this.Events.RemoveHandler(StepProgressBar.customDrawItemContentBlock, value); }
        }
        protected internal void RaiseCustomDrawItemContentBlock(StepProgressBarItemContentBlockCustomDrawEventArgs args) {
            StepProgressBarItemContentBlockCustomDrawEventHandler handler = (StepProgressBarItemContentBlockCustomDrawEventHandler)Events[customDrawItemContentBlock];
            if(handler != null)
                handler(this, args);
        }
        [DevExpress.Utils.Localization.DXCategory(CategoryName.CustomDraw), Description("Allows you to custom draw an item’s connector.")]
        public event StepProgressBarConnectorCustomDrawEventHandler CustomDrawConnector {
            add { this.Events.AddHandler(StepProgressBar.customDrawConnector, value); }
            remove { this.Events.RemoveHandler(StepProgressBar.customDrawConnector, value); }
        }
        protected internal void RaiseCustomDrawConnector(StepProgressBarConnectorCustomDrawEventArgs args) {
            StepProgressBarConnectorCustomDrawEventHandler handler = (StepProgressBarConnectorCustomDrawEventHandler)Events[customDrawConnector];
            if(handler != null)
                handler(this, args);
        }
        #endregion

        #region Scrolling
        /// <summary>
        /// The base handler runs first, then the wheel delta scrolls the items; the
        /// IMouseWheelSupport path below scrolls without calling the base handler.
        /// </summary>
        protected override void OnMouseWheel(MouseEventArgs e) {
            base.OnMouseWheel(e);
            ViewInfo.Scroll.OnMouseWheel(e.Delta);
        }
        void IMouseWheelSupport.OnMouseWheel(MouseEventArgs e) {
            ViewInfo.Scroll.OnMouseWheel(e.Delta);
        }
        /// <summary>
        /// Scroll bar visibility changes need no action here.
        /// </summary>
        void ITouchScrollBarOwner.OnScrollVisibleChanged(bool visible) { }
        #endregion Scrolling

        /// <summary>
        /// The client point is first shifted by the current scroll offset, so hit testing works in
        /// the coordinates of the scrolled item layout.
        /// </summary>
        public StepProgressBarHitInfo CalcHitInfo(Point clientPoint) {
            return ViewInfo.CalcHitInfo(ViewInfo.GetPointWithScroll(clientPoint));
        }
        /// <summary>
        /// Accessibility information comes from a dedicated accessible object for this control.
        /// </summary>
        protected override BaseAccessible CreateAccessibleInstance() {
            return new StepProgressBarAccessible(this);
        }

        #region Appearances
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content), DevExpress.Utils.Localization.DXCategory(CategoryName.Appearance), Description("Provides access to a number of properties that allow you to set up global appearance settings common to all StepProgressBarItems and their content blocks. You can override these appearances in individual elements. See the StepProgressBar class description for the examples.")]
        public StepProgressBarAppearance Appearances { get { return appearances; } }
        StepProgressBarAppearance appearances;
        /// <summary>
        /// The appearances receive this control as owner, which is how their changes reach
        /// IStepProgressBarAppearanceOwner.OnChanged.
        /// </summary>
        StepProgressBarAppearance CreateAppearances() { return new StepProgressBarAppearance(this); }
        #endregion

        #region Content
        [DevExpress.Utils.Localization.DXCategory(CategoryName.Data), Description("Stores StepProgressBarItem objects owned by this control."), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [XtraSerializableProperty(XtraSerializationVisibility.Collection, false, true, false)]
        public StepProgressBarItemCollecton Items { get { return items; } }
        readonly StepProgressBarItemCollecton items;
        /// <summary>
        /// Called from the constructor, so a derived override runs before the derived constructor
        /// body.
        /// </summary>
        protected virtual StepProgressBarItemCollecton CreateItemsCollection() { return new StepProgressBarItemCollecton(this); }

        [DefaultValue(-1), DevExpress.Utils.Localization.DXCategory(CategoryName.Data), Description("Gets or sets the last active (selected) control item. Items are addressed by their xref:StepProgressBar.Items collection indexes. When you activate an item, the control automatically activates all items that preceed it. Set to -1 to deactivate all control items."), SmartTagProperty("Selected item index", "")]
        public int SelectedItemIndex {
            get { return selectedItemIndex; }
            set 
            {  
                SetSelectedItemIndex(value); 
            }
        }
        /// <summary>
        /// The value is clamped to -1..Count-1: with four items 10 becomes 3 and -5 becomes -1;
        /// with no items any value becomes -1. An unchanged index returns before the in-progress
        /// reset, and the prefixes before and after the change are captured around the field
        /// assignment.
        /// </summary>
        internal void SetSelectedItemIndex(int value, bool resetItemsInProgress = true) {
            value = Math.Min(Math.Max(-1, value), Items.Count - 1);
            if(SelectedItemIndex == value)
                return;
            if (resetItemsInProgress)
                ResetItemsInProgress();
            StepProgressBarItem[] prevSelectedItems = Items.Take(selectedItemIndex + 1).ToArray();
            selectedItemIndex = value;
            StepProgressBarItem[] selectedItems = Items.Take(selectedItemIndex + 1).ToArray();
            SelectedItemIndexChanged(prevSelectedItems, selectedItems);
        }
        int selectedItemIndex;

        /// <summary>
        /// ShouldSerialize and Reset methods follow the designer naming convention: a property is
        /// written only when it differs from its default, which is 32 pixels here.
        /// </summary>
        bool ShouldSerializeIndentBetweenItems() { return !(IndentBetweenItems == DefaultIndentBetweenItems); }
        void ResetIndentBetweenItems() { IndentBetweenItems = DefaultIndentBetweenItems; }
        protected virtual int DefaultIndentBetweenItems { get { return 32; } }
        
        [DevExpress.Utils.Localization.DXCategory(CategoryName.Layout), Description("The distance between neighboring items. This value can change dynamically depending on the actual control size and selected StepProgressBar.LayoutMode.")]
        public int IndentBetweenItems {
            get { return indentBetweenItems; }
            set {
                value = Math.Max(0, value);
                if(IndentBetweenItems == value)
                    return;
                indentBetweenItems = value;
                OnPropertiesChanged();
            }
        }
        int indentBetweenItems;

        [DefaultValue(Orientation.Horizontal), SmartTagProperty("Orientation", "", 2, SmartTagActionType.CloseAfterExecute | SmartTagActionType.RefreshAfterExecute), DevExpress.Utils.Localization.DXCategory(CategoryName.Layout), Description("Allows you to choose between vertical and horizontal control orientation.")]
        public Orientation Orientation {
            get { return orientation; }
            set {
                if(Orientation == value)
                    return;
                ViewInfo.Scroll.OnLayoutChanging();
                orientation = value;
                ViewInfo.Scroll.OnLayoutChanged();
                ViewInfo.UpdateLayoutStrategies();
                OnPropertiesChanged();
            }
        }
        Orientation orientation;
        
        [DefaultValue(false), DevExpress.Utils.Localization.DXCategory(CategoryName.Layout), Description("Gets or sets whether the control is flipped horizontally (or vertically, if its StepProgressBar.Orientation is Vertical).")]
        public bool InversedProgressDirection {
            get { return inversedProgressDirection; }
            set {
                if(InversedProgressDirection == value)
                    return;
                inversedProgressDirection = value;
                ViewInfo.UpdateLayoutStrategy();
                ViewInfo.Scroll.OnLayoutChanged();
                OnPropertiesChanged();
            }
        }
        bool inversedProgressDirection;
        
        [DefaultValue(ScrollMode.Default), DevExpress.Utils.Localization.DXCategory(CategoryName.Behavior), Description("Gets or sets the scrollbar style. Step Progress Bar displays a scroll bar when its LayoutMode setting is Fixed, and there is not enough space to display all of the control items.")]
        public ScrollMode ScrollMode {
            get { return scrollMode; }
            set {
                if(scrollMode == value)
                    return;
                scrollMode = value;
                ViewInfo.Scroll.OnScrollModeChanged();
                OnPropertiesChanged();
            }
        }
        ScrollMode scrollMode;
        
        [DefaultValue(StepProgressBarLayoutMode.Default), DevExpress.Utils.Localization.DXCategory(CategoryName.Layout), Description("Gets or sets the item arrangement strategy.")]
        public StepProgressBarLayoutMode LayoutMode {
            get { return layoutMode; }
            set {
                if(LayoutMode == value)
                    return;
                ViewInfo.Scroll.OnLayoutChanging();
                layoutMode = value;
                ViewInfo.Scroll.OnLayoutChanged();
                OnPropertiesChanged();
            }
        }
        StepProgressBarLayoutMode layoutMode;

        [DefaultValue(ProgressMode.Default), DevExpress.Utils.Localization.DXCategory(CategoryName.Appearance), Description("Indicates the progress style of items.")]
        public ProgressMode ProgressMode {
            get { return progressMode; }
            set {
                if(ProgressMode == value)
                    return;
                progressMode = value;
                UpdateStates();
                OnPropertiesChanged();

            }
        }
        ProgressMode progressMode;
        
        bool ShouldSerializeIndicatorToContentBlockDistance() { return !(IndicatorToContentBlockDistance == DefaultDistance); }
        void ResetIndicatorToContentBlockDistance() { IndicatorToContentBlockDistance = DefaultDistance; }
        /// <summary>
        /// Default of 6 pixels shared by IndicatorToContentBlockDistance and
        /// DistanceBetweenContentBlockElements.
        /// </summary>
        protected virtual int DefaultDistance { get { return 6; } }

        [DevExpress.Utils.Localization.DXCategory(CategoryName.Layout), Description("Gets the distance between the item indicator and content blocks on both indicator sides.")]
        public int IndicatorToContentBlockDistance {
            get { return indicatorToContentBlockDistance; }
            set {
                if(IndicatorToContentBlockDistance == value)
                    return;
                indicatorToContentBlockDistance = value;
                OnPropertiesChanged();
            }
        }
        int indicatorToContentBlockDistance;
        
        bool ShouldSerializeDistanceBetweenContentBlockElements() { return !(DistanceBetweenContentBlockElements == DefaultDistance); }
        void ResetDistanceBetweenContentBlockElements() { DistanceBetweenContentBlockElements = DefaultDistance; }
        [DevExpress.Utils.Localization.DXCategory(CategoryName.Layout), Description("Gets or set the distance between the content block caption, description, and image.")]
        public int DistanceBetweenContentBlockElements {
            get { return distanceBetweenContentBlockElements; }
            set {
                if(DistanceBetweenContentBlockElements == value)
                    return;
                distanceBetweenContentBlockElements = value;
                OnPropertiesChanged();
            }
        }
        int distanceBetweenContentBlockElements;
        
        [DefaultValue(ContentAlignment.TopCenter), SmartTagProperty("Content Alignment", "", 3, SmartTagActionType.None), DevExpress.Utils.Localization.DXCategory(CategoryName.Layout), Description("Allows you to choose one of nine predefined positions where the control should place its items.")]
        public ContentAlignment ContentAlignment {
            get { return contentAlignment; }
            set {
                if(ContentAlignment == value)
                    return;
                contentAlignment = value;
                ViewInfo.UpdateLayoutStrategy();
                ViewInfo.Scroll.OnLayoutChanged();
                OnPropertiesChanged();
            }
        }
        ContentAlignment contentAlignment;
        
        [SmartTagProperty("Dock", "", 5, SmartTagActionType.CloseAfterExecute)]
        public override DockStyle Dock {
            get { return base.Dock; }
            set { base.Dock = value; }
        }
        
        [DefaultValue(true), DevExpress.Utils.Localization.DXCategory(CategoryName.Appearance), Description("Gets or sets whether the control should draw connectors between neighboring items. See the StepProgressBar class description for information on other available connector settings.")]
        public bool DrawConnectors {
            get { return drawConnectors; }
            set {
                if(DrawConnectors == value)
                    return;
                drawConnectors = value;
                OnPropertiesChanged();
            }
        }
        bool drawConnectors;
        
        bool ShouldSerializeShadowDrawMode() { return ShadowDrawMode != StepProgressBarShadowDrawMode.None; }
        void ResetShadowDrawMode() { ShadowDrawMode = StepProgressBarShadowDrawMode.None; }

        [Editor(typeof(AttributesEditor), typeof(UITypeEditor)), DevExpress.Utils.Localization.DXCategory(CategoryName.Appearance), Description("Gets or sets whether to add a glow effect to the indicators and connectors.")]
        public StepProgressBarShadowDrawMode ShadowDrawMode {
            get { return shadowDrawMode; }
            set {
                value = ConstrainShadowDrawModeValue(value);
                if(ShadowDrawMode == value)
                    return;
                shadowDrawMode = value;
                OnPropertiesChanged();
            }
        }
        StepProgressBarShadowDrawMode shadowDrawMode;
        /// <summary>
        /// A value without ActiveElements and without InactiveElements collapses to None, dropping
        /// any other bits it carried; a value with either flag is kept unchanged.
        /// </summary>
        StepProgressBarShadowDrawMode ConstrainShadowDrawModeValue(StepProgressBarShadowDrawMode value) {
            bool containsActive = value.HasFlag(StepProgressBarShadowDrawMode.ActiveElements);
            bool containsInactive = value.HasFlag(StepProgressBarShadowDrawMode.InactiveElements);
            if(!containsActive && !containsInactive)
                return StepProgressBarShadowDrawMode.None;
            return value;
        }
        
        bool ShouldSerializeShadowSize() { return !(ShadowSize == DefaultShadowSize); }
        void ResetShadowSize() { ShadowSize = DefaultShadowSize; }
        /// <summary>
        /// Default shadow size is 8 pixels; MaxShadowSize caps the setter at 24.
        /// </summary>
        protected int DefaultShadowSize {
            get { return 8; }
        }
        protected int MaxShadowSize {
            get { return 24; }
        }
        [DevExpress.Utils.Localization.DXCategory(CategoryName.Appearance), Description("")]
        public int ShadowSize {
            get { return shadowSize; }
            set {
                value = Math.Min(Math.Max(1, value), MaxShadowSize);
                if(ShadowSize == value)
                    return;
                shadowSize = value;
                OnPropertiesChanged();
            }
        }
        int shadowSize;
        
        bool ShouldSerializeIndicatorLineThickness() { return !(IndicatorLineThickness == DefaultThickness); }
        void ResetIndicatorLineThickness() { IndicatorLineThickness = DefaultThickness; }
        /// <summary>
        /// Default of 2 pixels shared by indicator and connector line thickness.
        /// </summary>
        protected virtual int DefaultThickness { get { return 2; } }
        
        [DevExpress.Utils.Localization.DXCategory(CategoryName.Appearance), Description("Gets or sets the outline width of item indicators. The outline width is zero if the item DrawMode (see StepProgressBarIndicatorOptions.ActiveStateDrawMode and StepProgressBarIndicatorOptions.InactiveStateDrawMode properties) equals None. See the StepProgressBar class description for information on other available indicator settings.")]
        public int IndicatorLineThickness {
            get { return indicatorLineThickness; }
            set {
                if(IndicatorLineThickness == value)
                    return;
                indicatorLineThickness = value;
                OnPropertiesChanged();
            }
        }
        int indicatorLineThickness;
        
        bool ShouldSerializeConnectorLineThickness() { return !(ConnectorLineThickness == DefaultThickness); }
        void ResetConnectorLineThickness() { ConnectorLineThickness = DefaultThickness; }
        [DevExpress.Utils.Localization.DXCategory(CategoryName.Appearance), Description("Specifies the width of all connectors (lines that connect neighboring items). See the StepProgressBar class description for information on other available connector settings.")]
        public int ConnectorLineThickness {
            get { return connectorLineThickness; }
            set {
                if(ConnectorLineThickness == value)
                    return;
                connectorLineThickness = value;
                OnPropertiesChanged();
            }
        }
        int connectorLineThickness;

        [DefaultValue(DefaultBoolean.Default), DevExpress.Utils.Localization.DXCategory(CategoryName.Appearance), Description("Gets or sets whether the control recognizes HTML tags in Content Blocks’, descriptions and captions.")]
        public DefaultBoolean AllowHtmlText {
            get { return allowHtmlTextCore; }
            set {
                if(AllowHtmlText == value)
                    return;
                allowHtmlTextCore = value;
                OnPropertiesChanged();
            }
        }
        DefaultBoolean allowHtmlTextCore;

        bool ShouldSerializeNullText() { return NullText != string.Empty; }
        void ResetNullText() { NullText = string.Empty; }
        [DevExpress.Utils.Localization.DXCategory(CategoryName.Appearance), Description("Gets or sets text that StepProgressBar displays when it has no items.")]
        public string NullText {
            get { return nullText; }
            set {
                if(value == null)
                    value = string.Empty;
                if(NullText == value)
                    return;
                nullText = value;
                OnPropertiesChanged();
            }
        }
        string nullText;
        #endregion
        #region Item Options
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content), DevExpress.Utils.Localization.DXCategory(CategoryName.Properties), Description("Provides access to settings that affect all items owned by this control. You can override these global settings for individual items: use the StepProgressBarItem.Options property.")]
        public StepProgressBarCommonItemOptions ItemOptions { get { return itemOptions; } }
        StepProgressBarCommonItemOptions itemOptions;
        StepProgressBarCommonItemOptions CreateItemOptions() => new StepProgressBarCommonItemOptions(this);

        /// <summary>
        /// Item options are marked dirty even during a batch; only the relayout is deferred until
        /// EndInit, which marks them dirty again and recalculates.
        /// </summary>
        void IStepProgressBarItemOptionsOwner.OnOptionsChanged() {
            this.ViewInfo.SetItemOptionsDirty();
            OnPropertiesChanged();
        }
        #endregion

        #region Images
        [Description("Gets or sets an image collection (ImageCollection or SvgImageCollection) assigned to this control. Once an image collection is assigned, you can use the ImageIndex or SvgImageIndex properties inside ImageOptions property sections to assign icons stored in these collections to elements."), DefaultValue((string)null)]
        [TypeConverter(typeof(ImageCollectionImagesConverter))]
        [DevExpress.Utils.Localization.DXCategory(CategoryName.Appearance)]
        public virtual object Images {
            get { return images; }
            set { if(images == value) return; images = value; OnPropertiesChanged(); }
        }
        object images;
        
        [Description("Gets or sets a collection of images that you can embed into captions/messages/tooltips in the control using the image HTML-inspired tag."), DefaultValue((string)null)]
        [TypeConverter(typeof(ImageCollectionImagesConverter))]
        [DevExpress.Utils.Localization.DXCategory(CategoryName.Appearance)]
        public object HtmlImages {
            get { return htmlImages; }
            set {
                if(htmlImages == value)
                    return;
                htmlImages = value;
                OnPropertiesChanged();
            }
        }
        object htmlImages;
        #endregion Images

        bool autoSize;
        [Description("Gets or sets whether this control automatically adjusts its size to fit the total size of its content."), DevExpress.Utils.Localization.DXCategory(CategoryName.Properties), RefreshProperties(RefreshProperties.All), Browsable(true), EditorBrowsable(EditorBrowsableState.Always), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible), DefaultValue(false)]
        public override bool AutoSize {
            get { return autoSize; }
            set {
                if(value == AutoSize)
                    return;
                autoSize = value;
                OnPropertiesChanged(true);
            }
        }
        /// <summary>
        /// Managed resources are released only when disposing is true: appearances are disposed and
        /// the field cleared, then the items are disposed, and the base class is disposed last.
        /// </summary>
        protected override void Dispose(bool disposing) {
            if(disposing) {
                if(Appearances != null) Appearances.Dispose();
                appearances = null;
                Items.Dispose();
            }
            base.Dispose(disposing);
        }

    }
}
