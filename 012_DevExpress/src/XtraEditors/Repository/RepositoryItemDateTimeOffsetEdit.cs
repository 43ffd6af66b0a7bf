#if DX_STANDIN
// DX_STANDIN: the settings of a date-time-offset editor are those of a date editor here.
namespace DevExpress.XtraEditors.Repository {
    public class RepositoryItemDateTimeOffsetEdit : RepositoryItemDateEdit {
    }
}
#else
#nullable disable
namespace DevExpress.XtraEditors.Repository
{
    using System;
    using System.Globalization;
    using System.Collections.Generic;
    using System.Drawing;
    using System.ComponentModel;
    using System.Drawing.Design;

    using System.Windows.Forms;
    using DevExpress.Utils;
    using DevExpress.Utils.Drawing;
    using DevExpress.XtraEditors.Controls;
    using DevExpress.XtraEditors.ViewInfo;
    using DevExpress.Data.Mask;
    using System.Drawing.Drawing2D;
    using DevExpress.Data.Utils;
    using DevExpress.Utils.Serializing;
    using DevExpress.XtraEditors.Design;
    using DevExpress.Data.Mask.Internal;

    [ToolboxBitmap(typeof(DevExpress.XtraEditors.ToolboxIcons.ToolboxIconsRootNS), "DateTimeOffsetEdit.bmp")
#pragma warning disable DX0025
        ]
#pragma warning restore DX0025
    public class RepositoryItemDateTimeOffsetEdit : RepositoryItemBaseSpinEdit {
        public RepositoryItemDateTimeOffsetEdit() : base() {
        }
        protected internal override bool IsButtonEnabled(EditorButton button) {
            // A button the base disables stays disabled. Otherwise a read-only editor enables it
            // only when read-only drop-down is allowed.
            if (!base.IsButtonEnabled(button)) 
                return false;
            return IsReadOnlyAllowsDropDown || !this.ReadOnly;
        }
        [Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
        public override bool UseTextEditorForAutoFilter {
            // Auto-filter never uses a plain text editor for this item.
            get { return false; }
        }
        /// <summary>
        /// Kept for old code that wrote "Properties."; it is the item itself.
        /// </summary>
        [Browsable(false), EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Obsolete("Please remove the 'Properties.' string from the call.")]
        public RepositoryItemDateTimeOffsetEdit Properties { get { return this; } }

        #region ForSerialization
        [Browsable(false)]
        public override string EditorTypeName { get { return "DateTimeOffsetEdit"; } }

        public override string GetDisplayText(FormatInfo format, object editValue) {
            // Null, missing and zero-length format strings all count as no format. Only then is
            // the edit mask used as the .NET format string.
            if (editValue is DateTimeOffset && (format == null || format.FormatString == null || format.FormatString.Length == 0)) {
                DateTimeOffset dt = (DateTimeOffset)editValue;
                // For example, a mask of "HH:mm zzz" shows 14:30 at an offset of two hours as
                // "14:30 +02:00".
                string s = dt.ToString(EditMask, Mask.Culture);
                // The custom display text event still gets a chance to replace the mask-formatted
                // text.
                return RaiseCustomDisplayText(format, editValue, s);
            }
            return base.GetDisplayText(format, editValue);
        }

        /// <summary>
        /// The thread-safe path is offered only for this exact type, so a subclass that changes how
        /// display text is built never gets a formatter that bypasses its overrides.
        /// </summary>
        protected override bool IsTryGetThreadSafeFuncValid { get { return typeof(RepositoryItemDateTimeOffsetEdit) == GetType(); } }

        /// <summary>
        /// Builds a formatter that can run off the UI thread. Returns false, with a null formatter,
        /// whenever the base or the event part cannot be made thread-safe.
        /// </summary>
        protected internal override bool TryGetThreadSafeGetDisplayTextFunc(FormatInfo format, out Func<object, string> threadSafeDisplayTexter) {
            threadSafeDisplayTexter = null;

            Func<object, string> baseDisplayTexter;
            if (!base.TryGetThreadSafeGetDisplayTextFunc(format, out baseDisplayTexter))
                return false;

            // A non-empty format string takes precedence over the mask, matching GetDisplayText,
            // so the base formatter is used as is.
            if (format != null && !string.IsNullOrEmpty(format.FormatString)) {
                threadSafeDisplayTexter = baseDisplayTexter;
                return true;
            }

            Func<object, string, string> raiseCustomDisplayText;
            // If the custom display text event cannot be raised thread-safely, no formatter is
            // returned at all, rather than one that skips the event.
            if (!TryGetThreadSafeRaiseCustomDisplayTextFunc(format, out raiseCustomDisplayText))
                return false;

            // The returned function keeps this mask and culture, so later changes to EditMask or
            // Mask.Culture do not reach it; get a new formatter after changing them.
            var capturedEM = EditMask;
            // Resolves the culture now, on the calling thread. Passing null later would make
            // ToString use the culture of whatever thread runs the formatter.
            var capturedCulture = Mask.Culture ?? CultureInfo.CurrentCulture;
            threadSafeDisplayTexter = val => {
                // A boxed DateTimeOffset unboxes to the nullable type. Null and values of any
                // other type give null here and go to the base formatter.
                DateTimeOffset? dateTimeOffsetVal = val as DateTimeOffset?;
                if (dateTimeOffsetVal != null) {
                    DateTimeOffset dt = (DateTimeOffset)dateTimeOffsetVal;
                    string s = dt.ToString(capturedEM, capturedCulture);
                    string result = raiseCustomDisplayText(val, s);
                     return result;
                }
                return baseDisplayTexter(val);
            };
            return true;
        }
        #endregion ForSerialization
        [Description("Gets or sets whether the editor drop-down menu should display a drop shadow.")]
        [Browsable(true), EditorBrowsable(EditorBrowsableState.Always), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        public override bool ShowPopupShadow {
            get { return base.ShowPopupShadow; }
            set { base.ShowPopupShadow = value; }
        }
        [Description("If an editor drop-down menu is open and a user clicks another UI element on a form, this menu closes and the clicked element fires its Click event. If this property is enabled, the menu closes but the element’s Click event does not occur. This allows you to ensure that users do not accidentally click unwanted elements when they click outside an open drop-down menu to close it.")]
        [Browsable(true), EditorBrowsable(EditorBrowsableState.Always), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        public override bool SuppressMouseEventOnOuterMouseClick {
            get { return base.SuppressMouseEventOnOuterMouseClick; }
            set { base.SuppressMouseEventOnOuterMouseClick = value; }
        }
        [Description("Gets or sets whether an editor can show its drop-down menu when read-only.")]
        [Browsable(true), EditorBrowsable(EditorBrowsableState.Always), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        public override DefaultBoolean AllowDropDownWhenReadOnly {
            get { return base.AllowDropDownWhenReadOnly; }
            set { base.AllowDropDownWhenReadOnly = value; }
        }

        /// <summary>
        /// The popup size options are hidden from the designer and not serialized.
        /// </summary>
        [Browsable(false), EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public override Size PopupFormSize {
            get { return base.PopupFormSize; }
            set { base.PopupFormSize = value; }
        }

        [Browsable(false), EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public override Size PopupFormMinSize {
            get { return base.PopupFormMinSize; }
            set { base.PopupFormMinSize = value; }
        }
        
        /// <summary>
        /// Spin options do not apply to this editor, so they are hidden from the designer and not
        /// serialized.
        /// </summary>
        [Browsable(false), EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public override SpinStyles SpinStyle {
            get { return base.SpinStyle; }
            set { base.SpinStyle = value; }
        }
        [Browsable(false), EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public override int SpinButtonIndex {
            get { return base.SpinButtonIndex; }
            set { base.SpinButtonIndex = value; }
        }

        [Description("This member is not supported."), DefaultValue(PopupBorderStyles.Default)]
        [Browsable(true), EditorBrowsable(EditorBrowsableState.Always), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        public override PopupBorderStyles PopupBorderStyle {
            get { return base.PopupBorderStyle; }
            set { base.PopupBorderStyle = value; }
        }

        /// <summary>
        /// F4 is the default close key, so only a different key is written out.
        /// </summary>
        bool ShouldSerializeCloseUpKey() { return CloseUpKey.Key != Keys.F4; }
        [Description("Allows you to assign a hotkey that closes the editor drop-down menu.")]
        [Browsable(true), EditorBrowsable(EditorBrowsableState.Always), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        public override KeyShortcut CloseUpKey { get { return base.CloseUpKey; } set { base.CloseUpKey = value; } }

        [Browsable(false), EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public override ResizeMode PopupResizeMode { get { return base.PopupResizeMode; } set { base.PopupResizeMode = value; } }
        
        [Description("Gets or sets whether a user can click an editor text box to open the drop-down menu, and whether a single or a double click is required. A single click opens the editor drop-down only when the RepositoryItemButtonEdit.TextEditStyle property equals TextEditStyles.DisableTextEditor.")]
        [Browsable(true), EditorBrowsable(EditorBrowsableState.Always), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        public override ShowDropDown ShowDropDown { get { return base.ShowDropDown; } set { base.ShowDropDown = value; } }

        [Description("If you add custom buttons to the Buttons collection, this property allows you to assign one of these buttons to open and close the editor drop-down menu. See the RepositoryItemPopupBase.ActionButtonIndex property for more details.")]
        [Browsable(true), EditorBrowsable(EditorBrowsableState.Always), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        public override int ActionButtonIndex { get { return base.ActionButtonIndex; }
            set { base.ActionButtonIndex = value; }
        }

        [Browsable(true), EditorBrowsable(EditorBrowsableState.Always), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        [Description("Fires when the editor drop-down menu is about to close. Allows you to set the Cancel property to true to keep this menu open. Does not occur when a user clicks outside the editor or switches to another application. See the RepositoryItemPopupBase.QueryCloseUp event for more details.")]
        public override event CancelEventHandler QueryCloseUp { add { Events.AddHandler(queryCloseUp, value); } remove { Events.RemoveHandler(queryCloseUp, value); } }

        [Browsable(true), EditorBrowsable(EditorBrowsableState.Always), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        [Description("Occurs after the editor shows its drop-down menu. Do not invoke any message boxes within this event handler.")]
        public override event EventHandler Popup { add { Events.AddHandler(popup, value); } remove { Events.RemoveHandler(popup, value); } }

        [Browsable(true), EditorBrowsable(EditorBrowsableState.Always), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        [Description("Fires when the editor is about to open its drop-down menu. Allows you to set the Cancel property to true to keep this menu closed. See the RepositoryItemPopupBase.QueryPopUp event for more information.")]
        public override event CancelEventHandler QueryPopUp { add { Events.AddHandler(queryPopUp, value); } remove { Events.RemoveHandler(queryPopUp, value); } }
        
        [Browsable(true), EditorBrowsable(EditorBrowsableState.Always), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        [Description("Fires when the editor drop-down menu is closing and allows you to decide whether changes made by a user should be accepted. See the PopupBaseEdit.CloseUp event for an example.")]
        public override event CloseUpEventHandler CloseUp { add { Events.AddHandler(closeUp, value); } remove { Events.RemoveHandler(closeUp, value); } }

        [Browsable(true), EditorBrowsable(EditorBrowsableState.Always), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        [Description("Occurs when the editor drop-down menu is closed. Allows you to identify what caused the menu to close. Equivalent to the DateTimeOffsetEdit.Closed event (see the link for more details).")]
        public override event ClosedEventHandler Closed { add { Events.AddHandler(closed, value); } remove { Events.RemoveHandler(closed, value); } }

        [DXCategory("Format")]
        [Description("Gets or sets the active mask expression. This property is synchronized with the “MaskExpression” setting available through the RepositoryItemTextEdit.MaskSettings group.")]
        [Editor("DevExpress.XtraEditors.Design.MaskSettingsDesigner, DevExpress.XtraEditors.v24.1.Design, Version=24.1.9.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a", typeof(UITypeEditor))]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [RefreshProperties(RefreshProperties.All)]
        public string EditMask { get => MaskSettings.EditMask; set => MaskSettings.MaskExpression = value; }
        /// <summary>
        /// Serialization and reset both act only on the "mask" entry of the mask settings.
        /// </summary>
        private bool ShouldSerializeEditMask() => MaskSettings.ShouldSerialize("mask");
        private void ResetEditMask() => MaskSettings.Reset("mask");

        protected internal override System.Type GetDefaultMaskManagerType() {
            return typeof(DateTimeOffsetMaskManager);
        }

        protected internal override HashSet<Type> GetDefaultMaskManagerTypes() {
            // Only the DateTimeOffset mask manager is offered by default.
            return new HashSet<Type>() { typeof(DateTimeOffsetMaskManager) };
        }

        protected override bool ShouldCreateMaskSettingsWhenMaskLoadedOrUpdated { get => true; }

        protected internal override string GetDefaultEditMask(CultureInfo culture) {
            // A null culture falls back to the current culture of the calling thread.
            DateTimeFormatInfo info = (culture ?? CultureInfo.CurrentCulture).DateTimeFormat;
            return DateTimeMaskManagerHelper.GetDateTimeOffsetPattern(info);
        }
    }
}
#endif
