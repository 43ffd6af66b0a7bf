/*
 * Represents one step of a StepProgressBar, with two content blocks, a state, a progress value
 * clamped to 0..100, appearance, options, a lazily created view info and a painter. State and
 * Progress drive each other. Setting State to Active moves progress to 100, and setting it to
 * Inactive moves it to 0, unless an internal caller keeps an in-progress value. Reaching 100
 * activates the item; any other value asks the owner to select the previous item. The owner link
 * is set by the item collection, and most notifications go to the owner, doing nothing while the
 * item is detached.
 */
namespace DevExpress.XtraEditors {
    using System;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.ComponentModel.Design;
    using System.Linq;
    using System.Windows.Forms;
    using DevExpress.Data;
    using DevExpress.Utils;
    using DevExpress.XtraEditors.ViewInfo;
    using DevExpress.XtraEditors.Drawing;
    using DevExpress.Utils.Gesture;
    using DevExpress.Utils.Design;
    using DevExpress.XtraEditors.Registrator;
    using DevExpress.Utils.Design.SmartTag;
    using DevExpress.Utils.Serializing;
    using DevExpress.Utils.Paint;

    [DesignTimeVisible(false), ToolboxItem(false)]
    [Designer("DevExpress.XtraEditors.Design.StepProgressBarItemDesigner, DevExpress.XtraEditors.v24.1.Design", typeof(System.ComponentModel.Design.IDesigner))]
    [SmartTagSupport(typeof(StepProgressBarItemBoundsProvider), SmartTagSupportAttribute.SmartTagCreationMode.UseGlyph)]
    public class StepProgressBarItem : Component, IStepProgressBarAppearanceOwner, IStepProgressBarItemOptionsOwner, IImageListOwner {
        /// <summary>
        /// Used only when the component has no Site. A sited item reports its site name instead.
        /// </summary>
        string name;
        readonly StepProgressBarItemContentBlock contentBlock1;
        readonly StepProgressBarItemContentBlock contentBlock2;
        StepProgressBarItemState state;
        int progress;
        /// <summary>
        /// Progress is clamped into the range [MinProgress, MaxProgress].
        /// </summary>
        const int MaxProgress = 100;
        const int MinProgress = 0;
        /// <summary>
        /// True while progress lies strictly between 0 and 100. While it is true, SetStateCore
        /// keeps the current progress instead of snapping it.
        /// </summary>
        bool isInProgress;
        object tag;
        StepProgressBarItemAppearance appearance;
        StepProgressBar ownerControl;
        StepProgressBarItemViewInfo viewInfo;
        StepProgressBarItemOptions options;
        readonly StepProgressBarItemPainter painter;
        /// <summary>
        /// A new item starts Inactive, with progress 0 and no owner. Its view info is built on
        /// first access.
        /// </summary>
        public StepProgressBarItem() : base() {
            this.name = string.Empty;
            this.contentBlock1 = CreateContentBlock();
            this.contentBlock2 = CreateContentBlock();
            this.state = StepProgressBarItemState.Inactive;
            this.progress = MinProgress;
            this.isInProgress = false;
            this.tag = null;
            this.appearance = CreateAppearance();
            this.viewInfo = null;
            this.options = CreateOptions();
            this.painter = CreatePainter();
        }
        public StepProgressBarItem(string caption) : this() {
            // The caption goes to the second content block; the first block stays empty.
            this.ContentBlock2.Caption = caption;
        }

