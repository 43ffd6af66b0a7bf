using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;
#if !DX_STANDIN
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Drawing.Helpers;
using DevExpress.Utils.Serializing;
using DevExpress.Utils.Serializing.Helpers;
using DevExpress.Utils.Svg;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Internal;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.XtraGrid;
using DevExpress.Utils.Design;

namespace DevExpress.XtraEditors.ImageEditor {
	/// <summary>
	/// Manual leaves the crop proportions free. Fixed, Square and Original tie them to a ratio.
	/// </summary>
	public enum AspectRatioMode {
		Manual, Original, Square, Fixed
	}
	public delegate void CustomizeCommandsEventHandler(object sender, CustomizeCommandsEventArgs e);
	public delegate void CustomizeCropOptionsEventHandler(object sender, CustomizeCropOptionsEventArgs e);
	public delegate void ActiveToolChangedEventHandler(object sender, ActiveToolChangedEventArgs e);
	/// <summary>
	/// Exposes the control hosting the image together with its size and bounds. ImageBounds and
	/// ClientRectangle are separate members.
	/// </summary>
	public interface IImageEditClient {
		event PaintExEventHandler PaintEx;
		event BeforeContentDrawEventHandler BeforeContentDraw;
		event AfterContentDrawEventHandler AfterContentDraw;
		Control Control { get; }
		Size ImageSize { get; }
		Rectangle ImageBounds { get; }
		Rectangle ClientRectangle { get; }
	}
	public interface ISupportDrawPreview {
		void BeforeContentDraw(BeforeContentDrawEventArgs e);
		void AfterContentDraw(AfterContentDrawEventArgs e);
	}
	public interface IGraphicCommand {
		SvgImage Image { get; }
		string ToolTip { get; }
		void Execute(ImageEditorControl editorControl);
	}
	public interface IToolSettingsControl {
		event EventHandler Changed;
		BaseGraphicOperation GetOperation();
	}
	public interface ISupportOperationValidation {
		event EventHandler OperationChanged;
		bool IsValid { get; }
	}
	public delegate void ImageEditorDialogClosedEventHandler(object sender, ImageEditorDialogClosedEventArgs e);
	public delegate void ImageEditorDialogShowingEventHandler(object sender, ImageEditorDialogShowingEventArgs e);
}
namespace DevExpress.XtraEditors.Designer.Utils {
	internal interface IPaintInterface {
		Color BackColor { get; }
		Color ForeColor { get; }
		Color LineColor { get; }
		Color ViewColor { get; }
		Color SelectColor { get; }
		Color SelectForeColor { get; }
	}
	/// <summary>
	/// These values match the Win32 PRF_* flags used with WM_PRINT / WM_PRINTCLIENT. They are
	/// single bits meant to be OR-ed into the lParam of that message, so they must keep these
	/// numbers.
	/// </summary>
	internal enum DrawingOptions {
		/// <summary>
		/// PRF_CHECKVISIBLE (0x01): draw only if the window is visible. Combine with other flags,
		/// for example CLIENT | CHILDREN = 0x14.
		/// </summary>
		PRF_CHECKVISIBLE = 0x01,
		PRF_NONCLIENT = 0x02,
		PRF_CLIENT = 0x04,
		PRF_ERASEBKGND = 0x08,
		PRF_CHILDREN = 0x10,
		PRF_OWNED = 0x20
	}
	public interface IEmbeddedFrameOwner {
		void SourceObjectChanged(IEmbeddedFrame frame, PropertyValueChangedEventArgs e);
	}
	public interface IEmbeddedFrame {
		Control Control { get; }
		void InitEmbeddedFrame(EmbeddedFrameInit frameInit);
		void RefreshPropertyGrid();
		void SelectProperty(string propertyName);
		void ShowPropertyGridToolBar(bool show);
		void SetPropertyGridSortMode(PropertySort propertySort);
	}
	internal interface IDXPropertyTabEx {
		string Filter { get; set; }
	}
}
namespace DevExpress.XtraEditors.Native {
	public interface IChartCoreClientProvider {
		ChartRangeControlClient.Core.ChartCoreClient CoreClient { get; }
	}
}
namespace DevExpress.XtraEditors.Design {
	public delegate void EditMaskEditorComponentChangedHandler(object sender,EditMaskEditorComponentChangedEventArgs e);
	public interface IMaskEditorControlsProvider {
		ComboBoxEdit ComboBoxAutoComplete { get; }
		CheckEdit CheckEditBeepOnError { get; }
		CheckEdit CheckEditIgnoreMaskBlank { get; }
		TextEdit TextEditPlaceHolder { get; }
		CheckEdit CheckEditSaveLiteral { get; }
		CheckEdit CheckEditShowPlaceHolders { get; }
		System.Windows.Forms.Label LabelMaskTypeDescription { get; }
		System.Windows.Forms.Label LabelMaskDescription { get; }
		System.Windows.Forms.Label LabelAutocompleteMode { get; }
		System.Windows.Forms.Label LabelTestInput { get; }
		System.Windows.Forms.Label MaskTypeLabel { get; }
		ComboBoxEdit MaskTypeCombobox { get; }
		System.Windows.Forms.Label LabelEditMask { get; }
		SimpleButton BtnOk { get; }
		SimpleButton BtnCancel { get; }
		System.Windows.Forms.Label LblList { get; }
		ListBoxControl ListMasks { get; }
		TextEdit EditMask { get; }
		TextEdit EditTest { get; }
	}
}
namespace DevExpress.XtraEditors.Designer.Utils {
	public interface IPropertyGridSearchClient : ISearchControlClient {
		object[] SelectedObjects { get; set;}
		object SelectedObject { get; set;}
	}
	public interface IFilterButtonsPanel : DevExpress.XtraEditors.ButtonPanel.IButtonsPanel, IToolTipControlClient, IDisposable {
		bool IsSearchControlVisible { get; }
		SearchControlEx SearchControl { get; }
	}
	public delegate void RefreshWizardEventHandler(object sender, RefreshWizardEventArgs e);
}
namespace DevExpress.XtraEditors.Filtering.Internal {
	public interface IAutoFilterConditionResolver {
		IEnumerable<ColumnAutoFilterCondition> Resolve(Repository.RepositoryItem item, Type valueType);
	}
	public interface IAutoFilterByType {
		IEnumerable<ColumnAutoFilterCondition> ResolveByType(Type valueType);
	}
	public interface IAutoFilterByEditor {
		IEnumerable<ColumnAutoFilterCondition> GetAllowedConditions();
	}
	public interface IAutoFilterConditionMenuProvider {
		DevExpress.Utils.Menu.DXPopupMenu CreateMenu(IEnumerable<ColumnAutoFilterCondition> conditions, ColumnAutoFilterCondition currentCondition, bool hasFilter);
		string GetMenuCaption(ColumnAutoFilterCondition condition);
		/// <summary>
		/// scaleFactor is optional, and null means the caller gives no explicit scale.
		/// </summary>
		Image GetMenuImage(ColumnAutoFilterCondition condition, float? scaleFactor = null);
		SvgImage GetContextSvgImage(ColumnAutoFilterCondition condition);
		Size GetContextSvgImageSize(ColumnAutoFilterCondition condition);
		Image GetContextImage(ColumnAutoFilterCondition condition, ObjectState state, float? scaleFactor = null);
		Image GetContextImage(ColumnAutoFilterCondition condition, ISvgPaletteProvider provider, float? scaleFactor = null);
		ISvgPaletteProvider GetContextImageSvgPalette(Skins.SkinProductId productId, string elementName, ObjectState state);
	}
	/// <summary>
	/// TColumn must be a reference type.
	/// </summary>
	public interface IAutoFilterConditionMenuActivator<TColumn> where TColumn : class {
		DevExpress.Utils.Menu.DXPopupMenu ActiveFilterRowMenu { get; set; }
		void UpdateFilterEditorProperties(BaseEdit editor, bool onlyVisual);
		/// <summary>
		/// The editor parameter defaults to null, so the method can be called without an editor.
		/// </summary>
		void ShowFocusedColumnFilterMenu(BaseEdit editor = null);
	}
}
namespace DevExpress.XtraEditors.Helpers {
	public interface IFormatConditionRuleOwner {
		void OnModified(FormatConditionRuleChangeType changeType);
		bool IsLoading { get; }
		/// <summary>
		/// readyToCreate is an out parameter, so the implementation must always assign it, even
		/// when it returns no evaluator.
		/// </summary>
		Data.Filtering.Helpers.ExpressionEvaluator CreateExpressionEvaluator(Data.Filtering.CriteriaOperator criteriaOperator, out bool readyToCreate);
		LookAndFeel.UserLookAndFeel LookAndFeel { get; }
		bool GetIsRightToLeft();
	}
	public interface IFormatConditionDrawPreview {
		void Draw(FormatConditionDrawPreviewArgs e);
	}
	public interface IFormatConditionRuleValueProvider {
		object GetValueExpression(FormatConditionRuleBase rule);
		object GetValue(FormatConditionRuleBase rule);
		/// <summary>
		/// The argument defaults to None (0), which has no bits set, so a caller that leaves it out
		/// asks for no particular aggregate.
		/// </summary>
		object GetQueryValue(FormatConditionRuleBase rule, FormatRuleValueQueryKind argument = FormatRuleValueQueryKind.None);
		FormatConditionRuleState GetState(FormatConditionRuleBase rule);
	}
	public interface IFormatConditionRuleValueQuery {
		FormatConditionRuleState GetRuleState();
	}
	/// <summary>
	/// Flags enum: each member is its own bit, so several query kinds can be combined and tested
	/// with bitwise AND. None = 0 is the empty combination. The value 8 is not used, so Count
	/// starts at 16. A new kind needs a bit not already taken, not just the next integer.
	/// </summary>
	[Flags]
	public enum FormatRuleValueQueryKind {
		None = 0,
		Minimum = 1,
		Maximum = 2,
		Average = 4,
		/// <summary>
		/// Count is 16, not 8. Code that tests kinds by bit must use these exact values rather than
		/// assume consecutive powers of two.
		/// </summary>
		Count = 16,
		Top = 32,
		Bottom = 64,
		TopPercent = 128,
		BottomPercent = 256,
		Duplicate = 512,
		Unique = 1024
	}
	public interface IFormatRuleAppearance {
		AppearanceObjectEx QueryAppearance(FormatRuleAppearanceArgs e);
		RuleAppearanceState QueryState(FormatRuleAppearanceArgs e);
	}
	public interface IFormatRuleContextImage {
		TextEditViewInfoContextImageContainer GetContextImage(FormatRuleDrawArgs e);
		object QueryState(IFormatConditionRuleValueProvider valueProvider);
		TextEditViewInfoContextImageContainer GetContextImageFromState(object state);
	}
	public interface IFormatRuleDraw {
		void DrawOverlay(FormatRuleDrawArgs e);
		bool AllowDrawValue { get; }
		object QueryState(IFormatConditionRuleValueProvider valueProvider);
	}
	[BrowsableAttribute(false), EditorBrowsableAttribute(EditorBrowsableState.Never)]
	public interface IFormatConditionRuleManager {
		bool ApplyToDataObject { get; set; }
		string DataObjectApplyToName { get; set; }
	}
	public interface IFormatRuleSupportContextImage {
		bool SupportContextImage { get; }
		/// <summary>
		/// previousImage is optional and defaults to null when the caller has no earlier image to
		/// pass.
		/// </summary>
		void SetContextImage(TextEditViewInfoContextImageContainer image, TextEditViewInfoContextImageContainer previousImage = null);
	}
	public interface IPopupOutlookDateFilterOwner {
		void OnCheckedChanged();
		void OnDateModified();
		void RaiseFilterListUpdate(List<FilterDateElement> list);
	}
	public delegate void DrawAppearanceMethod(GraphicsCache cache, AppearanceObject appearance);
	public interface IIconPopupGalleryEdit {
		void SetEditValue(object val);
		void InitIconEdit(IconSetImageLoader iconLoader);
	}
	/// <summary>
	/// These members mirror members of Control, so a Control-derived owner can satisfy most of them
	/// with members it already has.
	/// </summary>
	internal interface IStepProgressBarDirectXOwner {
		Utils.DirectXPaint.IDirectXClient DirectXClient { get; }
		bool IsHandleCreated { get; }
		Size Size { get; }
		bool DoubleBuffered { get; set; }
		void OnPaint(PaintEventArgs e);
		void SetStyle(ControlStyles flag, bool value);
		Graphics CreateGraphics();
	}
}
namespace DevExpress.XtraEditors.Filtering {
	public delegate void ShowValueEditorEventHandler(object sender, ShowValueEditorEventArgs e);
	public delegate void InitNodeEventHandler(object sender, InitNodeEventArgs e);
	public enum NodeElementType {
		None,
		Group,
		Property,
		AggregateProperty,
		AdditionalOperandProperty,
		AdditionalOperandParameter,
		Operation,
		ComparisonOperation,
		AggregateOperation,
		AggregateFieldOperation,
		Value,
		EditingValue,
		AddButton,
		DeleteButton,
		GroupCommandsButton,
		OperandValueButton,
		OperandParameterButton,
		OperandPropertyButton,
		SeparatorSpace,
		SeparatorWord,
		SeparatorDot,
		Expression
	}
	public delegate void PopupMenuShowingEventHandler(object sender, PopupMenuShowingEventArgs e);
	/// <summary>
	/// Kept only for source compatibility and hidden from the editor. New code subscribes with
	/// PopupMenuShowingEventHandler, which has the same shape but uses PopupMenuShowingEventArgs.
	/// </summary>
	[Obsolete("You should use the 'PopupMenuShowingEventHandler' instead"),
	EditorBrowsableAttribute(EditorBrowsableState.Never)]
	public delegate void ShowFilterControlMenuEventHandler(object sender, ShowFilterControlMenuEventArgs e);
	public delegate void QueryCustomFunctionsEventHandler(object sender, CustomFunctionEventArgs e);
	public enum FilterControlMenuType {
		Column,
		Group,
		Clause,
		NodeAction,
		ColumnFunctions,
		AdditionalOperandParameter,
		Aggregate,
		AggregateColumn
	}
	public delegate bool FilterColumnResolver(FilterColumn column, string text);
	[Flags]
	public enum EditorFilterCapabilities {
		None = 0,
		CanFilter = 1,
		RequiresFTS = 2,
		ConvertValue = 4,
	}
	public interface IRepositoryItemFilterCapabilities {
		EditorFilterCapabilities TextFilterCapabilities { get; }
		/// <summary>
		/// Converts a typed-in filter value for the given column. This is relevant when
		/// TextFilterCapabilities includes ConvertValue.
		/// </summary>
		object ConvertTextFilterValue(Data.IDataColumnInfo columnInfo, object value);
	}
	public interface IFilteredComponentsProvider {
		ICollection GetFilteredComponents();
	}
	[EditorBrowsableAttribute(EditorBrowsableState.Never)]
	public interface ILabelInfoEx : Utils.Frames.ILabelInfo {
		Node Owner { get; }
	}
	public interface ICommandController {
		/// <summary>
		/// The returned IDisposable represents the binding. Disposing it ends the binding of
		/// commandSelector to source.
		/// </summary>
		IDisposable BindCommand<TViewModel>(System.Linq.Expressions.Expression<Action<TViewModel>> commandSelector,TViewModel source);
	}
	public interface ICustomUIFilterTemplateProvider {
		Control GetTemplate(DevExpress.Utils.Filtering.Internal.CustomUIFiltersType filtersType, DevExpress.Utils.Filtering.Internal.CustomUIFilterType activeFilterType);
	}
	public interface ICustomUIFiltersTemplateSelectorContainerProvider {
		ICustomUIFiltersTemplateSelectorContainer GetTemplateSelectorContainer();
	}
	public interface IExcelFilterDataImagesLookup {
		bool HasImages { get; }
		Size GetImageSize(out HorzAlignment alignment);
		Image GetImage(object value, ISvgPaletteProvider palette);
		int GetImageIndex(object value);
	}
	public interface IExcelFilterDataItemLookup {
		ExcelFilterDataItem this[object value] { get; }
	}
	public interface IExcelFilterEnumDataItemsLookup {
		/// <summary>
		/// addEnumeratorIntegerValues selects whether the integer values of the enum members are
		/// also added.
		/// </summary>
		void Initialize(Type enumType, bool addEnumeratorIntegerValues);
		/// <summary>
		/// Maps an item count and index to visible ones, so some enum items can be hidden from the
		/// filter list.
		/// </summary>
		int GetVisibleItemsCount(int count);
		int GetVisibleIndex(int index);
		bool GetVisible(int index);
	}
	internal interface IWinFilterTreeNodeModel {
		void Rebuild();
		bool SortProperties { get; set; }
		List<DevExpress.Data.IBoundProperty> GetChildrenProperties(DevExpress.Data.IBoundProperty property);
	}
	public interface IFilterUIEditorProperties : DevExpress.Utils.Filtering.Internal.IFilterUIEditorProperties {
		DevExpress.Data.Utils.AnnotationAttributes AnnotationAttributes { get; }
	}
	/// <summary>
	/// This container is IDisposable, and it also exposes a SynchronizationContext so loading work
	/// can post back to its thread.
	/// </summary>
	public interface ICustomUIFiltersTemplateSelectorContainer : IDisposable {
		int Count { get; }
		void AddItem(DevExpress.Utils.Filtering.Internal.ICustomUIFilter filter);
		DevExpress.Utils.Filtering.Internal.CustomUIFilterType SelectedItem { get; set; }
		event EventHandler SelectedItemChanged;
		event EventHandler ItemSelected;
		Control Control { get; }
		Control TemplateContainer { get; }
		System.Threading.SynchronizationContext SynchronizationContext { get; }
		/// <summary>
		/// StartLoading and EndLoading are meant to be called as a pair around adding items.
		/// </summary>
		void StartLoading();
		void EndLoading();
	}
	internal interface ITreeSelectableItemFunctionName {
		string FunctionName { get; }
	}
	public interface IVisibilityController {
		bool Visible { get; set; }
	}
	public delegate void CreateValueEditorEventHandler(object sender, CreateValueEditorEventArgs e);
	public delegate void DisposeValueEditorEventHandler(object sender, ValueEditorEventArgs e);
	public delegate void CheckedChangedEventHandler(object sender, CheckedChangedEventArgs e);
}
namespace DevExpress.XtraEditors.Filtering.Templates {
	public interface ITemplateProvider {
		/// <summary>
		/// dataType is optional and defaults to null, so a template can be looked up by editor type
		/// alone.
		/// </summary>
		Control GetTemplate(object editorType, Type dataType = null);
		/// <summary>
		/// Registers a factory rather than an instance, so GetTemplate can build a Control from
		/// factoryMethod when one is needed.
		/// </summary>
		void RegisterTemplate(object editorType, Func<Control> factoryMethod);
	}
}
namespace DevExpress.XtraEditors.ListControls {
	public interface IDataInfo {
		string ValueMember { get; }
		string DisplayMember { get; }
	}
	public interface ILookUpDataFilter {
		int RowCount { get; }
		/// <summary>
		/// Setting FilterPrefix changes the filtered list. FilteredListChanged reports when that
		/// list changes.
		/// </summary>
		string FilterPrefix { get; set; }
		/// <summary>
		/// rowIndex is a position in the filtered list, and the return value is the index of that
		/// record in the underlying data.
		/// </summary>
		int GetRecordIndex(int rowIndex);
		event EventHandler FilteredListChanged;
	}
}
namespace DevExpress.XtraEditors.Drawing {
	public interface ISupportGlassRegions {
		bool IsOnGlass(Rectangle rect);
	}
	public interface IEditorBackgroundProvider {
		bool DrawBackground(BaseEditViewInfo viewInfo, GraphicsCache cache, Rectangle bounds);
	}
	public delegate void StepProgressBarConnectorCustomDrawEventHandler(
	   object sender,
	   StepProgressBarConnectorCustomDrawEventArgs e
   );
	public delegate void StepProgressBarItemContentBlockCustomDrawEventHandler(
   object sender,
   StepProgressBarItemContentBlockCustomDrawEventArgs e
   );
	public delegate void StepProgressBarItemIndicatorCustomDrawEventHandler(
	   object sender,
	   StepProgressBarItemIndicatorCustomDrawEventArgs e
   );
}
#endif
namespace DevExpress.XtraEditors.Mask {
	/// <summary>
	/// Default is 0, so an uninitialised value means Default rather than None. None is the explicit
	/// 1.
	/// </summary>
	public enum AutoCompleteType {
		Default = 0,
		None = 1,
		Strong = 2,
		Optimistic = 3,
	}
}
namespace DevExpress.XtraEditors.Controls {
	public enum SupportedMaskOptionKind {
		NotNone,
		Custom,
		RoundedRect
	}
	public enum SvgImageBinaryStoreMode {
		Default,
		Instance,
		Textual
	}
	public enum SwitchStateType {
		SwitchToLeft,
		SwitchToRight,
		SwitchInOut
	}
	public enum TextCaseMode {
		Default,
		UpperCase,
		LowerCase,
		SentenceCase,
		System
	}
	public enum TextEditStyles {
		Standard,
		HideTextEditor,
		DisableTextEditor
	}
	public enum TimeFormat {
		HourMinSec,
		HourMin,
		Hour
	}
	/// <summary>
	/// FirstDay, FirstFullWeek and FirstFourDayWeek use the same numbers (0, 1, 2) as
	/// System.Globalization.CalendarWeekRule. Default is -1 so it falls outside that range and
	/// cannot be mistaken for a real rule.
	/// </summary>
	public enum WeekNumberRule {
		Default = -1,
		FirstDay = 0,
		FirstFullWeek = 1,
		FirstFourDayWeek = 2
	}
}
#if !DX_STANDIN
namespace DevExpress.XtraEditors.Controls.StepProgressBar {
	/// <summary>
	/// Values are explicit, with Default = 0, so a zero-initialised field means Default.
	/// </summary>
	public enum ProgressMode {
		Default = 0,
		Range = 1,
		SingleStep = 2,
	}
	/// <summary>
	/// Values are explicit, so changing the order of the members does not change their numbers.
	/// </summary>
	public enum ScrollMode {
		Default = 0,
		Visible = 1,
		Auto = 2,
		Hidden= 3,
		/// <summary>
		/// Touch is hidden from the designer and from IntelliSense, but it keeps the value 4.
		/// Fluent is therefore 5, not 4.
		/// </summary>
		[
			EditorBrowsable(EditorBrowsableState.Never),
			Browsable(false)
		]
		Touch = 4,
		Fluent = 5,
	}
}
namespace DevExpress.XtraEditors.CustomEditor {
	public interface IAnyControlEdit {
		event EventHandler EditValueChanged;
		object EditValue { get; set; }
		Size CalcSize(Graphics g);
		bool SupportsDraw { get; }
		bool AllowBorder { get; }
		void Draw(GraphicsCache cache, AnyControlEditViewInfo viewInfo);
		void SetupAsDrawControl();
		void SetupAsEditControl();
		/// <summary>
		/// The parameter name EditValue shadows the EditValue property of this interface inside an
		/// implementation.
		/// </summary>
		string GetDisplayText(object EditValue);
		bool IsNeededKey(KeyEventArgs e);
		bool AllowClick(Point point);
		bool AllowBitmapCache { get; }
	}
	/// <summary>
	/// Adds a CalcSize overload that gets a GraphicsCache and the view info instead of a bare
	/// Graphics.
	/// </summary>
	public interface IAnyControlEdit2 : IAnyControlEdit {
		Size CalcSize(GraphicsCache cache, AnyControlEditViewInfo viewInfo);
	}
}
namespace DevExpress.XtraEditors.DXErrorProvider {
	public enum ValidationMode {
		Default,
		Auto,
		Manual
	}
	/// <summary>
	/// Unlike the other handlers in this file, this delegate has no sender parameter. Handlers
	/// receive only the event arguments.
	/// </summary>
	public delegate void GetErrorIconEventHandler(GetErrorIconEventArgs e);
	public interface IValidatingControlCollection {
		ICollection Controls { get; set; }
	}
	/// <summary>
	/// None = 0 is the default. The comparison members follow on from 1 in declaration order, so
	/// inserting a member renumbers every member after it.
	/// </summary>
	public enum CompareControlOperator {
		None = 0,
		Equals,
		NotEquals,
		Less,
		Greater,
		GreaterOrEqual,
		LessOrEqual
	}
	/// <summary>
	/// None = 0, and the other members are numbered by position. Add new operators at the end to
	/// keep the existing numbers.
	/// </summary>
	public enum ConditionOperator {
		None = 0,
		Equals,
		NotEquals,
		Between,
		NotBetween,
		Less,
		Greater,
		GreaterOrEqual,
		LessOrEqual,
		BeginsWith,
		EndsWith,
		Contains,
		NotContains,
		Like,
		NotLike,
		IsBlank,
		IsNotBlank,
		AnyOf,
		NotAnyOf
	}
	public delegate void ValidationFailedEventHandler(object sender, ValidationFailedEventArgs e);
	public delegate void ValidationSucceededEventHandler(object sender, ValidationSucceededEventArgs e);
}
namespace DevExpress.XtraEditors.Events {
	public delegate void PopupMenuShowingEventHandler(object sender, PopupMenuShowingEventArgs e);
}
namespace DevExpress.XtraEditors.Internal {
	public interface IHtmlItemsControl  {
		void AddItem();
		void OnInitializeNewComponent();
	}
	[ToolboxItem(false), EditorBrowsableAttribute(EditorBrowsableState.Never)]
	public interface IMRUFilterPopup<TFilter> where TFilter : class {
		void Remove(MRUFilterPopupItem<TFilter> item);
		DevExpress.Data.Filtering.CriteriaOperator GetCriteria(MRUFilterPopupItem<TFilter> item);
	}
	public enum StackPanelAutoSizeMode {
		None,
		Default,
		AutoSizeByOrientation
	}
	public interface ISupportDoNotShowAgainCheckBox {
		bool DoNotShowAgainCheckBoxVisible { get; }
		bool GetDoNotShowAgainControlState();
		void SetDoNotShowAgainControlState(bool value);
	}
	public interface ISupportAutoClose {
		/// <summary>
		/// Delay, TimerTick and TimerTextUpdate all take or return int values for the auto-close
		/// timer.
		/// </summary>
		int Delay { get; }
		bool CanShowTimer { get; }
		void TimerTick(int timer);
		void TimerTextUpdate(int timer);
		void StartTimer();
		void StopTimer();
	}
	/// <summary>
	/// T is limited to XtraBaseArgs or derived types, so Message and ShowMessageBoxDialog share one
	/// argument type.
	/// </summary>
	public interface IMessageForm<T> where T : XtraBaseArgs {
		T Message { get; set; }
		DialogResult ShowMessageBoxDialog(T args);
		void Close(DialogResult result);
		/// <summary>
		/// The form creates its own logic object and passes itself in as the client.
		/// </summary>
		BaseMessageLogic CreateLogic(IMessageForm<T> client);
	}
	public interface IGlyphLoader {
		Image Load();
	}
}
#endif
namespace DevExpress.XtraEditors.Mask {
	public enum MaskType {
		None,
		DateTime,
		DateTimeAdvancingCaret,
		Numeric,
		RegEx,
		Regular,
		Simple,
		Custom,
		TimeSpan,
		TimeSpanAdvancingCaret
	}
	/// <summary>
	/// Values rise with the size of the unit, from Milliseconds = 1 to Days = 5, and None = 0.
	/// Comparing two members numerically therefore orders them by unit size.
	/// </summary>
	public enum SeniorFormat {
		Days = 5,
		Hours = 4,
		Minutes = 3,
		Seconds = 2,
		Milliseconds = 1,
		None = 0
	}
}
namespace DevExpress.XtraEditors.Mask.Design {
	internal interface IEditFormService<TValue> {
		TValue Edit(TValue value);
	}
}
#if !DX_STANDIN
namespace DevExpress.XtraEditors.Popup {
	public delegate void PopupAllowClickEventHandler(object sender, PopupAllowClickEventArgs e);
	public delegate void EnterColorEventHandler(object sender, EnterColorEventArgs e);
	/// <summary>
	/// The strategy is IDisposable, so whoever creates it is responsible for disposing it after
	/// ShowDialog.
	/// </summary>
	public interface IColorDialogStrategy : IDisposable {
		DialogResult ShowDialog(IWin32Window owner);
		Color GetColor();
		/// <summary>
		/// Returns the custom color set as an int array.
		/// </summary>
		int[] GetCustomColors();
		Color InputColor { get; }
	}
	public enum ColorDialogType {
		Default,
		Advanced,
		Simple
	}
	public interface ISupportTopMost {
		bool IsTopMost { get; }
	}
	public enum BlobSimpleButtonType {
		None,
		Ok,
		Cancel
	}
	public enum BlobCloseButtonStyle {
		None,
		Caption,
		Glyph
	}
	public enum CalcStatus {
		Ok,
		OkEnteringDigits,
		Error
	}
	public interface IPopupColorEdit {
		Repository.RepositoryItemColorEdit Properties { get; }
		LookAndFeel.UserLookAndFeel LookAndFeel { get; }
		bool IsPopupOpen { get; }
		void ClosePopup();
		Color Color { get; }
		object EditValue { get; }
		void OnColorChanged();
		ColorEditTabControlBase CreateTabControl();
		ColorListBox CreateColorListBox();
	}
	public interface IPopupColorPickEdit : IPopupColorEdit {
		bool HasBorder { get; }
		IWin32Window OwnerWindow { get; }
		void ClosePopup(PopupCloseMode mode);
		ColorPickEditBase OwnerEdit { get; }
		void SetSelectedColorItem(ColorItem colorItem);
		void BeforeShowColorDialog();
		void AfterShowColorDialog();
	}
	public interface ITimeSpanDropDownControl {
		DateTime SelectedDate { get; set; }
		Size GetSize();
		bool AllowSizing { get; }
	}
	public interface ITokenEditDropDownControl {
		void Initialize(TokenEdit tokenEdit, TokenEditPopupForm owner);
		void InitializeAppearances(AppearanceObject appearanceDropDown);
		void OnShowingPopupForm();
		void DoPopupClosing();
		void SetDataSource(object dataSource);
		void SetFilter(string filter, string columnName);
		bool IsTokenSelected { get; }
		void ResetSelection();
		void ProcessKeyDown(KeyEventArgs e);
		void OnEditorMouseWheel(MouseEventArgs e);
		void ResetResultValue();
		int CalcFormWidth();
		int CalcFormHeight(int itemCount);
		int GetItemCount();
		object GetResultValue();
	}
	public delegate void LookUpCustomDrawCellEventHandler(object sender, LookUpCustomDrawCellArgs e);
	public delegate void LookUpCustomDrawHeaderEventHandler(object sender, LookUpCustomDrawHeaderArgs e);
	public delegate void LookUpCustomDrawLineEventHandler(object sender, LookUpCustomDrawLineArgs e);
	public delegate void LookUpCustomDrawRowEventHandler(object sender, LookUpCustomDrawRowArgs e);
	public enum LookUpPopupHitType {
		Header,
		HeaderEdge,
		Row,
		Unknown
	}
	public delegate void QueryAvailablePopupBoundsEventHandler(object sender, BoundsEventArgs e);
	public interface IPopupSizeableForm {
		Form Form { get; }
		Control OwnerEdit { get; }
		Size MinFormSize { get; }
		/// <summary>
		/// Takes a proposed minimum size and returns the size to use.
		/// </summary>
		Size UpdateMinFormSize(Size minSize);
		/// <summary>
		/// Adjusts a width while the popup is resized from the right-side grip.
		/// </summary>
		int UpdateWidthWhenRightGrip(int width);
		SizeGripPosition GripPosition { get; }
		bool IsGripPoint(Point pt);
		Cursor CalcGripCursor(SizeGripPosition gripPos);
		Controls.ResizeMode CurrentPopupResizeMode { get; }
		void DrawSizingRect(bool show);
		SizeGripPosition CurrentSizeGripPosition { get; set; }
		bool IsTopSizeBar { get; set; }
	}
	public interface IPopupWidthMode {
		PopupWidthMode PopupWidthMode { get; set; }
		bool AllowUpdatePopupWidth { get; }
	}
}
namespace DevExpress.XtraEditors.Popup {
	public interface IDateTouchCalendarControl : Popups.ITouchCalendarControl, IPickItemsContainer {
		DateTime GetMinValue();
		DateTime GetMaxValue();
		int GetSecondIncrement();
		int GetMinuteIncrement();
		bool ShowTime();
		string GetTouchCalendarMask();
		bool IsRightToLeft { get; }
	}
}
namespace DevExpress.XtraEditors.Popups {
	public interface ITouchCalendarControl : IPickItemsContainer {
		TouchCalendarHandler Handler { get; }
		TouchCalendarViewInfo CalendarViewInfo { get; }
		Form OwnerForm { get; }
		Size Size { get; set; }
		LookAndFeel.UserLookAndFeel LookAndFeel { get; }
		void Invalidate();
	}
}
#endif
