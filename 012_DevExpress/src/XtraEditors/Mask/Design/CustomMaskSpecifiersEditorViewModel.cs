/*
 * Lets a designer dialog edit one mask specifier's name, mask expression and preview. The
 * constructor seeds its state from the original specifier and from the parent
 * MaskSettingsViewModel, whose MaskSettings object it shares. Each expression change is tried out
 * by writing it into that shared MaskSettings through a property descriptor and building a mask
 * manager from it; if that throws, the previous value is put back and the message is exposed as
 * Error. The change handlers refresh Title and Save's can-execute state. Save builds Result and,
 * unless the original is the current specifier, writes it into the form's design info.
 */
using System;
using System.ComponentModel;
using System.Collections.Generic;
using DevExpress.Utils.MVVM.Internal;
using DevExpress.Utils.Design;
using DevExpress.Data.Mask;

namespace DevExpress.XtraEditors.Mask.Design {
    public class CustomMaskSpecifiersEditorViewModel {
        /// <summary>
        /// Fallback used when the manager type reports no placeholders, so Placeholders is never
        /// null after construction.
        /// </summary>
        static readonly MaskManager.ManagerInfo.CustomPlaceholder[] EmptyPlaceholders = EmptyArray<MaskManager.ManagerInfo.CustomPlaceholder>.Instance;
        readonly MaskSettingsViewModel maskSettingsViewModel;
        readonly MaskManager.ManagerInfo.StandardMaskSpecifier originalSpecifier;
        readonly string initialMaskExpression;
        readonly string initialName;
        readonly bool isNew;