        [Browsable(false)]
        [XtraSerializableProperty]
        public string Name {
            get { return Site != null ? Site.Name : name; }
            set {
                // A null value is ignored. On a sited item the stored name is not visible, because
                // the getter returns Site.Name.
                if(value == null || Name == value) return;
                name = value;
            }
        }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content), DXCategory(CategoryName.Properties), Description("Provides access to the first content block of this item.")]
        public StepProgressBarItemContentBlock ContentBlock1 {
            get { return contentBlock1; }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content), DXCategory(CategoryName.Properties), Description("Provides access to the second content block of this item.")]
        public StepProgressBarItemContentBlock ContentBlock2 {
            get { return contentBlock2; }
        }

        protected StepProgressBarItemContentBlock CreateContentBlock() { return new StepProgressBarItemContentBlock(this); }

        [Browsable(false)]
        public bool IsFirstItem {
            get {
                if(OwnerControl == null) return false;
                return OwnerControl.Items.IndexOf(this) == 0;
            }
        }
        [Browsable(false)]
        public bool IsLastItem {
            get {
                if(OwnerControl == null) return false;
                return OwnerControl.Items.IndexOf(this) == OwnerControl.Items.Count - 1;
            }
        }
        /// <summary>
        /// Returns null when the item is detached, not in the owner's list, or first in the list.
        /// For example, the item at index 2 gets the item at index 1.
        /// </summary>
        public StepProgressBarItem GetPreviousItem() {
            if(OwnerControl == null) return null;
            int index = OwnerControl.Items.IndexOf(this);
            if(index < 0 || IsFirstItem) return null;
            return OwnerControl.Items[index - 1];
        }
        public StepProgressBarItem GetNextItem() {
            if(OwnerControl == null) return null;
            int index = OwnerControl.Items.IndexOf(this);
            if(index < 0 || IsLastItem) return null;
            return OwnerControl.Items[index + 1];
        }

        [DefaultValue(StepProgressBarItemState.Inactive), XtraSerializableProperty, DXCategory(CategoryName.Behavior), Description("Gets or sets whether this item is active (selected). To activate an item, you can also use StepProgressBar.SelectedItemIndex, StepProgressBar.SelectItem(StepProgressBarItem), and StepProgressBar.SelectNext() / StepProgressBar.SelectPrevious() properties and methods.")]
        public StepProgressBarItemState State {
            get { return state; }
            set {
                // SetState clears the in-progress flag first. A public state change therefore
                // always snaps progress to 0 or 100.
                if(State == value) return;
                SetState(value);
            }
        }

        /// <summary>
        /// Only intermediate values are serialized, because 0 and 100 follow from State. For
        /// example, 40 is written and 100 is not.
        /// </summary>
        bool ShouldSerializeProgress() {
            return Progress != MaxProgress && Progress != MinProgress;
        }
        void ResetProgress() {
            Progress = 0;
        }

        [DXCategory(CategoryName.Behavior), Description("Gets or sets the current progress towards this item.")]
        public int Progress {
            get { return progress; }
            set { SetProgressCore(value); }
        }

        /// <summary>
        /// Clamps first, so -5 becomes 0 and 150 becomes 100. An unchanged result returns before
        /// any event. SetStateCore passes false for isNeedUpdate to skip OnProgressChanged. The
        /// ProgressChanged events are still raised.
        /// </summary>
        void SetProgressCore(int value, bool isNeedUpdate = true) {
            value = Math.Max(MinProgress, Math.Min(value, MaxProgress));
            if(Progress == value) return;
            progress = value;
            if(isNeedUpdate) {
                OnProgressChanged();
                OnPropertiesChanged();
            }
            RaiseProgressChanged();
            OwnerControl?.RaiseItemProgressChanged(this);
        }

        /// <summary>
        /// The owner resets its items' in-progress flags before this item's flag is recomputed. A
        /// value of 100 activates the item through State. Any lower value, including 0, selects the
        /// previous index. For example, progress 60 on the item at index 3 asks the owner for index
        /// 2.
        /// </summary>
        protected virtual void OnProgressChanged() {
            OwnerControl?.ResetItemsInProgress();
            this.isInProgress = Progress != MaxProgress && Progress != MinProgress;
            if(Progress == MaxProgress) {
                State = StepProgressBarItemState.Active;
                return;
            }
            if(OwnerControl != null)
                OwnerControl.SetSelectedItemIndex(OwnerControl.Items.IndexOf(this) - 1, false);
        }

        [DXCategory(CategoryName.Data), DefaultValue(null), TypeConverter(typeof(Utils.Editors.ObjectEditorTypeConverter)), Editor(typeof(Utils.Editors.UIObjectEditor), typeof(System.Drawing.Design.UITypeEditor)), Description("Gets or sets a custom object associated with the current item.")]
        public object Tag {
            get { return tag; }
            set {
                // Compares references. Assigning the same object raises no notification.
                if(Tag == value) return;
                tag = value;
                OnPropertiesChanged();
            }
        }

        internal void ResetIsInProgress() {
            isInProgress = false;
        }

        /// <summary>
        /// Clears the in-progress flag, applies the state, then syncs the owner's selection with
        /// this item.
        /// </summary>
        void SetState(StepProgressBarItemState value) {
            this.ResetIsInProgress();
            SetStateCore(value);
            this.OwnerControl?.SetSelectedIndexByItem(this);
        }

        /// <summary>
        /// Unlike SetState, this path keeps the in-progress flag. While it is set, an intermediate
        /// value such as 40 survives the state change. StateChanged fires only when the value
        /// actually differs.
        /// </summary>
        internal void SetStateCore(StepProgressBarItemState value) {
            StepProgressBarItemState previous = state;
            state = value;

            if(!isInProgress) {
                SetProgressCore(value == StepProgressBarItemState.Active ? MaxProgress : MinProgress, false);
            }
            if(previous != value) {
                RaiseStateChanged();
            }
        }

        /// <summary>
        /// Keys into the component's Events list, shared by all instances.
        /// </summary>
        static readonly object stateChanged = new object();
        static readonly object progressChanged = new object();

        [Description("Occurs when the item state changes from Active to Inactive, or vice versa."), DXCategory(CategoryName.PropertyChanged)]
        public event EventHandler StateChanged {
            add { Events.AddHandler(stateChanged, value); }
            remove { Events.RemoveHandler(stateChanged, value); }
        }
        /// <summary>
        /// The handler is null when nobody has subscribed.
        /// </summary>
        protected void RaiseStateChanged() {
            EventHandler handler = (EventHandler)Events[stateChanged];
            if(handler != null) handler(this, new EventArgs());
        }
        [Description("Occurs when a specific item’s Progress property is changed."), DXCategory(CategoryName.PropertyChanged)]
        public event EventHandler ProgressChanged {
            add { Events.AddHandler(progressChanged, value); }
            remove { Events.RemoveHandler(progressChanged, value); }
        }
        protected void RaiseProgressChanged() {
            EventHandler handler = (EventHandler)Events[progressChanged];
            if(handler != null) handler(this, new EventArgs());
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content), DXCategory(CategoryName.Appearance), Description("Provides access to appearance settings for this item.")]
        public StepProgressBarItemAppearance Appearance {
            get { return appearance; }
        }

        protected StepProgressBarItemAppearance CreateAppearance() {
            return new StepProgressBarItemAppearance(this);
        }

        [Browsable(false)]
        public bool IsActive { get { return State == StepProgressBarItemState.Active; } }

        protected internal bool IsInProgress { get { return isInProgress; } }

        /// <summary>
        /// The view info is created on first read and then reused.
        /// </summary>
        protected internal StepProgressBarItemViewInfo ViewInfo {
            get {
                if(viewInfo == null) viewInfo = CreateViewInfo();
                return viewInfo;
            }
        }

        protected virtual StepProgressBarItemViewInfo CreateViewInfo() {
            return new StepProgressBarItemViewInfo(this);
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content), Description("Provides access to properties that allow you to override global item settings specified in the StepProgressBar.ItemOptions section."), DXCategory(CategoryName.Properties)]
        public StepProgressBarItemOptions Options { get { return options; } }

        StepProgressBarItemOptions CreateOptions() {
            return new StepProgressBarItemOptions(this, true);
        }

        protected internal virtual StepProgressBarItemPainter CreatePainter() {
            return new StepProgressBarItemPainter();
        }

        /// <summary>
        /// The first draw may create the view info through the ViewInfo property.
        /// </summary>
        internal void Draw(ControlGraphicsInfoArgs info) {
            painter.Draw(info, ViewInfo);
        }

        /// <summary>
        /// Removing the item from the owner's collection clears its owner link through
        /// OnRemoveComplete. The collection's Dispose loop relies on this to shrink.
        /// </summary>
        protected override void Dispose(bool disposing) {
            if(disposing) {
                OwnerControl?.Items.Remove(this);
                if(appearance != null) {
                    appearance.Dispose();
                }
                appearance = null;   
            }
            base.Dispose(disposing);
        }
        /// <summary>
        /// Does nothing while the item is detached.
        /// </summary>
        protected internal virtual void OnPropertiesChanged() {
            if(OwnerControl != null)
                OwnerControl.OnPropertiesChanged();
        }

        /// <summary>
        /// Called by the item collection on insert and replace, and with null on removal.
        /// </summary>
        internal void SetControl(StepProgressBar owner) {
            this.ownerControl = owner;
        }

        /// <summary>
        /// Marks the view info's options dirty before notifying, so the next layout picks up the
        /// new options.
        /// </summary>
        void IStepProgressBarItemOptionsOwner.OnOptionsChanged() {
            this.ViewInfo.SetOptionsDirty();
            OnPropertiesChanged();
        }

        /// <summary>
        /// Images come from the owner control and are null while the item is detached.
        /// </summary>
        object IImageListOwner.Images {
            get { return OwnerControl?.Images; }
        }

        void IStepProgressBarAppearanceOwner.OnChanged() {
            OwnerControl?.OnPropertiesChanged(true);
        }

        internal StepProgressBar OwnerControl {
            get { return ownerControl; }
        }
    }

}
