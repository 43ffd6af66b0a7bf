#if DX_STANDIN
// DX_STANDIN: the settings of a marquee progress bar, kept; the vendor's animation is not had.
namespace DevExpress.XtraEditors.Repository {
    public class RepositoryItemMarqueeProgressBar : RepositoryItemProgressBar {
        public bool Stopped { get; set; }
        public bool Paused { get; set; }
        public int MarqueeAnimationSpeed { get; set; } = 100;
    }
}
#else
namespace DevExpress.XtraEditors.Repository {
    using DevExpress.Utils;
    using DevExpress.Utils.Design;
    using DevExpress.Utils.Drawing;
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Linq;

    [ToolboxBitmap(typeof(DevExpress.XtraEditors.ToolboxIcons.ToolboxIconsRootNS), "MarqueeProgressBarControl.bmp")]
    public class RepositoryItemMarqueeProgressBar : RepositoryItemBaseProgressBar {
        bool _stopped;
        bool _paused;
        ProgressAnimationMode _paMode;
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never), Browsable(false)]
        [Obsolete("Please remove the 'Properties.' string from the call.")]
        public new RepositoryItemMarqueeProgressBar Properties { get { return this; } }
        [Description("Gets the editor’s class name.")]
        public override string EditorTypeName { get { return "MarqueeProgressBarControl"; } }
        public RepositoryItemMarqueeProgressBar() {
            // These defaults must match the DefaultValue attributes on the properties.
            this._marqueeAnimationSpeed = 100;
            this._paMode = ProgressAnimationMode.Default;
            this._stopped = false;
            this._paused = false;
        }
        [Description("Gets or sets whether the control’s animation is stopped."), DefaultValue(false), DXCategory(CategoryName.Behavior)]
        public bool Stopped {
            get { return _stopped; }
            set {
                if(_stopped == value) return;
                this._stopped = value;
                OnPropertiesChanged();
            }
        }
        [Description("Gets or sets whether the progress bar animation is paused."), DefaultValue(false), DXCategory(CategoryName.Behavior)]
        public bool Paused {
            get { return _paused; }
            set { 
                if(_paused == value) return;
                this._paused = value;
                OnPropertiesChanged();
            }
        }

        public override void Assign(RepositoryItem item) {
            RepositoryItemMarqueeProgressBar sourceEdit = item as RepositoryItemMarqueeProgressBar;
            BeginUpdate();
            try {
                base.Assign(item);
                // base.Assign still runs for any RepositoryItem; only a source of this type copies
                // the marquee fields. This return still passes through EndUpdate in the finally
                // block.
                if(sourceEdit == null) return;
                // Fields are written directly, bypassing the setters, so no per-field change
                // notification fires inside the update block.
                this._marqueeAnimationSpeed = sourceEdit._marqueeAnimationSpeed;
                this._stopped = sourceEdit._stopped;
                this._paused = sourceEdit._paused;
                this._paMode = sourceEdit._paMode;
                this.marqueeWidth = sourceEdit.marqueeWidth;
            } finally {
                EndUpdate();
            }
        }

        [Description("Gets or sets the animation mode of the control."), DXCategory(CategoryName.Behavior), DefaultValue(ProgressAnimationMode.Default)]
        [SmartTagProperty("Progress Animation Mode", "")]
        public ProgressAnimationMode ProgressAnimationMode {
            get { return _paMode; }
            set {
                if(_paMode == value) return;
                this._paMode = value;
                OnPropertiesChanged();
            }
        }
        int _marqueeAnimationSpeed;
        /// <summary>
        /// Must stay in step with DefaultValue(100) and the constructor, otherwise the designer
        /// writes or drops the speed wrongly.
        /// </summary>
        bool ShouldSerializeMarqueeAnimationSpeed() { return MarqueeAnimationSpeed != 100; }
        [Description("Gets or sets the time period that it takes the progress block to move by one chunk across the progress bar."), DefaultValue(100), DXCategory(CategoryName.Behavior)]
        [SmartTagProperty("Animation Speed", "")]
        public int MarqueeAnimationSpeed {
            get { return _marqueeAnimationSpeed; }
            set {
                // Values below 1 are clamped to 1, so 0 or -5 are stored as 1. The clamp runs
                // before the equality check, so setting 0 while the speed is already 1 raises no
                // change.
                if(value < 1) value = 1;
                if(MarqueeAnimationSpeed == value) return;
                _marqueeAnimationSpeed = value;
                OnPropertiesChanged();
            }
        }

        int marqueeWidth = 100;
        [Description("Gets or sets the width, in pixels, of the progress block."), DefaultValue(100), DXCategory(CategoryName.Appearance)]
        public int MarqueeWidth {
            get { return marqueeWidth; }
            set {
                // Unlike MarqueeAnimationSpeed, any int is accepted here, including zero or
                // negatives.
                if(this.MarqueeWidth == value)
                    return;
                this.marqueeWidth = value;
                this.OnPropertiesChanged();
            }
        }

        #region appearance
        [Description("Provides access to the MarqueeProgressBarControlappearance settings. Note that some appearance settings (e.g., BackColor) are not in effect since the control is skinned."),
        DXCategory(CategoryName.Appearance), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public new ProgressBarAppearanceObject Appearance { get { return (ProgressBarAppearanceObject)base.Appearance; } }
        [Description("Provides access to the MarqueeProgressBarControlappearance settings applied when the control is disabled."),
        DXCategory(CategoryName.Appearance), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public new ProgressBarAppearanceObject AppearanceDisabled { get { return (ProgressBarAppearanceObject)base.AppearanceDisabled; } }
        [Description("Provides access to the MarqueeProgressBarControlappearance settings applied when the control is focused."),
        DXCategory(CategoryName.Appearance), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public new ProgressBarAppearanceObject AppearanceFocused { get { return (ProgressBarAppearanceObject)base.AppearanceFocused; } }
        [Description("Provides access to the MarqueeProgressBarControlappearance settings applied when the control is in a read-only state."),
        DXCategory(CategoryName.Appearance), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public new ProgressBarAppearanceObject AppearanceReadOnly { get { return (ProgressBarAppearanceObject)base.AppearanceReadOnly; } }
        #endregion appearance
    }
}
#endif
