/*
 * Holds the appearance settings for highlighted tile groups, event argument types for tile context
 * buttons, and the design-time managers that add, remove, name and select tile groups and items on
 * a designer surface. GroupHighlightingProperties keeps two color/opacity pairs and exposes each
 * pair as one ARGB color. During layout serialization it writes only values that differ from the
 * defaults, and it resets to the defaults before a load. BaseTilesDesignTimeManager resolves
 * designer services lazily from the tile control's site and builds groups, items and elements from
 * types registered with the control's designer registrator. TileControlDesignTimeManagerBase
 * builds the popup menus, routes each menu click to add or remove logic, and reports additions and
 * removals through the component change service.
 */
namespace DevExpress.XtraEditors {
    using System;
    using System.Collections.Generic;
    using System.Drawing;
    using System.ComponentModel;
    using DevExpress.Utils.Design;
    using DevExpress.Utils.Serializing;
    using DevExpress.XtraEditors.Serializing;
    using DevExpress.Utils;
    using DevExpress.Utils.Serializing.Helpers;

    /// <summary>
    /// Carries the tile and the context item being customized; the setters are internal, so
    /// handlers outside the assembly can only read them.
    /// </summary>
    public class TileContextButtonCustomizeEventArgs : System.EventArgs {
        public ITileItem TileItem { get; internal set; }
        public DevExpress.Utils.ContextItem Item { get; internal set; }
    }
    /// <summary>
    /// Wraps the library's context button tooltip arguments and adds the tile they belong to; Item
    /// and Value read from the wrapped object on each access rather than holding their own copies.
    /// </summary>
    public class TileContextButtonToolTipEventArgs : System.EventArgs {
        public TileContextButtonToolTipEventArgs(ITileItem tileItem, DevExpress.Utils.ContextButtonToolTipEventArgs toolTipArgs) {
            this.TileItem = tileItem;
            this.contextToolTipArgs = toolTipArgs;
        }
        DevExpress.Utils.ContextButtonToolTipEventArgs contextToolTipArgs;
        public ITileItem TileItem { get; internal set; }
        public DevExpress.Utils.ContextItem Item => this.contextToolTipArgs.Item;
        public object Value => this.contextToolTipArgs.Value;
        /// <summary>
        /// Both accessors go to the wrapped arguments, so text a handler sets here is what the
        /// wrapped tooltip arguments carry afterwards.
        /// </summary>
        public string Text {
            get => this.contextToolTipArgs.Text;
            set => this.contextToolTipArgs.Text = value;
        }
    }
    /// <summary>
    /// ExpandableObjectConverter lets a property grid show the four mask settings as nested rows
    /// under the parent property.
    /// </summary>
    [TypeConverter(typeof(ExpandableObjectConverter))]
    public class GroupHighlightingProperties : ICloneable, IXtraSerializable, IXtraSerializableLayoutEx, INotifyPropertyChanged {
        /// <summary>
        /// Opacities are alpha values in 0..255, so 50 is about 20 percent opaque and 80 about 31
        /// percent for the hovered state.
        /// </summary>
        public const int DefaultMaskOpacity = 50;
        public const int DefaultHoveredMaskOpacity = 80;
        public static Color DefaultMaskColor = Color.White;
        public static Color DefaultHoveredMaskColor = Color.White;

        /// <summary>
        /// Opacities go through the validating setters; each opacity setter raises PropertyChanged,
        /// though nothing can be subscribed yet during construction.
        /// </summary>
        public GroupHighlightingProperties() {
            MaskOpacity = DefaultMaskOpacity;
            MaskColor = DefaultMaskColor;
            HoveredMaskOpacity = DefaultHoveredMaskOpacity;
            HoveredMaskColor = DefaultHoveredMaskColor;
        }

        Color hoveredMaskColor = DefaultHoveredMaskColor;
        /// <summary>
        /// The opacity fields start at 0 and only take their defaults in the constructor; Assign,
        /// Combine and Reset write them directly, bypassing the range check and change
        /// notification.
        /// </summary>
        Color maskColor = DefaultMaskColor; int maskOpacity, hoveredMaskOpacity;

        [DefaultValue(typeof(Color), "White"), XtraSerializableProperty(XtraSerializationFlags.Cached)]
        public Color MaskColor {
            get => maskColor;
            // Returns early on an equal color, so reassigning the same value raises no
            // PropertyChanged.
            set {
                if (maskColor == value) return;

                maskColor = value;
                OnPropertyChanged("MaskColor");
            }
        }

        [DefaultValue(DefaultMaskOpacity), XtraSerializableProperty(XtraSerializationFlags.Cached)]
        public int MaskOpacity {
            get => maskOpacity;
            // Out-of-range values throw a plain System.Exception before the field changes, e.g.
            // 255 is accepted while 256 or -1 throws; unlike the color setters, a valid value
            // raises PropertyChanged even when it equals the current one.
            set {
                if (value >= 0 && value <= 255) {
                    maskOpacity = value;
                    OnPropertyChanged("MaskOpacity");
                } else {
                    throw new System.Exception("Incorrect value (0 - 255)");
                }
            }
        }

