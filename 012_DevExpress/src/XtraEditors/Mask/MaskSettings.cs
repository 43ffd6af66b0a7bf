/*
 * Builds mask settings for a text editor on top of two sources: legacy mask properties and a
 * repository item whose annotation attributes can override them. Each mask parameter is read from
 * a stored setting when present. Otherwise a private getter derives it from the legacy properties,
 * and in the default version an edit-mask attribute can replace that value. GetParameters gathers
 * these values as name, type and value tuples for whichever parameters the chosen mask manager
 * asks for. Change notifications and handler lists are routed to the mask properties and the
 * repository rather than kept here.
 */
using DevExpress.Data.Mask;
using DevExpress.Data.Mask.Internal;
using DevExpress.Data.Utils;
using DevExpress.Utils;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.DXErrorProvider;
using DevExpress.XtraEditors.Repository;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.ComponentModel.DataAnnotations;
using System.Diagnostics.CodeAnalysis;
using System.Reflection;

namespace DevExpress.XtraEditors.Mask
{
    /// <summary>
    /// The MaskType key picks the mask manager, and TypeKey reports None whenever the mask
    /// properties are in their default version.
    /// </summary>
    public class MaskSettings : MaskSettings<MaskType>
    {
        /// <summary>
        /// Subclasses are built with no mask properties and no repository, so only members that
        /// check for a null repository or null mask properties work on them.
        /// </summary>
        public abstract class User : MaskSettings
        {
            /// <summary>
            /// Both nulls reach the main constructor, which then skips the BeforeChange
            /// subscription.
            /// </summary>
            protected User() : base(null, null) { }
        }

        /// <summary>
        /// Legacy mask properties that act as the fallback source for most parameters, and whose
        /// event carries this object's change handlers.
        /// </summary>
        private readonly MaskProperties maskProperties;
        /// <summary>
        /// Owner repository item, which supplies annotation attributes, default mask manager types,
        /// the default edit mask and the UseMaskAsDisplayFormat and BeepOnError values.
        /// </summary>
        private readonly RepositoryItemTextEdit repository;

        /// <summary>
        /// Parameter names used as keys for stored values, for Reset and for GetParameters. Because
        /// each uses nameof, its value is the identifier itself, for example "mask".
        /// </summary>
        internal const string mask = nameof(mask);
        internal const string cultureInfo = nameof(cultureInfo);
        internal const string culture = nameof(culture);
        internal const string allowNull = nameof(allowNull);
        internal const string isAutoComplete = nameof(isAutoComplete);
        internal const string isOptimistic = nameof(isOptimistic);
        internal const string showPlaceholders = nameof(showPlaceholders);
        internal const string placeholder = nameof(placeholder);
        internal const string ignoreMaskBlank = nameof(ignoreMaskBlank);
        internal const string allowBlankInput = nameof(allowBlankInput);
        internal const string saveLiterals = nameof(saveLiterals);
        internal const string useAdvancingCaret = nameof(useAdvancingCaret);
        internal const string valueType = nameof(valueType);
        internal const string tag = nameof(tag);

        /// <summary>
        /// Runs before the class is first used. It maps each MaskType to a manager type: both
        /// DateTime kinds share DateTimeMaskManager, and both TimeSpan kinds share
        /// TimeSpanMaskManager. The advancing-caret behavior therefore comes from the
        /// useAdvancingCaret parameter, not from a separate manager. None and Custom both map to
        /// the base MaskManager.
        /// </summary>
        static MaskSettings()
        {
            MaskManager.RegisterMaskManagerType(MaskType.None, typeof(MaskManager));
            MaskManager.RegisterMaskManagerType(MaskType.Numeric, typeof(NumericMaskManager));
            MaskManager.RegisterMaskManagerType(MaskType.DateTime, typeof(DateTimeMaskManager));
            MaskManager.RegisterMaskManagerType(MaskType.DateTimeAdvancingCaret, typeof(DateTimeMaskManager));
            MaskManager.RegisterMaskManagerType(MaskType.TimeSpan, typeof(TimeSpanMaskManager));
            MaskManager.RegisterMaskManagerType(MaskType.TimeSpanAdvancingCaret, typeof(TimeSpanMaskManager));
            MaskManager.RegisterMaskManagerType(MaskType.Simple, typeof(SimpleMaskManager));
            MaskManager.RegisterMaskManagerType(MaskType.Regular, typeof(RegularMaskManager));
            MaskManager.RegisterMaskManagerType(MaskType.RegEx, typeof(RegExpMaskManager));
            MaskManager.RegisterMaskManagerType(MaskType.Custom, typeof(MaskManager));
        }

