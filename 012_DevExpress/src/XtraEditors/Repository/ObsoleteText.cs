/*
 * Holds fixed English message strings that each name a replacement member, control, component,
 * item or event, or state that a property is obsolete. They are grouped by the editor or feature
 * their names mention: general editors, look-up data, dates and times, images, masks, popups,
 * styles and the calendar control. The strings are only declared here, with no logic, shared state
 * or call order; other code in the assembly reads them by name.
 */
namespace DevExpress.XtraEditors.Repository {
    using System.Drawing;
    using System.Drawing.Drawing2D;
    using System.Windows.Forms;
    using System.Security;
    using System.Xml.Serialization;
    using DevExpress.Utils;
    using DevExpress.Utils.Menu;
    using DevExpress.XtraEditors.Presentation;
    using DevExpress.Utils.Serializing;
    using DevExpress.XtraEditors.ViewInfo;

    /// <summary>
    /// Only constant fields and no instance members, so the class is never needed as an object;
    /// code reads its members as ObsoleteText.Name.
    /// </summary>
    internal class ObsoleteText {
        /// <summary>
        /// Being const, each value is copied into every use at compile time; internal access keeps
        /// those uses inside this assembly, so one rebuild picks up any edit.
        /// </summary>
        internal const string SRObsoletePropertiesText = "Please remove the 'Properties.' string from the call.";
        internal const string SRObsoleteComboBox = "Use the ComboBoxEdit control instead.";
        internal const string SRObsoleteProgressBar = "Use the ProgressBarControl control instead.";
        internal const string SRObsoletePickValue = "Use the EditValue property instead.";
        internal const string SRObsoletePickImage = "Use the ImageComboBoxEdit control instead.";
        internal const string SRObsoletePickImageRepository = "Use the RepositoryItemImageComboBox component instead.";
        internal const string SRObsoletePickImageItem = "Use the ImageComboBoxItem item instead.";

        /// <summary>
        /// Two entries for single editors, pointing from a border style to ButtonsStyle and from an
        /// HTML string flag to AllowHtmlDraw.
        /// </summary>
        internal const string SRObsoleteButtonsBorderStyle = "Use the ButtonsStyle property instead.";
        internal const string SRObsoleteCheckEditAllowHtmlString = "Use the AllowHtmlDraw property instead.";

        /// <summary>
        /// The look-up group sends each old key, field and null-text member to EditValue,
        /// ValueMember, DisplayMember and NullText.
        /// </summary>
        internal const string SRObsoleteLookUpData = "Please remove the 'LookUpData.' string from the call.";
        internal const string SRObsoleteLookUpKeyValue = "Use the editor's EditValue property instead.";
        internal const string SRObsoleteLookUpKeyField = "Use the ValueMember property instead.";
        internal const string SRObsoleteLookUpDisplayField = "Use the DisplayMember property instead.";
        internal const string SRObsoleteLookUpNullString = "Use the NullText property instead.";

        internal const string SRObsoleteDateOnError = "This property is obsolete.";

        internal const string SRObsoleteCycleEditing = "This property is obsolete.";

        /// <summary>
        /// Both time and hour format entries send the caller to EditMask, so the two values are
        /// equal.
        /// </summary>
        internal const string SRObsoleteTimeFormat = "Use the EditMask property instead.";
        internal const string SRObsoleteHourFormat = "Use the EditMask property instead.";

        /// <summary>
        /// The image trio names Image, ImageAlignment and ImageLocation, one property per entry.
        /// </summary>
        internal const string SRObsoleteImage = "Use the Image property instead.";
        internal const string SRObsoleteImageAlignment = "Use the ImageAlignment property instead.";
        internal const string SRObsoleteImageLocation = "Use the ImageLocation propery instead";

        internal const string SRObsoleteMaskData = "Use the Mask property instead.";
        internal const string SRObsoleteHotTrackItems = "Use the HotTrackItems property instead.";

        internal const string SRObsoleteDrawItem = "Use the DrawItem event instead.";

        internal const string SRObsoleteUseCtrlIncrement = "This property is obsolete.";

        /// <summary>
        /// Popup sizing and select-all entries, each naming the property that now holds that
        /// setting.
        /// </summary>
        internal const string SRObsoleteDefaultPopupHeight = "Use the DropDownRows property instead.";
        internal const string SRObsoletePopupStartSize = "Use the PopupFormSize property instead.";
        internal const string SRObsoleteShowAllItemCaption = "Use the SelectAllItemCaption property instead.";
        internal const string SRObsoleteShowAllItemVisible = "Use the SelectAllItemVisible property instead.";

        internal const string SRBaseStyleControl_Style = "Use the Appearance property instead.";
        internal const string SRLookUp_PopupHeaderStyle = "Use the AppearanceDropDownHeader property instead.";
        internal const string SRLookUp_PopupCellStyle = "Use the AppearanceDropDown property instead.";

        internal const string SRStyleController_Style = "Use the Appearance property instead.";

        internal const string SRDateEdit_PopupHeaderStyle = "Use the AppearanceDropDownHeader property instead.";
        internal const string SRDateEdit_PopupCalendarStyle = "Use the AppearanceDropDown property instead.";

        /// <summary>
        /// The calendar group points at CalendarAppearance or one of its sub-appearances, such as
        /// DayCellToday.BorderColor.
        /// </summary>
        internal const string SRCalendarControl_AppearanceCalendar = "Use the CalendarAppearance property instead.";
        internal const string SRCalendarControl_TodayDayCellFrameColor = "Use the CalendarAppearance.DayCellToday.BorderColor property instead.";
        internal const string SRCalendarControl_AppearanceCalendar_DayCellDisabled = "Use the CalendarAppearance.DayCellDisabled property instead.";
        /// <summary>
        /// One old member maps to two replacements here, CalendarHeader and Header, named in a
        /// single sentence.
        /// </summary>
        internal const string SRCalendarControl_AppearanceCalendar_CalendarHeader = "Use the CalendarAppearance.CalendarHeader and CalendarAppearance.Header property instead.";
        internal const string SRCalendarControl_AppearanceCalendar_WeekNumber = "Use the CalendarAppearance.WeekNumber property instead.";
        /// <summary>
        /// Names the EditValueChanged event as the one to handle instead.
        /// </summary>
        internal const string SRCalendarControl_EditValueChanged = "Use the EditValueChanged event instead.";
    }
}