        [DefaultValue(typeof(Color), "White"), XtraSerializableProperty(XtraSerializationFlags.Cached)]
        public Color HoveredMaskColor {
            get {
                return hoveredMaskColor;
            }
            set {
                if (hoveredMaskColor == value) return;
                hoveredMaskColor = value;
                OnPropertyChanged("HoveredMaskColor");
            }
        }

        /// <summary>
        /// Same 0..255 rule and notification behaviour as MaskOpacity, applied to the hovered
        /// state.
        /// </summary>
        [DefaultValue(DefaultHoveredMaskOpacity), XtraSerializableProperty(XtraSerializationFlags.Cached)]
        public int HoveredMaskOpacity {
            get => hoveredMaskOpacity;
            set {
                if (value >= 0 && value <= 255) {
                    hoveredMaskOpacity = value;
                    OnPropertyChanged("HoveredMaskOpacity");
                } else {
                    throw new System.Exception("Incorrect value (0 - 255)");
                }
            }
        }

        /// <summary>
        /// Hidden alias that returns StandardColorGroup.
        /// </summary>
        [Obsolete("Use StandardColorGroup")]
        [Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
        public Color StandartColorGroup => StandardColorGroup;

        /// <summary>
        /// Color.FromArgb(alpha, color) keeps the RGB of MaskColor and replaces its alpha; with the
        /// defaults this yields alpha 50 over white, i.e. (50, 255, 255, 255).
        /// </summary>
        [Browsable(false)]
        public Color StandardColorGroup => Color.FromArgb(MaskOpacity, MaskColor);

        /// <summary>
        /// Same combination for the hovered pair; the defaults give (80, 255, 255, 255).
        /// </summary>
        [Browsable(false)]
        public Color HoverColorGroup => Color.FromArgb(HoveredMaskOpacity, HoveredMaskColor);

        /// <summary>
        /// Returns fixed text regardless of the values, which is what a property grid shows on the
        /// collapsed row.
        /// </summary>
        public override string ToString() {
            return "AppearanceGroupHighlighting";
        }

        /// <summary>
        /// Clone goes through the virtual CloneCore so a derived class can return its own type. The
        /// copy starts with the constructor's defaults and then takes the source's values through
        /// Assign. PropertyChanged subscribers are not carried over.
        /// </summary>
        public object Clone() {
            return CloneCore();
        }
        protected virtual GroupHighlightingProperties CloneCore() {
            GroupHighlightingProperties res = new GroupHighlightingProperties();
            res.Assign(this);
            return res;
        }

        /// <summary>
        /// A null source leaves this instance unchanged. Opacities are copied field to field, so
        /// neither a notification nor a range check happens for them, while the colors go through
        /// their setters and notify only when they differ.
        /// </summary>
        public void Assign(GroupHighlightingProperties properties) {
            if (properties == null) return;
            maskOpacity = properties.maskOpacity;
            MaskColor = properties.MaskColor;
            hoveredMaskOpacity = properties.hoveredMaskOpacity;
            HoveredMaskColor = properties.HoveredMaskColor;
        }

        /// <summary>
        /// Fills in only the settings that still equal their defaults, taking them from the other
        /// instance, so settings already customized here win. Example: this has MaskOpacity 120 and
        /// the default white MaskColor, the other has 200 and red; the result keeps 120 and takes
        /// red.
        /// </summary>
        public void Combine(GroupHighlightingProperties properties) {
            if (properties == null) return;
            if (maskOpacity == DefaultMaskOpacity)
                maskOpacity = properties.maskOpacity;
            if (MaskColor == DefaultMaskColor)
                MaskColor = properties.MaskColor;
            if (hoveredMaskOpacity == DefaultHoveredMaskOpacity)
                hoveredMaskOpacity = properties.hoveredMaskOpacity;
            if (HoveredMaskColor == DefaultHoveredMaskColor)
                HoveredMaskColor = properties.HoveredMaskColor;
        }

        /// <summary>
        /// True as soon as any one of the four settings differs from its default; the same
        /// comparisons decide each property in AllowProperty.
        /// </summary>
        public bool ShouldSerialize() {
            return maskOpacity != DefaultMaskOpacity || MaskColor != DefaultMaskColor || hoveredMaskOpacity != DefaultHoveredMaskOpacity || HoveredMaskColor != DefaultHoveredMaskColor;
        }
        /// <summary>
        /// Writes the opacities directly, with no PropertyChanged for them, and the colors through
        /// their setters, which notify only if the colors were not already at the default.
        /// </summary>
        public void Reset() {
            maskOpacity = DefaultMaskOpacity;
            MaskColor = DefaultMaskColor;
            hoveredMaskOpacity = DefaultHoveredMaskOpacity;
            HoveredMaskColor = DefaultHoveredMaskColor;
        }
        #region IXtraSerializable implementation
        /// <summary>
        /// Positive while serialization is in progress, negative during deserialization and zero
        /// otherwise; start and end calls must come in pairs for the counter to return to zero.
        /// </summary>
        int xtraSerializableState;
        bool IsSerializing { get { return xtraSerializableState > 0; } }
        bool IsDeserializing { get { return xtraSerializableState < 0; } }
        void IXtraSerializable.OnStartSerializing() {
            xtraSerializableState++;
        }
        void IXtraSerializable.OnEndSerializing() {
            xtraSerializableState--;
        }
        void IXtraSerializable.OnStartDeserializing(LayoutAllowEventArgs e) {
            xtraSerializableState--;
        }
        void IXtraSerializable.OnEndDeserializing(string restoredVersion) {
            xtraSerializableState++;
        }
        /// <summary>
        /// While saving, only settings that differ from the defaults are written and any other
        /// property name is refused; while loading or outside serialization every property is
        /// allowed.
        /// </summary>
        bool IXtraSerializableLayoutEx.AllowProperty(OptionsLayoutBase options, string propertyName, int id) {
            if(IsSerializing) {
                switch(propertyName) {
                    case "MaskOpacity": return maskOpacity != DefaultMaskOpacity;
                    case "MaskColor": return MaskColor != DefaultMaskColor;
                    case "HoveredMaskOpacity": return hoveredMaskOpacity != DefaultHoveredMaskOpacity;
                    case "HoveredMaskColor": return HoveredMaskColor != DefaultHoveredMaskColor;
                }
                return false;
            }
            return true;
        }
        /// <summary>
        /// Runs during deserialization so that properties absent from the saved layout, which were
        /// skipped as defaults when it was written, end up at their defaults instead of keeping
        /// their current values.
        /// </summary>
        void IXtraSerializableLayoutEx.ResetProperties(OptionsLayoutBase options) {
            if(IsDeserializing)
                Reset();
        }
        #endregion
        [Browsable(false)]
        public event PropertyChangedEventHandler PropertyChanged;
        /// <summary>
        /// Raised synchronously with the property name as given; no check here that the value
        /// actually changed.
        /// </summary>
        void OnPropertyChanged(string propertyName) {
            if (PropertyChanged != null)
                PropertyChanged(this, new PropertyChangedEventArgs(propertyName));
        }
    }
    /// <summary>
    /// Shared design-time logic for tile controls: lazy service lookup, creation of groups, items
    /// and elements from registered types, and menu entries for registered custom classes.
    /// </summary>
    public class BaseTilesDesignTimeManager : BaseDesignTimeManager {
        public DevExpress.Utils.Design.BaseDesignTimeManager GetBase() { return this; }
        public TileControlDesignerRegistratorBase Registrator { get; private set; }
        public ITileControl TileControl { get; private set; }
        public IComponent Component { get; private set; }