        /// <summary>
        /// The base receives a lambda rather than the attributes themselves, so
        /// repository.AnnotationAttributes is read each time the base asks for it.
        /// </summary>
        public MaskSettings(MaskProperties maskProperties, RepositoryItemTextEdit repository)
            : base(() => repository.AnnotationAttributes)
        {
            this.maskProperties = maskProperties;
            if (this.maskProperties != null)
                this.maskProperties.BeforeChange += MaskProperties_BeforeChange;
            this.repository = repository;
        }

        /// <summary>
        /// Undoes the constructor's BeforeChange subscription, so the mask properties no longer
        /// call back into this instance.
        /// </summary>
        protected internal virtual void Release()
        {
            this.maskProperties.BeforeChange -= MaskProperties_BeforeChange;
        }

        /// <summary>
        /// Keeps stored settings in step with the legacy properties. If EditMask is about to change
        /// while a stored mask value is being serialized, that value is reset, so reads can fall
        /// back to GetEditMask. A MaskType change resets the chosen manager type, so it is worked
        /// out again for the new type.
        /// </summary>
        private void MaskProperties_BeforeChange(object sender, ChangeEventArgs e)
        {
            if (e.Name == "EditMask" && base.ShouldSerialize(mask))
            {
                Reset(mask);
            }
            else if (e.Name == "MaskType")
            {
                ResetMaskManagerType();
            }
        }

        /// <summary>
        /// Annotation attributes can change the chosen manager type, so that choice is reset once
        /// they have loaded.
        /// </summary>
        protected internal void OnAnnotationAttributesLoad() => ResetMaskManagerType();

        /// <summary>
        /// Example: MaskType Numeric gives Numeric, but if IsDefaultVersion is true the key is None
        /// whatever MaskType holds.
        /// </summary>
        protected sealed override MaskType TypeKey => maskProperties.IsDefaultVersion ? MaskType.None : maskProperties.MaskType;

        /// <summary>
        /// With no repository, this and GetDefaultMaskManagerTypes return null;
        /// DefaultMaskManagerTypes turns that null into an empty set.
        /// </summary>
        protected override Type GetDefaultMaskManagerType() => repository?.GetDefaultMaskManagerType();

        protected override HashSet<Type> GetDefaultMaskManagerTypes() => repository?.GetDefaultMaskManagerTypes();

        /// <summary>
        /// The repository decides when one exists; otherwise the base rule applies.
        /// </summary>
        protected override bool AllowMaskManagerType(Type maskManagerType) 
            => repository != null ? repository.AllowMaskManagerType(maskManagerType) : base.AllowMaskManagerType(maskManagerType);

        /// <summary>
        /// Property visibility is filtered only in design mode with a repository. At run time, or
        /// with no repository, every parameter is visible.
        /// </summary>
        protected override MaskManager.ParameterVisibility GetPropertiesVisibility()
            => repository != null && repository.IsDesignMode ? base.GetPropertiesVisibility() : MaskManager.ParameterVisibility.Any;

        /// <summary>
        /// The stored mask value if one exists, otherwise the value derived by GetEditMask.
        /// </summary>
        protected internal string EditMask => GetValueOrDefault(mask, GetEditMask) as string;

        protected internal Type GetMaskManagerType() => GetMaskManagerType(base.AnnotationAttributes);

        [EditorBrowsable(EditorBrowsableState.Never)]
        protected internal HashSet<Type> DefaultMaskManagerTypes => GetDefaultMaskManagerTypes() ?? new HashSet<Type>();

        [EditorBrowsable(EditorBrowsableState.Never)]
        protected internal Predicate<Type> AllowMaskManagerTypePredicate => (x => AllowMaskManagerType(x));