        /// <summary>
        /// Instances come from POCOSource.Create rather than from the protected constructor
        /// directly.
        /// </summary>
        public static CustomMaskSpecifiersEditorViewModel Create(MaskSettingsViewModel maskSettingsViewModel, MaskManager.ManagerInfo.StandardMaskSpecifier value) {
            return POCOSource.Create<CustomMaskSpecifiersEditorViewModel>(() => new CustomMaskSpecifiersEditorViewModel(maskSettingsViewModel, value));
        }
        protected CustomMaskSpecifiersEditorViewModel(MaskSettingsViewModel maskSettingsViewModel, MaskManager.ManagerInfo.StandardMaskSpecifier originalSpecifier) {
            this.maskSettingsViewModel = maskSettingsViewModel; this.originalSpecifier = originalSpecifier;
            // Comparing with MaskSettingsForm.CustomMaskSpecifier decides between creating a new
            // entry and editing an existing one, which affects GetName, Title and Save.
            this.isNew = MaskSettingsForm.CustomMaskSpecifier.Equals(originalSpecifier);
            var managerType = maskSettingsViewModel.GetMaskManagerType();
            // initialName and initialMaskExpression are kept so HasChanges can compare against the
            // starting state.
            initialName = Name = GetName(managerType, originalSpecifier);
            NameReadOnly = StandardMaskSpecifiersEditorViewModel.IsCurrentMaskSpecifier(originalSpecifier);
            HelpLink = MaskManager.GetMaskManagerInfoProperty<string>(managerType, x => x.CustomPlaceholdersHelpLink);
            Placeholders = GetPlaceholders(managerType) ?? EmptyPlaceholders;
            initialMaskExpression = MaskExpression = originalSpecifier.Specifier;
            // InitialValue seeds the trial mask manager and is also the baseline Preview is
            // compared with in HasChanges.
            InitialValue = originalSpecifier.Preview ?? maskSettingsViewModel.CreatePreview(originalSpecifier);
        }
        string GetName(Type maskManagerType, MaskManager.ManagerInfo.StandardMaskSpecifier originalSpecifier) {
            if(isNew)
                return GetNewName(maskManagerType);
            // Specifiers that are neither user nor current get a suffix, so a specifier named
            // "Phone" opens as "Phone - Copy", while user or current ones keep their name.
            return originalSpecifier.Name + (StandardMaskSpecifiersEditorViewModel.IsUserOrCurrentMaskSpecifier(originalSpecifier) ? string.Empty : " - Copy");
        }
        string GetNewName(Type maskManagerType) {
            return "New " + MaskManager.GetName(null, maskManagerType) + " Mask";
        }
        IReadOnlyCollection<MaskManager.ManagerInfo.CustomPlaceholder> GetPlaceholders(Type maskManagerType) {
            var compatibleMaskManagerType = MaskManager.GetCompatibleMaskManagerType(maskManagerType);
            // When the compatible type is just the base MaskManager, the manager's own type is
            // queried instead.
            return MaskManager.GetMaskManagerInfoProperty(compatibleMaskManagerType != typeof(MaskManager) ? compatibleMaskManagerType : maskManagerType, x => x.CustomPlaceholders);
        }
        /// <summary>
        /// New entries always show the generated "New … Mask" title; others show Name with "*"
        /// appended once HasChanges is true.
        /// </summary>
        public string Title => isNew ? GetNewName(maskSettingsViewModel.GetMaskManagerType()) : Name + (HasChanges ? "*" : string.Empty);
        public string CreateButtonTitle => StandardMaskSpecifiersEditorViewModel.IsUserOrCurrentMaskSpecifier(originalSpecifier) ? "Save" : "Create";
        public MaskManager.ManagerInfo.StandardMaskSpecifier Result { get; private set; }
        public virtual string Name { get; set; }
        public bool NameReadOnly { get; private set; }
        public virtual string MaskExpression { get; set; }
        public MaskSettings MaskSettings => maskSettingsViewModel.MaskSettings;
        public string InitialValue { get; protected set; }
        public virtual string TestInputMaskExpression { get; protected set; }
        public virtual bool HasError { get; protected set; }
        public string Error { get; private set; }
        public virtual string Preview { get; set; }
        protected PropertyDescriptor MaskExpressionDescriptor => maskSettingsViewModel.MaskExpressionDescriptor;
        public virtual IReadOnlyCollection<MaskManager.ManagerInfo.CustomPlaceholder> Placeholders { get; protected set; }
        public MaskManager.ManagerInfo.StandardMaskSpecifier SelectedSpecifier => maskSettingsViewModel.StandardMaskSpecifiersEditorViewModel.SelectedSpecifier;
        public virtual string HelpLink { get; protected set; }
        public int CursorPosition { get; set; }
        /// <summary>
        /// Inserts the placeholder at CursorPosition; placeholders marked as mask parts are padded
        /// with a space on any side that touches non-whitespace text.
        /// </summary>
        public void AddPlaceholderToExpression(MaskManager.ManagerInfo.CustomPlaceholder value) {
            if(value == null || string.IsNullOrEmpty(value.Placeholder))
                return;
            var valueStr = value.Placeholder;
            var expression = MaskExpression;
            // A blank expression turns padding off, which also keeps expression[0] from being read
            // on an empty string.
            var isMaskPart = value.IsMaskPart && !string.IsNullOrWhiteSpace(expression);
            // At or before the start the value is prepended; with expression "abc" and mask-part
            // placeholder "X" the result is "X abc".
            if(CursorPosition <= 0) {
                if(isMaskPart && !char.IsWhiteSpace(expression[0]))
                    valueStr = valueStr + " ";
                MaskExpression = valueStr + expression;
                return;
            }
            if(CursorPosition >= expression.Length) {
                if(isMaskPart && !char.IsWhiteSpace(expression[expression.Length - 1]))
                    valueStr = " " + valueStr;
                MaskExpression = expression + valueStr;
                return;
            }
            // Mid-string example: expression "ab", cursor 1, mask-part "X" gives str0 "a",
            // valueStr " X ", str1 "b", so "a X b".
            if(isMaskPart && !char.IsWhiteSpace(expression[CursorPosition - 1]))
                valueStr = " " + valueStr;
            if(isMaskPart && !char.IsWhiteSpace(expression[CursorPosition]))
                valueStr = valueStr + " ";
            var str0 = expression.Substring(0, CursorPosition);
            var str1 = expression.Substring(CursorPosition, expression.Length - CursorPosition);
            MaskExpression = str0 + valueStr + str1;
        }