        System.ComponentModel.Design.Serialization.INameCreationService nameService;
        /// <summary>
        /// Looked up from the tile control's site on first access and cached; a lookup that returns
        /// null is repeated on the next access because the null check runs each time.
        /// </summary>
        public System.ComponentModel.Design.Serialization.INameCreationService NameService {
            get {
                if (nameService == null) {
                    nameService = this.TileControl.Site.GetService(typeof(System.ComponentModel.Design.Serialization.INameCreationService)) as System.ComponentModel.Design.Serialization.INameCreationService;
                }
                return nameService;
            }
        }

        System.ComponentModel.Design.IComponentChangeService componentChangeService;
        /// <summary>
        /// Resolved and cached the same way as NameService; its OnComponentChanged calls tell the
        /// designer that a component was modified.
        /// </summary>
        public System.ComponentModel.Design.IComponentChangeService ComponentChangeService {
            get {
                if (componentChangeService == null) {
                    componentChangeService = this.TileControl.Site.GetService(typeof(System.ComponentModel.Design.IComponentChangeService)) as System.ComponentModel.Design.IComponentChangeService;
                }
                return componentChangeService;
            }
        }
        /// <summary>
        /// The ComponentRemoved handler is attached only when a component is given, so a manager
        /// built with a null component never reacts to removals. The registrator comes only from
        /// controls implementing ISupportDesignerRegistration; otherwise it stays null and the
        /// create methods fall back to the plain types.
        /// </summary>
        public BaseTilesDesignTimeManager(IComponent component, ITileControl tileControl) : base(component, tileControl.Site) {
            this.TileControl = tileControl;
            this.Component = component;
            if (Component != null)
                ComponentChangeService.ComponentRemoved += OnComponentRemoved;
            if (tileControl is ISupportDesignerRegistration)
                this.Registrator = ((ISupportDesignerRegistration)tileControl).DesignerRegistrator;
        }

        /// <summary>
        /// A null component or a missing service turns this into a no-op; nulls for member and
        /// values report a change to the component as a whole.
        /// </summary>
        public void ComponentChanged(IComponent comp) {
            if(ComponentChangeService != null && comp != null) {
                ComponentChangeService.OnComponentChanged(comp, null, null, null);
            }
        }