        /// <summary>
        /// The default mask depends on the culture chosen by GetCultureInfo, so changing the
        /// culture can change this result.
        /// </summary>
        protected internal string DefaultEditMask => repository?.GetDefaultEditMask(GetCultureInfo());

        /// <summary>
        /// Treated as allowed when there is no repository to ask.
        /// </summary>
        protected internal bool CanEditNumericValueType => repository == null || repository.CanEditNumericValueType();

        /// <summary>
        /// Turns an already computed default into the lambda the base overload expects and casts
        /// the result to TValue. The getters use this with a null default to read stored values
        /// only.
        /// </summary>
        protected internal TValue GetValueOrDefault<TValue>(string name, TValue defaultValue) => (TValue) base.GetValueOrDefault(name, () => defaultValue);

        /// <summary>
        /// Gives editing code a copy: the repository is cloned, the clone is returned through the
        /// ref parameter, and the clone's settings are returned. Edits therefore land on the
        /// clone's settings and not on this instance.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        internal MaskSettings CloneForEditing(ref RepositoryItemTextEdit repositoryForEditing)
        {
            repositoryForEditing = repository.Clone() as RepositoryItemTextEdit;
            return repositoryForEditing.MaskSettings;
        }

        /// <summary>
        /// Switches the legacy properties to non-masked input first, then tells the owning editor,
        /// if the repository has one.
        /// </summary>
        protected sealed override void OnEnableNonMaskedInput()
        {
            maskProperties.EnableNonMaskedInput();
            if (repository != null && repository.OwnerEdit != null)
                repository.OwnerEdit.OnEnableNonMaskedInput();
        }

        /// <summary>
        /// Lazily yields one (name, declared type, value) tuple for each parameter that
        /// hasParameter accepts, always in this fixed order. Example: if hasParameter accepts only
        /// "culture" and "mask", the result is the mask tuple and then the culture tuple. Each
        /// value is the stored one, or the matching private getter's result.
        /// </summary>
        [SuppressMessage("Refactoring", "RCS1163:Unused parameter.", Justification = "<Pending>")]
        [SuppressMessage("Refactoring", "IDE0060:Remove unused parameter", Justification = "<Pending>")]
        protected override IEnumerable<Tuple<string, Type, object>> GetParameters(Func<string, bool> hasParameter)
        {
            if(hasParameter(mask)) 
                yield return new Tuple<string, Type, object>(mask, typeof(string), GetValueOrDefault(mask, GetEditMask));
            if (hasParameter(cultureInfo))
            {
                // The declared type of cultureInfo follows the resolved manager. A TimeSpan
                // manager gets a TimeSpanCultureInfoBase built by GetTimeSpanCultureInfo; any
                // other manager gets a plain CultureInfo.
                if (IsTimeSpanCultureInfoRequred)
                    yield return new Tuple<string, Type, object>(cultureInfo, typeof(TimeSpanCultureInfoBase), GetValueOrDefault(cultureInfo, GetTimeSpanCultureInfo));
                else
                    yield return new Tuple<string, Type, object>(cultureInfo, typeof(System.Globalization.CultureInfo), GetValueOrDefault(cultureInfo, GetCultureInfo));
            }
            if (hasParameter(culture))
                yield return new Tuple<string, Type, object>(culture, typeof(string), GetValueOrDefault(culture, GetCultureName));
            if (hasParameter(valueType))
                yield return new Tuple<string, Type, object>(valueType, typeof(Type), GetValueOrDefault(valueType, GetValueType));
            if (hasParameter(allowNull))
                yield return new Tuple<string, Type, object>(allowNull, typeof(bool), GetValueOrDefault(allowNull, GetAllowNull));
            if (hasParameter(useAdvancingCaret))
                yield return new Tuple<string, Type, object>(useAdvancingCaret, typeof(bool?), GetValueOrDefault(useAdvancingCaret, GetUseAdvancingCaret));
            if (hasParameter(ignoreMaskBlank))
                yield return new Tuple<string, Type, object>(ignoreMaskBlank, typeof(bool), GetValueOrDefault(ignoreMaskBlank, GetIgnoreMaskBlank));
            if (hasParameter(allowBlankInput))
                yield return new Tuple<string, Type, object>(allowBlankInput, typeof(bool?), GetValueOrDefault(allowBlankInput, GetAllowBlankInput));
            if (hasParameter(placeholder))
                yield return new Tuple<string, Type, object>(placeholder, typeof(char), GetValueOrDefault(placeholder, GetPlaceholder));
            if (hasParameter(showPlaceholders))
                yield return new Tuple<string, Type, object>(showPlaceholders, typeof(bool), GetValueOrDefault(showPlaceholders, GetShowPlaceholders));
            if (hasParameter(saveLiterals))
                yield return new Tuple<string, Type, object>(saveLiterals, typeof(bool), GetValueOrDefault(saveLiterals, GetSaveLiterals));
            if (hasParameter(isAutoComplete))
                yield return new Tuple<string, Type, object>(isAutoComplete, typeof(bool), GetValueOrDefault(isAutoComplete, GetIsAutoComplete));
            if (hasParameter(isOptimistic))
                yield return new Tuple<string, Type, object>(isOptimistic, typeof(bool), GetValueOrDefault(isOptimistic, GetIsOptimistic));
            if (hasParameter(tag))
                yield return new Tuple<string, Type, object>(tag, typeof(object), GetValueOrDefault(tag, GetTag));
        }

