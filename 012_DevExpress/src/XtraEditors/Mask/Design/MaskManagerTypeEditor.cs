/*
 * Lets the user pick a mask manager type for a MaskSettings object at design time.
 * EnsureMaskManagerRegistration first registers mask managers found in loaded assemblies, then the
 * built-in ones with their design descriptions. Setting the editor's ViewModel attaches a
 * MaskManagerTypeViewModel to the MVVM context and binds the list, its selection and the
 * description label. The view model builds the filtered list of entries, preselects the entry that
 * matches the value read through a property descriptor, and writes later selections back through
 * that descriptor. The list box holds a value set before its handle exists and applies it once the
 * control is created.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Drawing;
using System.Drawing.Design;
using System.Linq;
using System.Linq.Expressions;
using System.Reflection;
using System.Windows.Forms;
using DevExpress.Data.Mask;
using DevExpress.Utils;
using DevExpress.Utils.Layout;
using DevExpress.Utils.MVVM;
using DevExpress.Utils.MVVM.Internal;
using DevExpress.Utils.Registrator;
using DevExpress.XtraEditors.ViewInfo;

namespace DevExpress.XtraEditors.Mask.Design {
	public class MaskManagerTypeViewModel {
		/// <summary>
		/// Creating through POCOSource yields a generated subclass whose SelectedTypeInfo setter
		/// calls OnSelectedTypeInfoChanged; that is why the constructor is protected.
		/// </summary>
		public static MaskManagerTypeViewModel Create(MaskSettingsViewModel maskSettingsViewModel) =>
			POCOSource.Create(() => new MaskManagerTypeViewModel(maskSettingsViewModel));

		readonly MaskSettingsViewModel maskSettingsViewModel;
		/// <summary>
		/// Non-zero only while the constructor runs; while it is set, selection changes are not
		/// written back to MaskSettings.
		/// </summary>
		int lockEditing;

		protected MaskManagerTypeViewModel(MaskSettingsViewModel maskSettingsViewModel) {
			// Setting SelectedTypeInfo below runs OnSelectedTypeInfoChanged on the generated
			// subclass; the lock stops that call from writing the value it has just read back to
			// MaskSettings.
			lockEditing++;
			try {
				this.maskSettingsViewModel = maskSettingsViewModel;
				DisplayInfos = EnsureDisplayInfos(maskSettingsViewModel.DefaultMaskManagerTypes,
					maskSettingsViewModel.AllowMaskManagerTypePredicate);

				var typeInfo = MaskManagerTypeDescriptor.GetValue(MaskSettings) as MaskManager.TypeInfo;
				if(typeInfo != null) {
					string displayName = typeInfo.ToString();
					// Matching is by display name, so if the current type's name is missing from
					// the filtered list the selection becomes null.
					var displayInfo = DisplayInfos.FirstOrDefault(x => x.Name == displayName);
					SelectedTypeInfo = displayInfo != null ? displayInfo.Type : null;
				}
				// Runs even when typeInfo is null, so the label still shows the description of the
				// base MaskManager.
				UpdateMaskTypeDescriptionAndHelpLink(typeInfo);
			} finally {
				lockEditing--;
			}
		}

		protected MaskSettings MaskSettings => maskSettingsViewModel.MaskSettings;

		public virtual IReadOnlyCollection<DisplayInfo> DisplayInfos { get; protected set; }
		public virtual MaskManager.TypeInfo SelectedTypeInfo { get; set; }
		public virtual string MaskTypeDescriptionAndHelpLink { get; protected set; }

		protected void OnSelectedTypeInfoChanged() {
			MaskManager.TypeInfo typeInfo = SelectedTypeInfo;
			if(lockEditing == 0)
				MaskManagerTypeDescriptor.SetValue(MaskSettings, typeInfo);
			maskSettingsViewModel.OnSelectedTypeInfoChanged(typeInfo);
			UpdateMaskTypeDescriptionAndHelpLink(typeInfo);
		}

		void UpdateMaskTypeDescriptionAndHelpLink(MaskManager.TypeInfo typeInfo) {
			// A null selection, such as the "(None)" entry, falls back to the base MaskManager
			// description and help link.
			Type type = typeInfo?.Type ?? typeof(MaskManager);
			string typeDescription = MaskManager.GetMaskManagerInfoProperty(type, x => x.Description);
			string maskHelpLink = MaskManager.GetMaskManagerInfoProperty(type, x => x.HelpLink);
			// The result is HTML, which lblDescription renders because AllowHtmlString is on.
			MaskTypeDescriptionAndHelpLink = typeDescription + "<br/>" + maskHelpLink;
		}

		IReadOnlyList<DisplayInfo> EnsureDisplayInfos(HashSet<Type> defaultMaskManagerTypes, Predicate<Type> allowMaskManagerType) {
			var nameToTypeInfoTable = new SortedList<string, MaskManager.TypeInfo>(10);
			// Ordering by HasFullSignature puts false before true, and the first info added under
			// a name wins, so a name shared by two infos keeps the one without a full signature.
			foreach(var typeInfo in MaskManager.GetRegisteredTypeInfos().OrderBy(x => x.HasFullSignature)) {
				string name = typeInfo.ToString();
				if(!nameToTypeInfoTable.ContainsKey(name))
					nameToTypeInfoTable.Add(name, typeInfo);
			}
			// This changes the caller's set; a set holding only MaskManager then acts as no filter
			// at all.
			defaultMaskManagerTypes.Remove(typeof(MaskManager));
			bool infoTypesFilterApplied = defaultMaskManagerTypes != null && defaultMaskManagerTypes.Count > 0;
			var displayInfoList = new BindingList<DisplayInfo>();
			// The "(None)" entry with a null type is offered only when no default-type filter
			// applies.
			if(!infoTypesFilterApplied)
				displayInfoList.Add(new DisplayInfo("(None)", null));
			// SortedList enumerates in key order, so entries appear sorted by display name.
			foreach(KeyValuePair<string, MaskManager.TypeInfo> pair in nameToTypeInfoTable) {
				Type infoType = pair.Value.Type;
				if(defaultMaskManagerTypes.Count == 0) {
					if(MaskManager.IsCompatible(infoType, null) && allowMaskManagerType(infoType)) {
						displayInfoList.Add(new DisplayInfo(pair.Key, pair.Value));
					}
				} else {
					// A type compatible with several default types is added only once.
					foreach(Type defaultInfoType in defaultMaskManagerTypes) {
						if(MaskManager.IsCompatible(infoType, defaultInfoType) && allowMaskManagerType(infoType)) {
							displayInfoList.Add(new DisplayInfo(pair.Key, pair.Value));
							break;
						}
					}
				}
			}
			return displayInfoList;
		}

		protected PropertyDescriptor MaskManagerTypeDescriptor =>
			maskSettingsViewModel.MaskManagerTypeDescriptor;
		protected PropertyDescriptorCollection MaskSettingsDescriptors =>
			maskSettingsViewModel.MaskSettingsDescriptors;

		/// <summary>
		/// Name is the list's DisplayMember and Type is its ValueMember, so the list's
		/// SelectedValue is a TypeInfo or null.
		/// </summary>
		public class DisplayInfo {
			public DisplayInfo(string name, MaskManager.TypeInfo type) {
				Name = name;
				Type = type;
			}

			public string Name { get; private set; }
			public MaskManager.TypeInfo Type { get; private set; }
		}
	}
}

namespace DevExpress.XtraEditors.Mask.Design {
	[DXBrowsable(false)]
	[ToolboxItem(false)]
	[EditorBrowsable(EditorBrowsableState.Never)]
	public class MaskManagerTypeEditor : MaskSettingsForm.PropertyEditorBase {
		/// <summary>
		/// User mask managers are registered before the design info is loaded; the base MaskManager
		/// and each built-in type then get their descriptions from that info.
		/// </summary>
		public static void EnsureMaskManagerRegistration(MaskSettingsViewModelOptions options) {
			DiscoverUserMaskManagers(options.ServiceProvider);
			MaskSettingsForm.DesignInfo info = MaskSettingsForm.LoadDesignInfo();
			RegisterMaskManagerInfo(info);
			RegisterMaskManagerInfo(typeof(NumericMaskManager), info);
			RegisterMaskManagerInfo(typeof(DateTimeMaskManager), info);
			RegisterMaskManagerInfo(typeof(TimeSpanMaskManager), info);
			RegisterMaskManagerInfo(typeof(DateOnlyMaskManager), info);
			RegisterMaskManagerInfo(typeof(TimeOnlyMaskManager), info);
			RegisterMaskManagerInfo(typeof(SimpleMaskManager), info);
			RegisterMaskManagerInfo(typeof(RegularMaskManager), info);
			RegisterMaskManagerInfo(typeof(RegExpMaskManager), info);
			RegisterMaskManagerInfo(typeof(DateTimeOffsetMaskManager), info);
		}
		static void RegisterMaskManagerInfo(MaskSettingsForm.DesignInfo designInfo) {
			var maskManagerInfo = designInfo.GetMaskManagerInfo(typeof(MaskManager));
			MaskManager.RegisterMaskManagerInfo(typeof(MaskManager), null, maskManagerInfo.Description);
		}
		/// <summary>
		/// Registers twice: first only the description, then the specifiers, placeholders and help
		/// texts from the design info.
		/// </summary>
		static void RegisterMaskManagerInfo(Type maskManagerType, MaskSettingsForm.DesignInfo designInfo) {
			var info = designInfo.GetMaskManagerInfo(maskManagerType);
			MaskManager.RegisterMaskManagerInfo(maskManagerType, null, info.Description);
			MaskManager.RegisterMaskManagerInfo(maskManagerType, info.GetSpecifiers(), info.GetPlaceholders(),
				info.Help, info.StandardSpecifiersHelp, info.CustomPlaceholdersHelp, info.AdvancedSettingsHelp, false);
		}
		/// <summary>
		/// Resolves the designer's root component class, then scans every assembly loaded in the
		/// current AppDomain.
		/// </summary>
		public static void DiscoverUserMaskManagers(IServiceProvider serviceProvider) {
			EnsureRootComponentTypeName(serviceProvider);
			var userMaskManagerTypes = LoadUserMaskManagers(AppDomain.CurrentDomain.GetAssemblies());
			foreach(Type userMaskManagerType in userMaskManagerTypes)
				RegisterUserMaskManagerType(userMaskManagerType);
		}
		static Type[] LoadUserMaskManagers(Assembly[] assemblies) {
			if(assemblies == null || assemblies.Length == 0)
				return Type.EmptyTypes;
			List<Type> userMaskManagerTypes = new List<Type>();
			HashSet<string> miscSkinAssemblies = new HashSet<string>();
			foreach(Assembly asm in assemblies) {
				// Dynamic and system assemblies are skipped, and an exception from one assembly is
				// swallowed so the scan goes on with the rest.
				if(!asm.IsDynamic && !RegistratorHelper.IsSystemAssembly(asm)) {
					try {
						miscSkinAssemblies.Add(AssemblyHelper.GetPartialName(asm));
						LoadUserMaskManagers(userMaskManagerTypes, asm);
					} catch { }
				}
			}
			return userMaskManagerTypes.ToArray();
		}
		static void LoadUserMaskManagers(List<Type> userMaskManagerTypes, Assembly asm) {
			foreach(Type type in GetTypes(asm)) {
				// The null check is needed because GetTypes can return null entries for types that
				// failed to load.
				if(type != null && type.IsSubclassOf(typeof(MaskManager)) && MaskManager.IsAutoInstallMaskManagerType(type)) {
					userMaskManagerTypes.Add(type);
				}
			}
		}
		static Type[] GetTypes(Assembly asm) {
			try {
				return asm.GetTypes();
			} catch(ReflectionTypeLoadException e) {
				// Types holds the types that did load and null for the rest, so one bad type does
				// not hide a whole assembly.
				return e.Types;
			}
		}
		static void RegisterUserMaskManagerType(Type userMaskManagerType) {
			// For type My.Masks.PhoneMask in assembly MyMasks the name is "MyMasks,
			// My.Masks.PhoneMask"; if the assembly name cannot be read it becomes ",
			// My.Masks.PhoneMask".
			string name = GetAssemblyShortName(userMaskManagerType.Assembly) + ", " + userMaskManagerType.FullName;
			MaskManager.RegisterMaskManagerType(name, userMaskManagerType, name);
		}
		static string GetAssemblyShortName(Assembly assembly) {
			try {
				return assembly.GetName().Name;
			} catch {
				return string.Empty;
			}
		}
		/// <summary>
		/// Returns null when there is no designer host or when resolving the class throws.
		/// </summary>
		static Type EnsureRootComponentType(IDesignerHost designerHost) {
			try {
				return designerHost == null ? null : designerHost.GetType(designerHost.RootComponentClassName);
			} catch { return null; }
		}
		static void EnsureRootComponentTypeName(IServiceProvider serviceProvider) {
			if(serviceProvider != null) {
				object service = serviceProvider.GetService(typeof(IDesignerHost));
				EnsureRootComponentType(service as IDesignerHost);
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public MaskManagerTypeViewModel ViewModel {
			get {
				// Returns null instead of asking the context for a view model that has not been
				// created yet.
				if (!mvvmContext.IsViewModelCreated)
					return null;
				return mvvmContext.GetViewModel<MaskManagerTypeViewModel>();
			}
			set {
				// In design mode the value is ignored; otherwise the view model must be set before
				// the bindings that read from it.
				if(!mvvmContext.IsDesignMode) {
					InitializeViewModel(value);
					InitializeBindings();
				}
			}
		}

		void InitializeViewModel(MaskManagerTypeViewModel value) =>
			mvvmContext.SetViewModel(typeof(MaskManagerTypeViewModel), value);

		/// <summary>
		/// Binds the binding source to DisplayInfos, the list's SelectedValue to SelectedTypeInfo,
		/// and the description label's text to the HTML description.
		/// </summary>
		void InitializeBindings() {
			MVVMContextFluentAPI<MaskManagerTypeViewModel> fluentAPI = mvvmContext.OfType<MaskManagerTypeViewModel>();
			fluentAPI.SetBinding(displayInfoBindingSource,
				bs => bs.DataSource,
				x => x.DisplayInfos);
			fluentAPI.SetBinding(lbTypeInfos,
				lb => lb.SelectedValue,
				x => x.SelectedTypeInfo);
			fluentAPI.SetBinding(lblDescription,
				lbl => lbl.Text,
				x => x.MaskTypeDescriptionAndHelpLink);
		}

		public MaskManagerTypeEditor() {
			InitializeComponent();
		}

		protected override void Dispose(bool disposing) {
			if(disposing && (components != null)) {
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		#region Component Designer generated code

		/// <summary>
		/// List box that holds a selection made before its handle exists and does not follow the
		/// binding manager's position.
		/// </summary>
		[ToolboxItem(false)]
		internal class MaskTypeInfosListBox : ListBoxControl {
			/// <summary>
			/// Weak, so a pending value is not kept alive only by this control.
			/// </summary>
			WeakReference<MaskManager.TypeInfo> initialValueRef;
			public override object SelectedValue {
				get => base.SelectedValue;
				set {
					// Without a handle the value is stored and applied later in OnCreateControl.
					if(!IsHandleCreated) {
						initialValueRef = new WeakReference<MaskManager.TypeInfo>(value as MaskManager.TypeInfo);
						return;
					}
					base.SelectedValue = value;
				}
			}

			protected override void OnCreateControl() {
				base.OnCreateControl();
				if(IsLoading) return;
				// Selection-change notifications stay locked while the data source activates and
				// the stored value is applied, then are unlocked.
				LockSelectionChanged();
				ActivateDataSource();
				if(initialValueRef != null) {
					if(initialValueRef.TryGetTarget(out MaskManager.TypeInfo typeInfo))
						OnSetSelectedValue(typeInfo);
					else
						OnSetSelectedValue(null);
					// Cleared so the stored value is applied only once.
					initialValueRef = null;
				}
				UnLockSelectionChanged();
			}

			/// <summary>
			/// Both are empty, so the binding source's current position never moves the selection;
			/// it changes only through SelectedValue.
			/// </summary>
			protected override void UpdateBindingManager() { }
			protected override void OnPositionChanged(object sender, EventArgs e) { }
			protected override BaseStyleControlViewInfo CreateViewInfo() {
				return new MaskTypeInfosListBoxViewInfo(this);
			}

			/// <summary>
			/// Uses the skin background element for layout but does not draw it.
			/// </summary>
			sealed class MaskTypeInfosListBoxViewInfo : BaseListBoxViewInfo {
				public MaskTypeInfosListBoxViewInfo(BaseListBoxControl owner) : base(owner) {
				}

				protected override bool UseSkinBackgroundElement => true;
				protected override bool DrawSkinBackgroundElement => false;
			}
		}
		private IContainer components;
		/// <summary>
		/// Holds the view model and runs the fluent bindings set up in InitializeBindings.
		/// </summary>
		private MVVMContext mvvmContext;
		private BindingSource displayInfoBindingSource;
		private DevExpress.Utils.Layout.TablePanel rootPanel;
		private LabelControl lblDescription;
		private MaskTypeInfosListBox lbTypeInfos;
		private LabelControl lblMaskType;

		/// <summary> 
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent() {
			this.components = new System.ComponentModel.Container();
			this.mvvmContext = new DevExpress.Utils.MVVM.MVVMContext(this.components);
			this.rootPanel = new DevExpress.Utils.Layout.TablePanel();
			this.lbTypeInfos = new MaskManagerTypeEditor.MaskTypeInfosListBox();
			this.displayInfoBindingSource = new System.Windows.Forms.BindingSource(this.components);
			this.lblMaskType = new DevExpress.XtraEditors.LabelControl();
			this.lblDescription = new DevExpress.XtraEditors.LabelControl();
			((System.ComponentModel.ISupportInitialize)(this.mvvmContext)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.rootPanel)).BeginInit();
			this.rootPanel.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.lbTypeInfos)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.displayInfoBindingSource)).BeginInit();
			this.SuspendLayout();
			//
			// mvvmContext
			// 
			this.mvvmContext.ContainerControl = this;
			this.mvvmContext.ViewModelType = typeof(MaskManagerTypeViewModel);
			// 
			// rootPanel
			// 
			this.rootPanel.Columns.AddRange(new DevExpress.Utils.Layout.TablePanelColumn[] {
			new DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1F)});
			this.rootPanel.Controls.Add(this.lbTypeInfos);
			this.rootPanel.Controls.Add(this.lblMaskType);
			this.rootPanel.Controls.Add(this.lblDescription);
			this.rootPanel.Dock = System.Windows.Forms.DockStyle.Fill;
			this.rootPanel.Location = new System.Drawing.Point(10, 10);
			this.rootPanel.Margin = new System.Windows.Forms.Padding(0);
			this.rootPanel.Name = "rootPanel";
			this.rootPanel.Rows.AddRange(new DevExpress.Utils.Layout.TablePanelRow[] {
			new DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.AutoSize, 1F),
			new DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 7F),
			new DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 2F)});
			this.rootPanel.Size = new System.Drawing.Size(180, 390);
			this.rootPanel.TabIndex = 0;
			this.rootPanel.SetColumn(this.lbTypeInfos, 0);
			// 
			// lbTypeInfos
			// 
			this.lbTypeInfos.DataSource = this.displayInfoBindingSource;
			this.lbTypeInfos.DisplayMember = "Name";
			this.lbTypeInfos.Dock = System.Windows.Forms.DockStyle.Fill;
			this.lbTypeInfos.ItemHeight = 20;
			this.lbTypeInfos.Location = new System.Drawing.Point(0, 20);
			this.lbTypeInfos.Margin = new System.Windows.Forms.Padding(0);
			this.lbTypeInfos.Name = "lbTypeInfos";
			this.rootPanel.SetRow(this.lbTypeInfos, 1);
			this.lbTypeInfos.Size = new System.Drawing.Size(180, 288);
			this.lbTypeInfos.TabIndex = 3;
			this.lbTypeInfos.ValueMember = "Type";
			// 
			// displayInfoBindingSource
			// 
			this.displayInfoBindingSource.DataSource = typeof(MaskManagerTypeViewModel.DisplayInfo);
			this.rootPanel.SetColumn(this.lblMaskType, 0);
			this.lblMaskType.Location = new System.Drawing.Point(0, 1);
			this.lblMaskType.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
			this.lblMaskType.Name = "lblMaskType";
			this.rootPanel.SetRow(this.lblMaskType, 0);
			this.lblMaskType.Size = new System.Drawing.Size(51, 13);
			this.lblMaskType.TabIndex = 1;
			this.lblMaskType.Text = "Mask Type";
			// 
			// lblDescription
			// 
			this.lblDescription.AllowHtmlString = true;
			this.lblDescription.Appearance.ForeColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.DisabledText;
			this.lblDescription.Appearance.Options.UseForeColor = true;
			this.lblDescription.Appearance.Options.UseTextOptions = true;
			this.lblDescription.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top;
			this.lblDescription.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap;
			this.lblDescription.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None;
			this.rootPanel.SetColumn(this.lblDescription, 0);
			this.lblDescription.Dock = System.Windows.Forms.DockStyle.Fill;
			this.lblDescription.Location = new System.Drawing.Point(0, 328);
			this.lblDescription.Margin = new System.Windows.Forms.Padding(0, 20, 0, 0);
			this.lblDescription.Name = "lblDescription";
			this.rootPanel.SetRow(this.lblDescription, 2);
			this.lblDescription.Size = new System.Drawing.Size(180, 62);
			this.lblDescription.TabIndex = 2;
			this.lblDescription.Text = "{MaskDescription}";
			this.lblDescription.HyperlinkClick += OnHyperLinkDetailsClick;
			// 
			// MaskManagerType
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.Controls.Add(this.rootPanel);
			this.Margin = new System.Windows.Forms.Padding(0);
			this.Name = "MaskManagerType";
			this.Padding = new System.Windows.Forms.Padding(10, 10, 10, 0);
			this.Size = new System.Drawing.Size(200, 400);
			((System.ComponentModel.ISupportInitialize)(this.mvvmContext)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.rootPanel)).EndInit();
			this.rootPanel.ResumeLayout(false);
			this.rootPanel.PerformLayout();
			((System.ComponentModel.ISupportInitialize)(this.lbTypeInfos)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.displayInfoBindingSource)).EndInit();
			this.ResumeLayout(false);

		}

		#endregion
	}
}