        /// <summary>
        /// Empty here; TileControlDesignTimeManagerBase overrides it to detach removed controls,
        /// groups and items.
        /// </summary>
        protected virtual void OnComponentRemoved(object sender, System.ComponentModel.Design.ComponentEventArgs e) {
        }

        /// <summary>
        /// Activator.CreateInstance needs a public parameterless constructor; an object that is not
        /// a T becomes null through the as-cast, which the callers treat as a cue to fall back.
        /// </summary>
        T CreateInstanceCore<T>(Type type) where T : class {
            return Activator.CreateInstance(type) as T;
        }
        /// <summary>
        /// Order of choice: the requested custom class if its name is registered among custom
        /// groups; else, only when no class was requested, the first registered group type; else a
        /// plain TileGroup. A requested but unregistered class goes straight to the plain
        /// TileGroup, not to the first registered type.
        /// </summary>
        public TileGroup CreateNewGroup(TileControlClassInfo customClass = null) {
            if(Registrator != null) {
                if(customClass != null) {
                    if(Registrator.CustomGroups.Contains(customClass.Name)) {
                        var customType = customClass.Type;
                        var created = CreateInstanceCore<TileGroup>(customType);
                        if(created != null) return created;
                    }
                }
                else if(Registrator.Groups.Count > 0) {
                    var defaultType = Registrator.Groups[0].Type;
                    var created = CreateInstanceCore<TileGroup>(defaultType);
                    if(created != null) return created;
                }
            }
            return new TileGroup();
        }
        /// <summary>
        /// Same three-step choice as CreateNewGroup, using the custom item and item registrations.
        /// </summary>
        public TileItem CreateNewItem(TileControlClassInfo customClass = null) {
            if(Registrator != null) {
                if(customClass != null) {
                    if(Registrator.CustomItems.Contains(customClass.Name)) {
                        var customType = customClass.Type;
                        var created = CreateInstanceCore<TileItem>(customType);
                        if(created != null) return created;
                    }
                }
                else if(Registrator.Items.Count > 0) {
                    var defaultType = Registrator.Items[0].Type;
                    var created = CreateInstanceCore<TileItem>(defaultType);
                    if(created != null) return created;
                }
            }
            return new TileItem();
        }
        /// <summary>
        /// There is no custom-class path here: the first registered element type is used when any
        /// exists, otherwise a plain TileItemElement.
        /// </summary>
        public TileItemElement CreateNewElement() {
            if(Registrator != null && Registrator.Elements.Count > 0) {
                var defaultType = Registrator.Elements[0].Type;
                var created = CreateInstanceCore<TileItemElement>(defaultType);
                if(created != null) return created;
            }
            return new TileItemElement();
        }
        /// <summary>
        /// One "Add &lt;name&gt;" entry per registered custom item class. The class info rides in
        /// the Tag so the click handler knows what to create, and entries are disabled while the
        /// control is in its debugging state.
        /// </summary>
        protected List<DevExpress.Utils.Menu.DXMenuItem> PrepareCustomItems() {
            var res = new List<DevExpress.Utils.Menu.DXMenuItem>();
            if(Registrator != null) {
                foreach(var customClass in Registrator.CustomItems) {
                    var createAdd = new DevExpress.Utils.Menu.DXMenuItem() { Caption = "Add " + customClass.Name, Tag = customClass };
                    createAdd.Click += this.OnAddCustomItemClick;
                    createAdd.Enabled = !TileControl.DebuggingState;
                    res.Add(createAdd);
                }
            }
            return res;
        }
        /// <summary>
        /// Mirror of PrepareCustomItems for custom group classes.
        /// </summary>
        protected List<DevExpress.Utils.Menu.DXMenuItem> PrepareCustomGroups() {
            var res = new List<DevExpress.Utils.Menu.DXMenuItem>();
            if(Registrator != null) {
                foreach(var customClass in Registrator.CustomGroups) {
                    var createAdd = new DevExpress.Utils.Menu.DXMenuItem() { Caption = "Add " + customClass.Name, Tag = customClass };
                    createAdd.Click += this.OnAddCustomGroupClick;
                    createAdd.Enabled = !TileControl.DebuggingState;
                    res.Add(createAdd);
                }
            }
            return res;
        }

        /// <summary>
        /// Empty hooks; TileControlDesignTimeManagerBase overrides both to read the class info from
        /// the clicked entry's Tag.
        /// </summary>
        protected virtual void OnAddCustomItemClick(object sender, EventArgs e) { }
        protected virtual void OnAddCustomGroupClick(object sender, EventArgs e) { }
        /// <summary>
        /// Without a class argument these pick the first registered type, or the plain type if none
        /// is registered.
        /// </summary>
        public TileItem CreateDefaultItem() {
            return CreateNewItem();
        }
        public TileGroup CreateDefaultGroup() {
            return CreateNewGroup();
        }
        public TileItemElement CreateDefaultElement() {
            return CreateNewElement();
        }
    }
    /// <summary>
    /// Adds the concrete designer commands: resolving the current group and item from the component
    /// or the selection, adding and removing them with naming and container registration, and
    /// building the right-click menus.
    /// </summary>
    public class TileControlDesignTimeManagerBase : BaseTilesDesignTimeManager, ITileControlDesignManager {
        public object GetGroup() { return TileGroup; }
        public object GetItem() { return TileItem; }
        public TileControlDesignTimeManagerBase(IComponent component, ITileControl tileControl) : base(component, tileControl) { }