        /// <summary>
        /// Builds the effective mask in three steps: the legacy EditMask, then the attribute mask,
        /// then the repository default. The result is never null.
        /// </summary>
        private string GetEditMask()
        {
            string mask = this.maskProperties.EditMask;
            // Example: RegEx with IgnoreMaskBlank and EditMask "\d+" becomes "(\d+)?", so an empty
            // input also matches. GetAllowBlankInput returns null in this case because blank input
            // is already handled here.
            if (!this.maskProperties.IsDefaultVersion && this.maskProperties.MaskType == MaskType.RegEx && 
                this.maskProperties.IgnoreMaskBlank && !string.IsNullOrEmpty(mask))
            {
                mask = $"({mask})?";
            }
            // In the default version the attribute is consulted even when the mask is not empty,
            // and the current mask is kept only as its fallback.
            if (string.IsNullOrEmpty(mask) || this.maskProperties.IsDefaultVersion)
            {
                mask = GetValueFromMaskAttribute<EditMaskAttribute, string>(x => x.Mask, mask);
            }
            if (string.IsNullOrEmpty(mask))
            {
                string defaultEditMask;
                if (!string.IsNullOrEmpty(defaultEditMask = this.DefaultEditMask))
                    mask = defaultEditMask;
            }
            return mask ?? string.Empty;
        }

        private bool GetAllowNull() => maskProperties.AllowNullInput;

        /// <summary>
        /// Null means the caret mode is not specified. The two advancing-caret mask types force
        /// true, and in the default version an advancing-caret attribute can replace the value.
        /// </summary>
        private bool? GetUseAdvancingCaret()
        {
            bool? value = null;
            if (maskProperties.MaskType == MaskType.DateTimeAdvancingCaret || maskProperties.MaskType == MaskType.TimeSpanAdvancingCaret)
                value = true;
            if (maskProperties.IsDefaultVersion)
                value = GetValueFromMaskAttribute<EditMaskWithAdvancingCaretAttribute, bool?>(x => x.UseAdvancingCaret, value);
            return value;
        }

        /// <summary>
        /// This getter and those that follow share one pattern: start from the legacy property, and
        /// only in the default version let the matching attribute override it, with the legacy
        /// value as fallback.
        /// </summary>
        private char GetPlaceholder()
        {
            char value = this.maskProperties.PlaceHolder;
            if (maskProperties.IsDefaultVersion)
                value = GetValueFromMaskAttribute<LegacyEditMaskAttribute, char>(x => x.Placeholder, value);
            return value;
        }

        private bool GetIgnoreMaskBlank()
        {
            bool value = this.maskProperties.IgnoreMaskBlank;
            if (maskProperties.IsDefaultVersion)
                value = GetValueFromMaskAttribute<LegacyEditMaskAttribute, bool>(x => x.IgnoreMaskBlank, value);
            return value;
        }

