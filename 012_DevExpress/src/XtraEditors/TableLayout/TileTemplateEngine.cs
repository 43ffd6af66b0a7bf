/*
 * Implements the tile control interface without a real tile control, so a single tile item can be
 * laid out against a given rectangle. LayoutItem briefly places the item into a hidden default
 * group, lets the item's new view info compute the layout, then takes the item back out and
 * returns that view info. The other interface members return fixed values, forward to the owner
 * control, ignore calls, or throw NotSupportedException, as events, drag and drop, hit testing and
 * the back color do.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Data;
using DevExpress.LookAndFeel;
using DevExpress.Utils;
using DevExpress.Utils.DPI;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Drawing.Animation;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors.TableLayout;

public class TileTemplateEngine : ITileControl {
    /// <summary>
    /// Group info for the hidden default group. CreateItems is overridden empty, so this group info
    /// builds no item infos of its own.
    /// </summary>
    private class DummyGroupInfo : TileLordeNorInfo {
        public DummyGroupInfo(TileGroup group) : base(group) { }
        protected override void CreateItems() { }
    }
    /// <summary>
    /// View info whose group clip area is the owner control's whole client rectangle.
    /// </summary>
    public class TileEngineViewInfo : TileControlViewInfo {
        public TileEngineViewInfo(ITileControl iTileControl) : base(iTileControl) { }

        public override Rectangle GroupsClipBounds {
            get { return Owner.ClientRectangle; }
        }
    }

    private SizeF scaleFactor = new SizeF(1, 1);
    private ITileControlProperties properties;
    private TileGroupCollection groupsCore;
    private TileControlViewInfo viewInfo;
    private TileControlPainter painter;
    private TileControlNavigator navigator;
    private TileControlHandler handler;
    private ScaleHelper scaleDPI;
    private TileItemAppearances appearanceItem;
    /// <summary>
    /// Order matters here. Appearances, properties, painter and view info exist before the handler
    /// and navigator receive this engine. The default group is then added through the Groups
    /// collection, which that first access creates, and is paired with a dummy group info that
    /// shares the engine's view info.
    /// </summary>
    public TileTemplateEngine(Control control) {
        Owner = control;
        this.appearanceItem = new TileItemAppearances();
        this.properties = CreateProperties();
        this.painter = CreatePainter();
        this.viewInfo = CreateViewInfo();
        this.handler = new TileControlHandler(this);
        this.navigator = new TileControlNavigator(this);
        DefaultGroup = new TileGroup();
        ((ITileControl)this).Groups.Add(DefaultGroup);
        DefaultGroupInfo = new DummyGroupInfo(DefaultGroup);
        DefaultGroupInfo.ControlInfo = viewInfo;
    }
    /// <summary>
    /// These factories are called from the constructor, so an override runs before a derived
    /// class's own constructor body.
    /// </summary>
    protected virtual TileTemplateEngine.TileEngineViewInfo CreateViewInfo() {
        return new TileEngineViewInfo(this);
    }

    protected virtual TileControlPainter CreatePainter() {
        return new TileControlPainter();
    }
    protected virtual TileTemplateEngineProperties CreateProperties() {
        return new TileTemplateEngineProperties();
    }

    /// <summary>
    /// The hidden group and its info, used only by LayoutItem.
    /// </summary>
    private TileGroup DefaultGroup { get; set; }
    private TileLordeNorInfo DefaultGroupInfo { get; set; }


    /// <summary>
    /// Each call creates a fresh view info. defAppearance, when given, is copied into its default
    /// appearance before layout.
    /// </summary>
    public TileItemViewInfo LayoutItem(TileItem item, Rectangle bounds, AppearanceDefault defAppearance = null) {
        var result = item.CreateViewInfo();
        // The item is attached to the view info and to the default group only for the layout call.
        // The finally block detaches it even if layout throws, so no item stays in the default
        // group after the call.
        try {
            item.ItemInfo = result;
            DefaultGroup.Items.Add(item);
            result.GroupInfo = DefaultGroupInfo;
            if(defAppearance != null) { result.DefaultAppearance.Assign(defAppearance); }
            result.LayoutItem(bounds);
        } finally {
            item.ItemInfo = null;
            DefaultGroup.Items.Remove(item);
        }
        // The returned view info keeps the dummy group info as its GroupInfo.
        return result;
    }

    /// <summary>
    /// Only templated items carry a state here; any other item is left unchanged.
    /// </summary>
    public void SetItemState(TileItem item, ObjectState state) {
        if(item is TemplatedItem templatedItem) {
            templatedItem.State = state;
        }
    }
    #region ITileControl

    public Control Owner { get; private set; }
    /// <summary>
    /// Mouse capture always reads false, and writes are ignored.
    /// </summary>
    bool ITileControl.Capture {
        get {
            return false;
        }
        set {
        }
    }

    /// <summary>
    /// Created on first access, which the constructor triggers.
    /// </summary>
    TileGroupCollection ITileControl.Groups {
        get {
            if(groupsCore == null) {
                groupsCore = new TileGroupCollection(this);
            }
            return groupsCore;
        }
    }

    /// <summary>
    /// Ignored, as are Invalidate, BeginUpdate and EndUpdate below.
    /// </summary>
    void ITileControl.OnPropertiesChanged() {
    }

    TileControlViewInfo ITileControl.ViewInfo {
        get { return viewInfo; }
    }

    TileControlPainter ITileControl.SourcePainter {
        get { return painter; }
    }

    TileControlNavigator ITileControl.Navigator {
        get { return navigator; }
    }

    TileControlHandler ITileControl.Handler {
        get { return handler; }
    }

    void ITileControl.Invalidate(Rectangle rect) {
    }

    /// <summary>
    /// No animation host, so callers get null.
    /// </summary>
    ISupportXtraAnimation ITileControl.AnimationHost {
        get { return null; }
    }

    /// <summary>
    /// Reading the back color throws NotSupportedException.
    /// </summary>
    Color ITileControl.BackColor {
        get { throw new NotSupportedException(); }
    }

    Color ITileControl.SelectionColor {
        get { return Color.Empty; }
    }

    /// <summary>
    /// Bounds, client rectangle, point conversion, container, control, handle and enabled state all
    /// come from the owner control.
    /// </summary>
    Rectangle ITileControl.Bounds {
        get { return Owner.Bounds; }
    }

    Rectangle ITileControl.ClientRectangle {
        get { return Owner.ClientRectangle; }
    }

    bool ITileControl.AnimateArrival {
        get { return false; }
        set {
        }
    }

    Image ITileControl.BackgroundImage {
        get {
            return null;
        }
        set {
        }
    }

    /// <summary>
    /// No scroll bar; the setter is ignored.
    /// </summary>
    ScrollBarBase ITileControl.ScrollBar {
        get {
            return null;
        }
        set {
        }
    }

    void ITileControl.AddControl(Control control) {
    }

    bool ITileControl.ContainsControl(Control control) {
        return false;
    }

    /// <summary>
    /// Fixed values like this one are not changed by their setters.
    /// </summary>
    bool ITileControl.EnableItemDoubleClickEvent {
        get {
            return true;
        }
        set {
        }
    }

    int ITileControl.Position {
        get {
            return 0;
        }
        set {
        }
    }

    void ITileControl.BeginUpdate() {
    }

    void ITileControl.EndUpdate() {
    }

    bool ITileControl.IsLockUpdate {
        get { return false; }
    }

    Point ITileControl.PointToClient(Point pt) {
        return Owner.PointToClient(pt);
    }

    Point ITileControl.PointToScreen(Point pt) {
        return Owner.PointToScreen(pt);
    }

    /// <summary>
    /// Passing null brings back the no-scale fallback used by ScaleDPI below.
    /// </summary>
    public void SetScaleDPI(ScaleHelper scaleDpi) {
        this.scaleDPI = scaleDpi;
    }
    /// <summary>
    /// Stores the value only; the interface's ScaleFactor reads the DPI scale helper instead.
    /// </summary>
    public void SetScaleFactor(SizeF scaleFactor) {
        this.scaleFactor = scaleFactor;
    }

    /// <summary>
    /// Taken from the DPI scale helper, not from the value passed to SetScaleFactor.
    /// </summary>
    SizeF ITileControl.ScaleFactor {
        get {
            return ScaleDPI.ScaleFactor; 
        }
    }

    ScaleHelper ITileControl.ScaleDPI {
        get {
            return ScaleDPI;
        }
    }

    /// <summary>
    /// Falls back to ScaleHelper.NoScale when no helper has been set.
    /// </summary>
    private ScaleHelper ScaleDPI {
        get {
            return scaleDPI == null ? ScaleHelper.NoScale : scaleDPI;
        }
    }

    Size ITileControl.DragSize {
        get {
            return Size.Empty;
        }
        set {
        }
    }

    void ITileControl.OnItemPress(TileItem tileItem) {
    }

    void ITileControl.OnItemClick(TileItem tileItem) {
    }

    void ITileControl.OnItemDoubleClick(TileItem tileItem) {
    }

    void ITileControl.OnRightItemClick(TileItem tileItem) {
    }

    void ITileControl.OnItemCheckedChanged(TileItem tileItem) {
    }

    /// <summary>
    /// Subscribing to or unsubscribing from any of the item events throws NotSupportedException.
    /// </summary>
    event TileItemClickEventHandler ITileControl.ItemClick {
        add { throw new NotSupportedException(); }
        remove { throw new NotSupportedException(); }
    }

    event TileItemClickEventHandler ITileControl.ItemDoubleClick {
        add { throw new NotSupportedException(); }
        remove { throw new NotSupportedException(); }
    }

    event TileItemClickEventHandler ITileControl.RightItemClick {
        add { throw new NotSupportedException(); }
        remove { throw new NotSupportedException(); }
    }

    event TileItemClickEventHandler ITileControl.ItemPress {
        add { throw new NotSupportedException(); }
        remove { throw new NotSupportedException(); }
    }

    /// <summary>
    /// The engine never takes focus.
    /// </summary>
    bool ITileControl.Focus() {
        return false;
    }

    bool ITileControl.AllowDrag {
        get { return false; }
    }

    bool ITileControl.AllowGlyphSkinning {
        get {
            return false;
        }
        set {
        }
    }

    bool ITileControl.AllowDragTilesBetweenGroups {
        get {
            return false;
        }
        set {
        }
    }

    event TileItemClickEventHandler ITileControl.ItemCheckedChanged {
        add { throw new NotSupportedException(); }
        remove { throw new NotSupportedException(); }
    }

    /// <summary>
    /// Scrolling, selection and dragging are turned off through fixed values.
    /// </summary>
    TileControlScrollMode ITileControl.ScrollMode {
        get {
            return TileControlScrollMode.None;
        }
        set {
        }
    }

    void ITileControl.SuspendAnimation() {
    }

    void ITileControl.ResumeAnimation() {
    }

    bool ITileControl.IsAnimationSuspended {
        get { return false; }
    }

    TileItem ITileControl.SelectedItem {
        get {
            return null;
        }
        set {
        }
    }

    event TileItemClickEventHandler ITileControl.SelectedItemChanged {
        add { throw new NotSupportedException(); }
        remove { throw new NotSupportedException(); }
    }


    event TileItemDragEventHandler ITileControl.StartItemDragging {
        add { throw new NotSupportedException(); }
        remove { throw new NotSupportedException(); }
    }

    event TileItemDragEventHandler ITileControl.EndItemDragging {
        add { throw new NotSupportedException(); }
        remove { throw new NotSupportedException(); }
    }

    bool ITileControl.IsDesignMode {
        get { return false; }
    }

    ISite ITileControl.Site {
        get { return null; }
    }

    IContainer ITileControl.Container {
        get { return Owner.Container; }
    }

    Control ITileControl.Control {
        get { return Owner; }
    }

    /// <summary>
    /// Drag raising throws NotSupportedException; AllowDrag above is false.
    /// </summary>
    TileItemDragEventArgs ITileControl.RaiseStartItemDragging(TileItem item) {
        throw new NotSupportedException();
    }

    TileItemDragEventArgs ITileControl.RaiseEndItemDragging(TileItem item, TileGroup targetGroup) {
        throw new NotSupportedException();
    }

    void ITileControl.RaiseItemDropped(TileItem item, bool canceled) {
        throw new NotSupportedException();
    }

    /// <summary>
    /// The item appearances created in the constructor. The text appearances below throw instead.
    /// </summary>
    TileItemAppearances ITileControl.AppearanceItem {
        get { return appearanceItem; }
    }

    AppearanceObject ITileControl.AppearanceText {
        get { throw new NotSupportedException(); }
    }

    AppearanceObject ITileControl.AppearanceGroupText {
        get { throw new NotSupportedException(); }
    }

    BorderStyles ITileControl.BorderStyle {
        get {
            return BorderStyles.Default;
        }
        set {
        }
    }

    /// <summary>
    /// Always the default look and feel.
    /// </summary>
    UserLookAndFeel ITileControl.LookAndFeel {
        get { return UserLookAndFeel.Default; }
    }

    bool ITileControl.IsHandleCreated {
        get { return Owner.IsHandleCreated; }
    }

    /// <summary>
    /// Reading Control.Handle creates the owner's window handle if it does not exist yet.
    /// </summary>
    IntPtr ITileControl.Handle {
        get { return Owner.Handle; }
    }

    object ITileControl.Images {
        get {
            return null;
        }
        set {
        }
    }

    object ITileControl.HtmlImages {
        get {
            return null;
        }
        set {
        }
    }

    /// <summary>
    /// A fixed fade time of 100; the setter is ignored.
    /// </summary>
    int ITileControl.ScrollButtonFadeAnimationTime {
        get {
            return 100;
        }
        set {
        }
    }

    TileControlHitInfo ITileControl.CalcHitInfo(Point pt) {
        throw new NotSupportedException();
    }

    string ITileControl.Text {
        get {
            return string.Empty;
        }
        set {
        }
    }

    /// <summary>
    /// Follows the owner's enabled state; setting it has no effect.
    /// </summary>
    bool ITileControl.Enabled {
        get {
            return Owner.Enabled;
        }
        set {
        }
    }

    bool ITileControl.AutoSelectFocusedItem {
        get {
            return true;
        }
        set {
        }
    }

    bool ITileControl.AllowItemContentAnimation {
        get {
            return false;
        }
    }

    bool ITileControl.AllowSelectedItem {
        get {
            return false;
        }
    }

    bool ITileControl.AllowDisabledStateIndication {
        get {
            return true;
        }
        set {
        }
    }

    /// <summary>
    /// No context buttons: null for the collection and its options, and the raise methods below do
    /// nothing.
    /// </summary>
    ContextItemCollection ITileControl.ContextButtons {
        get {
            return null;
        }
    }

    ContextItemCollectionOptions ITileControl.ContextButtonOptions {
        get {
            return null;
        }
    }

    void ITileControl.RaiseContextItemClick(ContextItemClickEventArgs e) {
    }

    void ITileControl.RaiseContextButtonCustomize(ITileItem tileItem, ContextItem item) {
    }

    void ITileControl.RaiseCustomContextButtonToolTip(ITileItem tileItem, ContextButtonToolTipEventArgs e) {
    }

    /// <summary>
    /// The properties made by CreateProperties in the constructor.
    /// </summary>
    ITileControlProperties ITileControl.Properties {
        get { return properties; }
    }

    bool ITileControl.DebuggingState {
        get {
            return false;
        }
    }

    void ITileControl.UpdateSmartTag() {
    }

    /// <summary>
    /// Custom tile drawing is reported as absent, and its raise method does nothing.
    /// </summary>
    bool ITileControl.HasCustomDrawTileHandler {
        get {
            return false;
        }
    }

    void ITileControl.RaiseCustomDrawTile(TileCustomDrawEventArgs e) {
    }
    #endregion

    #region start bind dialog

    static Image imgBindingField;
    /// <summary>
    /// Loaded from an embedded resource in the TileControl assembly on first access and cached in a
    /// static field shared by every engine.
    /// </summary>
    protected internal static Image ImgBindingField {
        get {
            if(imgBindingField == null) {
                imgBindingField = ResourceImageHelperCore.CreateImageFromResources("DevExpress.XtraEditors.TileControl.Images.DesignBindingField.png", typeof(TileControl).Assembly);
            }
            return imgBindingField;
        }
    }
    static Image imgBindingImage;
    /// <summary>
    /// Loaded and shared the same way as the binding field image.
    /// </summary>
    protected internal static Image ImgBindingImage {
        get {
            if(imgBindingImage == null) {
                imgBindingImage = ResourceImageHelperCore.CreateImageFromResources("DevExpress.XtraEditors.TileControl.Images.DesignBindingImage.png", typeof(TileControl).Assembly);
            }
            return imgBindingImage;
        }
    }
    static DefaultEditorsRepository defaultEditorsRepository;
    /// <summary>
    /// Created on first access and shared by every engine.
    /// </summary>
    protected internal static DefaultEditorsRepository DefaultEditorsRepository {
        get {
            if(defaultEditorsRepository == null) {
                defaultEditorsRepository = new DefaultEditorsRepository();
            }
            return defaultEditorsRepository;
        }
    }
    #endregion
}