        /// <summary>
        /// A removed tile control has its groups removed one by one from index 0, because each
        /// RemoveGroup call shrinks the collection. For a removed item or group,
        /// removeFromContainer is false, since ComponentRemoved reports a component already leaving
        /// the container.
        /// </summary>
        protected override void OnComponentRemoved(object sender, System.ComponentModel.Design.ComponentEventArgs e) {
            TileControl targetControl = e.Component as TileControl;
            if(targetControl != null) {
                //remove it from parent collections
                while(targetControl.Groups.Count > 0)
                    RemoveGroup(targetControl.Groups[0]);
                return;
            }
            if(e.Component is TileItem) {
                RemoveItem((TileItem)e.Component, false);
                return;
            }
            if(e.Component is TileGroup) {
                RemoveGroup((TileGroup)e.Component, false);
            }
        }

        #region properties
        /// <summary>
        /// Precedence: the managed component if it is a group, then the group of the current
        /// TileItem, then the first TileGroup in the selection, else null. The selection service is
        /// queried on every read, so the result follows the current selection.
        /// </summary>
        public TileGroup TileGroup {
            get {
                if(Component is TileGroup)
                    return (TileGroup)Component;

                if(TileItem != null)
                    return TileItem.Group;

                System.Collections.ICollection col = SelectionService.GetSelectedComponents();
                foreach(IComponent comp in col) {
                    if(comp is TileGroup)
                        return (TileGroup)comp;
                }
                return null;
            }
        }
        /// <summary>
        /// The managed component wins if it is an item; otherwise the selection is scanned in order
        /// and the first base tile or TileItem found decides. A base tile is mapped through the
        /// control, which can yield null and still ends the scan.
        /// </summary>
        public TileItem TileItem {
            get {
                if(Component is TileItem)
                    return (TileItem)Component;

                System.Collections.ICollection col = SelectionService.GetSelectedComponents();
                foreach(IComponent comp in col) {
                    if(IsWinUIBaseTile(comp)) {
                        return GetTileItemByBaseTile(comp);
                    }
                    if(comp is TileItem)
                        return (TileItem)comp;
                }
                return null;
            }
        }
        /// <summary>
        /// Matches by type name only: true when the component's own type or its direct base type is
        /// named "BaseTile", so a class two levels below it is not recognised.
        /// </summary>
        protected virtual bool IsWinUIBaseTile(IComponent component) {
            if(component == null) {
                return false;
            }
            bool isBaseTile1 = component.GetType().Name.Equals("BaseTile");
            bool isBaseTile2 = component.GetType().BaseType.Name.Equals("BaseTile");
            return isBaseTile2 | isBaseTile1;
        }
        /// <summary>
        /// Only controls implementing ITileItemProvider can map a base tile to its TileItem; for
        /// any other control the result is null.
        /// </summary>
        protected virtual TileItem GetTileItemByBaseTile(object baseTile) {
            if(this.TileControl is ITileItemProvider) {
                return (this.TileControl as ITileItemProvider).GetTileItem(baseTile);
            }
            return null;
        }
        bool IsSelected {
            get { return isSelectedCore; }
        }
        bool isSelectedCore;