        /// <summary>
        /// Example for RegEx when not in the default version: IgnoreMaskBlank false gives false;
        /// true with an empty EditMask gives true; true with EditMask "\d+" gives null, because
        /// GetEditMask already made that mask optional. Other mask types give null unless an
        /// attribute supplies a value in the default version.
        /// </summary>
        private bool? GetAllowBlankInput()
        {
            bool? value = null;
            if (!maskProperties.IsDefaultVersion && maskProperties.MaskType == MaskType.RegEx)
            {
                value = this.maskProperties.IgnoreMaskBlank;
                if (maskProperties.IgnoreMaskBlank && !string.IsNullOrEmpty(maskProperties.EditMask))
                    value = null;
            }
            if (maskProperties.IsDefaultVersion)
                value = GetValueFromMaskAttribute<RegExEditMaskAttribute, bool?>(x => x.AllowBlankInputNullable, value);
            return value;
        }

        private bool GetSaveLiterals()
        {
            bool value = this.maskProperties.SaveLiteral;
            if (maskProperties.IsDefaultVersion)
                value = GetValueFromMaskAttribute<LegacyEditMaskAttribute, bool>(x => x.SaveLiterals, value);
            return value;
        }

        private bool GetShowPlaceholders()
        {
            bool value = this.maskProperties.ShowPlaceHolders;
            if (maskProperties.IsDefaultVersion)
                value = GetValueFromMaskAttribute<RegExEditMaskAttribute, bool>(x => x.ShowPlaceholders, value);
            return value;
        }

        /// <summary>
        /// AutoComplete None gives false here, and any other value gives true.
        /// </summary>
        private bool GetIsAutoComplete()
        {
            bool value = this.maskProperties.AutoComplete != AutoCompleteType.None;
            if (maskProperties.IsDefaultVersion)
                value = GetValueFromMaskAttribute<RegExEditMaskAttribute, bool>(x => x.IsAutoComplete, value);
            return value;
        }

        /// <summary>
        /// True only for Optimistic, so for example Strong gives auto-complete true but optimistic
        /// false.
        /// </summary>
        private bool GetIsOptimistic()
        {
            bool value = this.maskProperties.AutoComplete == AutoCompleteType.Optimistic;
            if (maskProperties.IsDefaultVersion)
                value = GetValueFromMaskAttribute<RegExEditMaskAttribute, bool>(x => x.IsOptimistic, value);
            return value;
        }

        private bool IsTimeSpanCultureInfoRequred
        {
            get
            {
                var maskManagerType = GetMaskManagerType(base.AnnotationAttributes);
                // True when the resolved manager is TimeSpanMaskManager or a type derived from it.
                // In that case the cultureInfo parameter is given as TimeSpanCultureInfoBase
                // instead of CultureInfo.
                return maskManagerType != null && typeof(TimeSpanMaskManager).IsAssignableFrom(maskManagerType);
            }
        }

        /// <summary>
        /// Resolution order: the legacy Culture property, then the culture name from the stored
        /// setting or the attribute, then CurrentCulture. Any casing of "invariant", such as
        /// "InVariant", returns InvariantCulture directly. Other names go through the shared
        /// converter. The result is never null.
        /// </summary>
        internal System.Globalization.CultureInfo GetCultureInfo()
        {
            System.Globalization.CultureInfo result = this.maskProperties.Culture;
            if (result == null)
            {
                string cultureName = GetCultureName();
                if (string.Equals(cultureName, "invariant", StringComparison.OrdinalIgnoreCase))
                    return System.Globalization.CultureInfo.InvariantCulture;
                if (!string.IsNullOrEmpty(cultureName))
                    result = CultureInfoConverter.ConvertFrom(cultureName) as System.Globalization.CultureInfo;
            }
            return result ?? System.Globalization.CultureInfo.CurrentCulture;
        }

