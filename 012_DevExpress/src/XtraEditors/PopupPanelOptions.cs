/*
 * Options objects tied to a token editor's repository item. The base class keeps a reference to
 * that item, and whenever an option change is raised it asks the item to recalculate layout before
 * the change notification goes out. PopupPanelOptions adds three popup panel settings whose
 * setters skip equal values and report the old and new value through OnChanged. Assign copies
 * fields inside a BeginUpdate/EndUpdate pair, and Dispose only drops the reference to the item.
 */
using System;
using System.ComponentModel;
using DevExpress.Utils.Controls;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors {
    public abstract class TokenEditOptionsBase : BaseOptions, IDisposable {
        RepositoryItemTokenEdit properties;

        public TokenEditOptionsBase(RepositoryItemTokenEdit properties) {
            this.properties = properties;
        }

        protected internal RepositoryItemTokenEdit Properties { get { return properties; } }

        protected override void RaiseOnChanged(BaseOptionChangedEventArgs e) {
            // Properties can be null, since Dispose clears it; in that case only the base
            // notification runs.
            if(Properties != null)
                Properties.LayoutChanged();
            base.RaiseOnChanged(e);
        }
        public override void Assign(BaseOptions options) {
            base.Assign(options);
            TokenEditOptionsBase source = options as TokenEditOptionsBase;
            if(source == null) return;
            BeginUpdate();
            try {
                // The source's repository item reference is adopted, so both options objects then
                // point at the same item.
                properties = source.Properties;
            }
            finally {
                EndUpdate();
            }
        }
        public void Dispose() {
            Dispose(true);
        }
        protected virtual void Dispose(bool disposing) {
            // Only the reference is dropped; the repository item itself is not disposed here.
            properties = null;
        }
        protected internal bool ShouldSerialize() { return base.ShouldSerialize(); }
        public override void Reset() { base.Reset(); }
    }
    public class PopupPanelOptions : TokenEditOptionsBase {
        bool showPopupPanel;
        TokenEditPopupPanelShowMode showMode;
        TokenEditPopupPanelLocation location;

        public PopupPanelOptions(RepositoryItemTokenEdit properties)
            : base(properties) {
            showPopupPanel = true;
            showMode = TokenEditPopupPanelShowMode.Default;
            location = TokenEditPopupPanelLocation.Default;
        }

        [
        DXCategory("Behavior"),
        Description("Gets or sets whether the FlyoutPanel assigned to the editor’s RepositoryItemTokenEdit.PopupPanel property should be displayed."),
        DefaultValue(true)
        ]
        public bool ShowPopupPanel {
            get { return showPopupPanel; }
            set {
                // Equal values return early, so assigning the current value raises no change
                // event.
                if(ShowPopupPanel == value) return;
                var oldValue = ShowPopupPanel;
                showPopupPanel = value;
                OnChanged("ShowPopupPanel", oldValue, ShowPopupPanel);
            }
        }
        [
        DXCategory("Behavior"),
        Description("Gets or sets which end-user actions cause the flyout panel to be displayed."),
        DefaultValue(TokenEditPopupPanelShowMode.Default)
        ]
        public TokenEditPopupPanelShowMode ShowMode {
            get { return showMode; }
            set {
                if(ShowMode == value) return;
                var oldValue = ShowMode;
                showMode = value;
                OnChanged("ShowMode", oldValue, ShowMode);
            }
        }
        [
        DXCategory("Behavior"),
        Description("Gets or sets the display location for the FlyoutPanel assigned to this TokenEdit."),
        DefaultValue(TokenEditPopupPanelLocation.Default)
        ]
        public TokenEditPopupPanelLocation Location {
            get { return location; }
            set {
                if(Location == value) return;
                var oldValue = Location;
                location = value;
                OnChanged("Location", oldValue, Location);
            }
        }
        public override void Assign(BaseOptions options) {
            base.Assign(options);
            PopupPanelOptions source = options as PopupPanelOptions;
            if(source == null) return;
            BeginUpdate();
            try {
                // The backing fields are written directly inside the BeginUpdate/EndUpdate
                // bracket, skipping the setters' per-property OnChanged calls.
                showPopupPanel = source.ShowPopupPanel;
                showMode = source.ShowMode;
                location = source.Location;
            }
            finally {
                EndUpdate();
            }
        }
        public override void Reset() {
            base.Reset();
            // The fields are set directly after base.Reset, so no per-property change events are
            // raised, and the values match the constructor's.
            showPopupPanel = true;
            showMode = TokenEditPopupPanelShowMode.Default;
            location = TokenEditPopupPanelLocation.Default;
        }
    }
}