        /// <summary>
        /// Going from selected to not selected repaints the whole client area so that selection
        /// marks drawn earlier disappear; becoming selected only stores the flag.
        /// </summary>
        void OnSelectChange(bool value) {
            if(IsSelected && !value) TileControl.Invalidate(TileControl.ClientRectangle);
            isSelectedCore = value;
        }
        #endregion
        #region Commands handlers
        public virtual void OnAddTileGroupClick() {
            OnAddTileGroupClick(null);
        }
        /// <summary>
        /// Does nothing while the control is debugging. The new group joins the control's Groups
        /// and then the container, is named by the name service against that container, and finally
        /// the control is reported as changed.
        /// </summary>
        public virtual void OnAddTileGroupClick(TileControlClassInfo customClass = null) {
            if(TileControl.DebuggingState) return;
            TileGroup group = CreateNewGroup(customClass);
            TileControl.Groups.Add(group);
            if(TileControl.Container != null)
                TileControl.Container.Add(group);

            group.Name = NameService.CreateName(TileControl.Container, group.GetType());
            ComponentChangeService.OnComponentChanged(TileControl, null, null, null);
        }
        public void OnRemoveTileGroupClick(object group) {
            if(group is TileGroup)
                OnRemoveTileGroupClick(group as TileGroup);
        }
        public virtual void OnRemoveTileGroupClick(TileGroup group) {
            this.RemoveGroup(group);
        }
        public virtual void OnAddTileItemClick() {
            OnAddTileItemClick(false);
        }
        public virtual void OnAddLargeTileItemClick() {
            OnAddTileItemClick(true);
        }
        /// <summary>
        /// Accepts a boolean, where true means wide and false means medium, or a TileItemSize; any
        /// other argument is ignored.
        /// </summary>
        public void OnAddTileItemClick(object islarge) {
            if(islarge is bool) {
                OnAddTileItemClick((bool)islarge);
            } else {
                if(islarge is TileItemSize)
                    OnAddTileItemClick((TileItemSize)islarge, null);
            }
        }
        public virtual void OnAddTileItemClick(bool isLarge) {
            OnAddTileItemClick(isLarge ? TileItemSize.Wide : TileItemSize.Medium);
        }
        /// <summary>
        /// Needs a current TileGroup. The new item gets its Id from the group's control, cast to
        /// TileControl, and then a generated name that also becomes its initial text. It joins the
        /// group's Items before the container, and the group is reported as changed.
        /// </summary>
        public virtual void OnAddTileItemClick(TileItemSize itemType, TileControlClassInfo customClass = null) {
            if(TileGroup == null || TileControl.DebuggingState) return;
            TileItem item = CreateTileItem(itemType, customClass);
            item.Id = ((TileControl)TileGroup.Control).GetNextId();

            item.Name = NameService.CreateName(TileControl.Container, item.GetType());
            item.Text = item.Name;
            TileGroup.Items.Add(item);
            if(TileGroup.Container != null)
                TileGroup.Container.Add(item);
            ComponentChangeService.OnComponentChanged(TileGroup, null, null, null);
        }
        /// <summary>
        /// Builds the item through CreateNewItem and only then sets its size, so custom item types
        /// get the requested size as well.
        /// </summary>
        public TileItem CreateTileItem(TileItemSize itemSize, TileControlClassInfo customClass = null) {
            TileItem item = CreateNewItem(customClass);
            item.ItemSize = itemSize;
            return item;
        }


        /// <summary>
        /// The flag is on when the control itself is selected or when a current item or group can
        /// be resolved from the selection.
        /// </summary>
        protected override void OnDesignTimeSelectionChanged(object sender, System.EventArgs e) {
            base.OnDesignTimeSelectionChanged(sender, e);
            OnSelectChange(SelectionService.GetComponentSelected(TileControl) || this.TileItem != null || TileGroup != null);
        }
        public virtual void RemoveGroup(TileGroup group) { RemoveGroup(group, true); }
        /// <summary>
        /// Debugging state makes the whole call a no-op. Items go first, each taken from index 0
        /// and out of the container until the group is empty. The group then leaves the container,
        /// only when asked and only if it still has a control, and leaves the control's Groups, and
        /// the TileControl is reported as changed.
        /// </summary>
        public virtual void RemoveGroup(TileGroup group, bool removeFromContainer) {
            if(TileControl.DebuggingState) return;
            while(group.Items.Count > 0)
                RemoveItem(group.Items[0], true);
            if(removeFromContainer && group.Control != null)
                group.Control.Container.Remove(group);
            if(group.Control != null)
                group.Control.Groups.Remove(group);
            ComponentChangeService.OnComponentChanged(TileControl, null, null, null);
        }
        public virtual void RemoveItem(TileItem item) { RemoveItem(item, true); }
        /// <summary>
        /// The group is captured before the item leaves the group's Items, so the change can still
        /// be reported on it; an item without a group reports the TileControl instead. Container
        /// removal needs both a group and a control to reach the container.
        /// </summary>
        public virtual void RemoveItem(TileItem item, bool removeFromContainer) {
            if(TileControl.DebuggingState) return;
            TileGroup group = item.Group;
            if(removeFromContainer && item.Group != null && item.Group.Control != null)
                item.Group.Control.Container.Remove(item);
            if(item.Group != null)
                item.Group.Items.Remove(item);

            if(group != null) ComponentChangeService.OnComponentChanged(group, null, null, null);
            else ComponentChangeService.OnComponentChanged(TileControl, null, null, null);
        }
        public void OnRemoveTileItemClick(object item) {
            if(item is TileItem)
                OnRemoveTileItemClick(item as TileItem);
        }
        /// <summary>
        /// A null item is ignored; otherwise the removal also takes the item out of the container.
        /// </summary>
        public virtual void OnRemoveTileItemClick(TileItem item) {
            if(item == null) return;
            RemoveItem(item);
        }
        #endregion