        /// <summary>
        /// Keeps a culture that is already a TimeSpanCultureInfoBase; any other culture is rebuilt
        /// as a TimeSpanCultureInfo with the same name.
        /// </summary>
        private System.Globalization.CultureInfo GetTimeSpanCultureInfo()
        {
            System.Globalization.CultureInfo result = GetCultureInfo();
            if (!(result is TimeSpanCultureInfoBase))
                result = new TimeSpanCultureInfo(result.Name);
            return result;
        }

        /// <summary>
        /// Unlike the legacy getters, the attribute lookup here runs in every version, with the
        /// stored name as its fallback.
        /// </summary>
        private string GetCultureName()
        {
            string cultureName = GetValueOrDefault<string>(culture, null);
            return GetValueFromMaskAttribute<EditMaskWithCultureAttribute, string>(x => x.Culture, cultureName);
        }

        private Type GetValueType()
        {
            // With no stored value, the fallback is the property type of the annotation key; that
            // fallback is null when there are no annotation attributes. A numeric-mask attribute
            // can still override the result.
            Type valueType = GetValueOrDefault<Type>(MaskSettings.valueType, base.AnnotationAttributes?.Key?.PropertyType);
            return GetValueFromMaskAttribute<NumericEditMaskAttribute, Type>(x => x.ValueType, valueType);
        }

        private object GetTag() => this.maskProperties.Tag;

        /// <summary>
        /// The field is [ThreadStatic], so it cannot rely on an initializer for every thread; the
        /// getter creates one converter per thread on first use and reuses it after that.
        /// </summary>
        internal static CultureInfoConverter CultureInfoConverter => cultureInfoConverterCore ?? (cultureInfoConverterCore = new CultureInfoConverter());
        [ThreadStatic]
        static CultureInfoConverter cultureInfoConverterCore;

        [EditorBrowsable(EditorBrowsableState.Never)]
        [SuppressMessage("Refactoring", "RCS1003:Simplify conditional expression", Justification = "<Pending>")]
        internal bool GetUseMaskAsDisplayFormatValue()
        {
            // Reads the legacy property, unlike the UseMaskAsDisplayFormat property, which reads
            // the repository; an attribute can override it only in the default version.
            bool result = this.maskProperties.UseMaskAsDisplayFormat;
            if (maskProperties.IsDefaultVersion)
                result = GetValueFromMaskAttribute<EditMaskAttribute, bool>(x => x.UseMaskAsDisplayFormat, result);
            return result;
        }

        /// <summary>
        /// Returns defaultValue when there is no repository or the repository has no annotation
        /// attributes. Otherwise it looks the value up in the attributes the base reads through the
        /// constructor's lambda.
        /// </summary>
        protected TValue GetValueFromMaskAttribute<TEditMask, TValue>(Func<TEditMask, TValue> getValue, TValue defaultValue = default) where TEditMask : EditMaskAttribute
        {
            if (this.repository == null || this.repository.AnnotationAttributes == null)
            {
                return defaultValue;
            }
            else
            {
                return MaskAttributes.GetMaskProperty(base.AnnotationAttributes, getValue, defaultValue);
            }

        }

        protected override void OnShowModeChanged()
        {
            base.OnShowModeChanged();
            // Clears the TypeDescriptor cache for the repository, so property lists are built
            // again after the show mode changes.
            TypeDescriptor.Refresh(this.repository);
        }

        protected override void RaisePropertyChanged(string propertyName)
        {
            // The mask properties are notified before the repository.
            this.maskProperties.OnSettingsPropertyChanged(this, propertyName);
            this.repository.OnMaskSettingsChanged(this, propertyName);
        }

        protected override void AddPropertyChanged(PropertyChangedEventHandler handler)
        {
            // Handlers are kept on the mask properties' SettingsPropertyChanged event, so
            // subscribers receive the notifications that RaisePropertyChanged sends through those
            // properties.
            this.maskProperties.SettingsPropertyChanged += handler;
        }

        protected override void RemovePropertyChanged(PropertyChangedEventHandler handler)
        {
            this.maskProperties.SettingsPropertyChanged -= handler;
        }