        protected void OnMaskExpressionChanged() {
            TestInputMaskExpression = TryMaskExpression();
            // On error the last good preview is kept rather than regenerated from the rejected
            // expression.
            Preview = HasError ? Preview : maskSettingsViewModel.CreatePreview(originalSpecifier);
            NotifyHelper.RaisePropertyChanged(this, "Title");
            NotifyHelper.RaiseCanExecuteChanged(this, () => Save());
        }
        protected void OnNameChanged() {
            NotifyHelper.RaisePropertyChanged(this, "Title");
            NotifyHelper.RaiseCanExecuteChanged(this, () => Save());
        }
        protected void OnHasErrorChanged() {
            NotifyHelper.RaiseCanExecuteChanged(this, () => Save());
        }
        protected void OnPreviewChanged() {
            NotifyHelper.RaiseCanExecuteChanged(this, () => Save());
        }
        /// <summary>
        /// Returns whichever expression MaskSettings holds afterwards: the new one on success, the
        /// restored snapshot on failure.
        /// </summary>
        string TryMaskExpression() {
            var valueSnapshot = MaskExpressionDescriptor.GetValue(MaskSettings) as string;
            try {
                MaskExpressionDescriptor.SetValue(MaskSettings, MaskExpression ?? string.Empty);
                // Error is cleared before the attempt so a success leaves no stale message.
                Error = string.Empty;
                CreateMaskManagerAndGetDisplayText();
                HasError = false;
                return MaskExpression;
            } catch(Exception e) {
                // Restoring the snapshot keeps the shared MaskSettings on an expression that
                // already worked.
                MaskExpressionDescriptor.SetValue(MaskSettings, valueSnapshot ?? string.Empty);
                Error = e.Message;
                HasError = true;
            }
            return valueSnapshot;
        }
        /// <summary>
        /// The caller ignores the returned text; building the manager and applying InitialValue
        /// serves only to surface exceptions from a bad expression.
        /// </summary>
        string CreateMaskManagerAndGetDisplayText() {
            var maskManager = MaskSettings.CreateMaskManager();
            maskManager.SetInitialEditValue(InitialValue);
            maskManager.SelectAll();
            return maskManager.DisplayText;
        }
        /// <summary>
        /// Any difference in expression, name or preview from the starting values counts as a
        /// change.
        /// </summary>
        protected bool HasChanges => initialMaskExpression != MaskExpression || initialName != Name || InitialValue != Preview;
        protected bool IsValidNameAndExpression => !string.IsNullOrEmpty(MaskExpression) && !string.IsNullOrEmpty(Name);
        /// <summary>
        /// Saving needs a change, no current error, and both name and expression non-empty.
        /// </summary>
        public bool CanSave() {
            return HasChanges && !HasError && IsValidNameAndExpression;
        }
        public void Save() {
            Result = new MaskManager.ManagerInfo.StandardMaskSpecifier(null, Name, MaskExpression, Preview);
            // For the current specifier only Result is set; design info is left untouched.
            if(StandardMaskSpecifiersEditorViewModel.IsCurrentMaskSpecifier(originalSpecifier))
                return;
            var managerType = maskSettingsViewModel.GetMaskManagerType();
            if(isNew)
                Result.Tag = MaskSettingsForm.AddToDesignInfo(managerType, Result);
            else {
                // An existing specifier's Tag is read as a design-info/specifier pair; with no
                // design info it is added as a new entry, otherwise that entry is overwritten in
                // place and the same tag is reused.
                var tag = originalSpecifier.Tag as Tuple<MaskSettingsForm.DesignInfo, MaskSettingsForm.DesignInfo.MaskManagerInfo.Specifier>;
                if(tag.Item1 == null)
                    Result.Tag = MaskSettingsForm.AddToDesignInfo(managerType, Result);
                else {
                    MaskSettingsForm.SaveDesignInfo(tag.Item1, tag.Item2, managerType, Result);
                    Result.Tag = tag;
                }
            }
        }
    }
}