        #region cmdhandlers
        protected virtual void OnAddTileGroupClick(object sender, System.EventArgs e) { OnAddTileGroupClick(); }
        /// <summary>
        /// The menu item's Tag must hold a TileLordeNorInfo, or the cast throws.
        /// </summary>
        protected virtual void OnRemoveTileGroupClick(object sender, System.EventArgs e) { OnRemoveTileGroupClick(((TileLordeNorInfo)((DevExpress.Utils.Menu.DXMenuItem)sender).Tag).Group); }
        protected virtual void OnAddMediumTileItemClick(object sender, System.EventArgs e) { OnAddTileItemClick(); }
        protected virtual void OnAddWideTileItemClick(object sender, System.EventArgs e) { OnAddLargeTileItemClick(); }
        protected virtual void OnAddSmallTileItemClick(object sender, System.EventArgs e) { OnAddTileItemClick(TileItemSize.Small); }
        protected virtual void OnAddLargeTileItemClick(object sender, System.EventArgs e) { OnAddTileItemClick(TileItemSize.Large); }
        /// <summary>
        /// These guards match OnAddTileItemClick's own, so when no item would be created the method
        /// stops here instead of reading the last item of a group that received nothing.
        /// </summary>
        protected virtual void OnAddTemplateItemClick(object sender, System.EventArgs e) {
            if(TileGroup == null || TileControl.DebuggingState) return;
            OnAddTileItemClick(TileItemSize.Medium);
            // The new item is assumed to be the last one in the group; if the template dialog is
            // cancelled it is taken out of the group's collection and out of the container.
            TileItem item = TileGroup.Items[TileGroup.Items.Count - 1];
            // The base OnEditTileTemplateClickCore returns OK, so the new item is kept unless an
            // override shows a dialog and gets another result.
            if(OnEditTileTemplateClickCore(item) != System.Windows.Forms.DialogResult.OK) {
                RemoveItem(item);
            }
        }
        /// <summary>
        /// The clicked entry's Tag must hold a TileItemViewInfo; FillDesignTimePopupMenu sets it
        /// from the hit info's ItemInfo.
        /// </summary>
        protected virtual void OnRemoveTileItemClick(object sender, System.EventArgs e) { OnRemoveTileItemClick(((TileItemViewInfo)((DevExpress.Utils.Menu.DXMenuItem)sender).Tag).Item); }
        /// <summary>
        /// The group and item menus differ only in their last entry: the template gallery for a
        /// group, Remove Item for an item.
        /// </summary>
        public virtual void ShowGroupMenu(TileControlHitInfo hitInfo) {
            var menu = new DevExpress.Utils.Menu.DXPopupMenu();
            FillDesignTimePopupMenu(menu, true, hitInfo);
            DevExpress.Utils.Menu.MenuManagerHelper.Standard.ShowPopupMenu(menu, TileControl.Control, hitInfo.HitPoint);
        }
        public virtual void ShowItemMenu(TileControlHitInfo hitInfo) {
            var menu = new DevExpress.Utils.Menu.DXPopupMenu();
            FillDesignTimePopupMenu(menu, false, hitInfo);
            DevExpress.Utils.Menu.MenuManagerHelper.Standard.ShowPopupMenu(menu, TileControl.Control, hitInfo.HitPoint);
        }
        /// <summary>
        /// Final order: Add Group, custom groups, Remove Group, then a separator before the four
        /// size entries, custom items, and one closing entry chosen by isGroupMenu. Each entry is
        /// disabled while the control is debugging, and the closing entry that is not chosen is
        /// never added.
        /// </summary>
        protected virtual void FillDesignTimePopupMenu(DevExpress.Utils.Menu.DXPopupMenu popupMenu, bool isGroupMenu, TileControlHitInfo hitInfo) {
            //Add group
            var createGroup = new DevExpress.Utils.Menu.DXMenuItem() { Caption = "Add Group", Tag = hitInfo.GroupInfo };
            createGroup.Click += this.OnAddTileGroupClick;
            createGroup.Enabled = !TileControl.DebuggingState;

            //Remove group
            var removeGroup = new DevExpress.Utils.Menu.DXMenuItem() { Caption = "Remove Group", Tag = hitInfo.GroupInfo };
            removeGroup.Click += this.OnRemoveTileGroupClick;
            removeGroup.Enabled = !TileControl.DebuggingState;

            //Add medium item
            var createItem = new DevExpress.Utils.Menu.DXMenuItem() { Caption = "Add Medium Item", Tag = hitInfo.ItemInfo };
            // BeginGroup places a separator above this entry, splitting the group commands from
            // the item commands.
            createItem.BeginGroup = true;
            createItem.Click += this.OnAddMediumTileItemClick;
            createItem.Enabled = !TileControl.DebuggingState;

            //Add wide item
            var createLarge = new DevExpress.Utils.Menu.DXMenuItem() { Caption = "Add Wide Item", Tag = hitInfo.ItemInfo };
            createLarge.Click += this.OnAddWideTileItemClick;
            createLarge.Enabled = !TileControl.DebuggingState;

            //Add Small item
            var createSmall = new DevExpress.Utils.Menu.DXMenuItem() { Caption = "Add Small Item", Tag = hitInfo.ItemInfo };
            createSmall.Click += this.OnAddSmallTileItemClick;
            createSmall.Enabled = !TileControl.DebuggingState;

            //Add Large item
            var createXLarge = new DevExpress.Utils.Menu.DXMenuItem() { Caption = "Add Large Item", Tag = hitInfo.ItemInfo };
            createXLarge.Click += this.OnAddLargeTileItemClick;
            createXLarge.Enabled = !TileControl.DebuggingState;

            //Add template item
            var createTemplate = new DevExpress.Utils.Menu.DXMenuItem() { Caption = "Add from Template Gallery", Tag = hitInfo.ItemInfo };
            createTemplate.Click += this.OnAddTemplateItemClick;
            createTemplate.Enabled = !TileControl.DebuggingState;

            //Remove item        
            var removeItem = new DevExpress.Utils.Menu.DXMenuItem() { Caption = "Remove Item", Tag = hitInfo.ItemInfo };
            removeItem.Click += this.OnRemoveTileItemClick;
            removeItem.Enabled = !TileControl.DebuggingState;

            var customItems = PrepareCustomItems();
            var customGroups = PrepareCustomGroups();

            popupMenu.Items.Add(createGroup);
            customGroups.ForEach(x => { popupMenu.Items.Add(x); });
            popupMenu.Items.Add(removeGroup);
            popupMenu.Items.Add(createItem);
            popupMenu.Items.Add(createLarge);
            popupMenu.Items.Add(createSmall);
            popupMenu.Items.Add(createXLarge);
            customItems.ForEach(x => { popupMenu.Items.Add(x); });
            if(isGroupMenu)
                popupMenu.Items.Add(createTemplate);
            else
                popupMenu.Items.Add(removeItem);
        }