        /// <summary>
        /// Stores nothing here: the value lives on the repository and is hidden from designer
        /// serialization on this object.
        /// </summary>
        [Browsable(false), EditorBrowsable(EditorBrowsableState.Advanced), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DXCategory("Format"), DisplayName("Use Mask as Display Format")]
        public bool UseMaskAsDisplayFormat 
        { 
            get => this.repository.UseMaskAsDisplayFormat; 
            set => this.repository.UseMaskAsDisplayFormat = value; 
        }

        [Browsable(false), EditorBrowsable(EditorBrowsableState.Advanced), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DXCategory("Format"), DisplayName("Beep on Invalid Input")]
        public bool BeepOnError
        { 
            get => this.repository.BeepOnError;
            set => this.repository.BeepOnError = value; 
        }

        /// <summary>
        /// Copies the base settings, then the two repository flags. Whether either flag differs is
        /// checked before they are assigned. Example: if both values already match, no extra
        /// OnMaskSettingsChanged call with an empty name is made.
        /// </summary>
        internal void Assign(MaskSettings settings, bool useMaskAsDisplayFormat, bool beepOnErrors)
        {
            base.Assign(settings);
            bool oldValue = this.UseMaskAsDisplayFormat != useMaskAsDisplayFormat || this.BeepOnError != beepOnErrors;
            UseMaskAsDisplayFormat = useMaskAsDisplayFormat;
            BeepOnError = beepOnErrors;
            if (oldValue)
                repository.OnMaskSettingsChanged(this, string.Empty);
        }

        [Browsable(false)]
        [EditorBrowsable(EditorBrowsableState.Never)]
        internal PropertyDescriptor GetUseMaskAsDisplayFormatDescriptor()
        {
            // Passing true skips any custom type descriptor; the indexer returns null if no
            // property with that name exists.
            return TypeDescriptor.GetProperties(this, true)["UseMaskAsDisplayFormat"];
        }

        [Browsable(false)]
        [EditorBrowsable(EditorBrowsableState.Never)]
        internal PropertyDescriptor GetBeepOnErrorsDescriptor()
        {
            return TypeDescriptor.GetProperties(this, true)["BeepOnError"];
        }

        /// <summary>
        /// Dispatches on the kind of context: settings, repository item or text editor. Any other
        /// object gives null, and a settings instance with no repository also gives null.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        [Browsable(false)]
        public static HashSet<Type> GetDefaultMaskManagerTypes(object context)
        {
            if (context is MaskSettings)
                return ((MaskSettings)context).GetDefaultMaskManagerTypes();
            if (context is RepositoryItemTextEdit)
                return ((RepositoryItemTextEdit)context).GetDefaultMaskManagerTypes();
            if (context is TextEdit)
                return ((TextEdit)context).Properties.GetDefaultMaskManagerTypes();
            return null;
        }

        /// <summary>
        /// Indicates this object has the mask properties that are not a part of <see cref="DevExpress.XtraEditors.Mask.MaskSettings"/>.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public bool CanLoadMaskProperties() => maskProperties.CanConvertToMaskSettings();

        /// <summary>
        /// Loads mask properties that are not a part of <see cref="DevExpress.XtraEditors.Mask.MaskSettings"/>.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public void LoadMaskProperties()
        {
            // Convert fills the dictionary from the legacy properties, and the state is restored
            // only when Convert reports success.
            var properties = new Dictionary<string, object>();
            if (maskProperties.Convert(properties))
                base.Restore(new MaskSettingsState(properties));
        }

        /// <summary>
        /// Returns true only for right-to-left text when RtlTextInvertedNavigation is not true.
        /// Example: isRtl true with the flag null or false gives true; with the flag true, or with
        /// isRtl false, it gives false.
        /// </summary>
        internal static bool IsRtlArrowsLeftMeansFarAndRightMeansNear(bool isRtl)
        {
            if (!isRtl) return false;
            if (MaskSettings.RtlTextInvertedNavigation == true) return false;
            return true;
        }

        /// <summary>
        /// Process-wide flag read by IsRtlArrowsLeftMeansFarAndRightMeansNear, where null acts the
        /// same as false.
        /// </summary>
        [DXHelpExclude(true)]
        [Browsable(false)]
        [EditorBrowsable(EditorBrowsableState.Never)]
        public static bool? RtlTextInvertedNavigation;
    }
}