        /// <summary>
        /// Custom items are created with TileItemSize.Default rather than a chosen size; the class
        /// info comes from the entry's Tag set in PrepareCustomItems.
        /// </summary>
        protected override void OnAddCustomItemClick(object sender, EventArgs e) {
            var customClass = sender as DevExpress.Utils.Menu.DXMenuItem;
            OnAddTileItemClick(TileItemSize.Default, customClass.Tag as TileControlClassInfo);
        }

        /// <summary>
        /// The Tag set in PrepareCustomGroups supplies the class; if its name is not registered,
        /// CreateNewGroup falls back to a plain TileGroup.
        /// </summary>
        protected override void OnAddCustomGroupClick(object sender, EventArgs e) {
            var customClass = sender as DevExpress.Utils.Menu.DXMenuItem;
            OnAddTileGroupClick(customClass.Tag as TileControlClassInfo);
        }

        #endregion
        /// <summary>
        /// The object overloads pass TileItem arguments on to the typed virtual hooks and ignore
        /// anything else; the hooks are empty here.
        /// </summary>
        public void OnEditFramesCollectionClickCore(object item) {
            if(item is TileItem)
                OnEditFramesCollectionClickCore(item as TileItem);
        }
        public virtual void OnEditFramesCollectionClickCore(TileItem item) {
        }
        public void OnEditElementsCollectionClickCore(object item) {
            if(item is TileItem)
                OnEditElementsCollectionClickCore(item as TileItem);
        }
        public virtual void OnEditElementsCollectionClickCore(TileItem item) {
        }
        /// <summary>
        /// A non-item argument reports OK without showing anything.
        /// </summary>
        public System.Windows.Forms.DialogResult OnEditTileTemplateClickCore(object item) {
            if(item is TileItem) {
                return OnEditTileTemplateClickCore(item as TileItem);
            }
            return System.Windows.Forms.DialogResult.OK;
        }
        public virtual System.Windows.Forms.DialogResult OnEditTileTemplateClickCore(TileItem item) {
            return System.Windows.Forms.DialogResult.OK;
        }
        /// <summary>
        /// The pen draws 5-pixel dashes separated by 5-pixel gaps and is disposed once the
        /// rectangle is drawn.
        /// </summary>
        public void DrawSelectionBounds(DevExpress.Utils.Drawing.GraphicsCache cache, Rectangle bounds, System.Drawing.Color color) {
            using(Pen pen = new Pen(Color.Red)) {
                pen.DashPattern = new float[] { 5, 5 };
                cache.Graphics.DrawRectangle(pen, bounds);
            }
        }
        /// <summary>
        /// Reports the whole control as changed, with no member or values.
        /// </summary>
        public virtual void FireChanged() {
            ComponentChangeService.OnComponentChanged(TileControl, null, null, null);
        }

        /// <summary>
        /// These explicit interface members forward to the base manager's implementations.
        /// </summary>
        bool ITileControlDesignManager.IsComponentSelected(object obj) {
            return IsComponentSelected(obj);
        }

        void ITileControlDesignManager.SelectComponent(object component) {
            SelectComponent(component);
        }
        void ITileControlDesignManager.DrawSelection(DevExpress.Utils.Drawing.GraphicsCache cache, Rectangle rect, System.Drawing.Color color) {
            DrawSelection(cache, rect, color);
        }
    }
}
