/*
 * Drives two incremental search modes for a lookup editor and routes popup opening, word removal,
 * Enter, focus loss and public calls into them. Auto-search runs synchronously and hands a
 * criteria to the properties. Auto-suggest raises an event that may return a task of suggestions;
 * its result is posted back to the captured synchronization context. One token-source field marks
 * the current suggest round: each new round cancels the old one, and completion callbacks compare
 * their own source with the field to drop stale results. The editor also checks new edit values
 * against the value member type, and filters its data by the value of an owner lookup (cascading).
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.Accessibility;
using DevExpress.Data;
using DevExpress.Data.Filtering;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.DXErrorProvider;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.TextEditController;
using DevExpress.Utils;
using DevExpress.Utils.Menu;
using DevExpress.Utils.Controls;
using System.Threading;
using System.Threading.Tasks;
using DevExpress.Data.Helpers;

namespace DevExpress.XtraEditors {
	public abstract class LookUpEditBase : PopupBaseAutoSearchEdit {
		/// <summary>
		/// Token source of the current auto-suggest round, or null when none is pending;
		/// OnAutoSuggestComplete compares sources by reference against this field to tell the
		/// current round from stale ones.
		/// </summary>
		CancellationTokenSource AutoSuggestCancellation;
		/// <summary>
		/// Nesting counter raised while auto-search or auto-suggest handlers run; while it is
		/// nonzero, OnPropertiesChanged_SyncPopup skips the base popup sync.
		/// </summary>
		int lockPopupClosingWhileSearching;
		/// <summary>
		/// Positive while FindUpdateEditValueAutoSearchText runs; EnsureLookupEditValueType skips
		/// its type check during that time.
		/// </summary>
		int isFindUpdateAutoSearchText;

		#region Properties
		[Obsolete("The LookUp editor no longer checks type compatibility of EditValue and ValueMember. Note that operations with incompatible data types can lead to severe issues.")]
		public static DefaultBoolean SuppressInvalidLookUpEditValueTypeWarning = DefaultBoolean.Default;
		/// <summary>
		/// Only DefaultBoolean.True lets a mismatched-type EditValue change be cancelled; Default
		/// and False leave the change in place.
		/// </summary>
		public static DefaultBoolean CancelInvalidLookUpEditValue = DefaultBoolean.Default;
		#endregion
		protected abstract bool CheckInputNewValue(bool partial);
		public abstract object GetSelectedDataRow();
		protected bool IsAutoSuggestMode { get { return Properties.IsAutoSuggestMode; } }
		protected bool IsAutoSearchMode { get { return Properties.IsAutoSearchMode; } }
		protected bool IsAutoSuggestInProgress { get { return Properties.IsAutoSuggestInProgress; } }
		protected bool CanStartAutoSuggest { get { return Properties.CanStartAutoSuggest(); } }
		protected bool CanStartAutoSearch { get { return Properties.CanStartAutoSearch(); } }

		/// <summary>
		/// With the popup closed, auto-search is tried before auto-suggest, and the first one that
		/// starts consumes the request; otherwise the base popup opens.
		/// </summary>
		protected override void ActionShowPopup(Keys keyData) {
			if(!IsPopupOpen) {
				if(IsAutoSearchMode && CanStartAutoSearch && StartAutoSearch()) 
					return;
				if(IsAutoSuggestMode && CanStartAutoSuggest && StartAutoSuggest()) 
					return;
			}
			base.ActionShowPopup(keyData);
		}
		/// <summary>
		/// Same order as the keyboard overload, for a button click.
		/// </summary>
		protected override void ActionShowPopup(EditorButtonObjectInfoArgs buttonInfo) {
			if(!IsPopupOpen) {
				if(IsAutoSearchMode && CanStartAutoSearch && StartAutoSearch()) 
					return;
				if(IsAutoSuggestMode && CanStartAutoSuggest && StartAutoSuggest()) 
					return;
			}
			base.ActionShowPopup(buttonInfo);
		}
		/// <summary>
		/// In either search mode, clearing the text to the null prompt counts as rejecting the
		/// current value as a suggestion and drops the popup highlight.
		/// </summary>
		protected override void OnMaskBoxTextResetToNullValuePromptOrNullText() {
			if(IsAutoSearchMode || IsAutoSuggestMode) {
				Properties.OnRejectSuggestion(EditValue);
				ResetSearchHighlightInPopup();
			}
		}
		protected virtual KeyPressHelper GetInnerEditKeyPressHelper(int maxLength) {
			return WorkingStrategy.GetInnerEditKeyPressHelper(maxLength);
		}
		/// <summary>
		/// Takes the typed text from the inner mask box when it exists and is not showing the
		/// null-value prompt; otherwise builds the helper from AutoSearchText, so prompt text is
		/// never used as search input.
		/// </summary>
		protected virtual KeyPressHelper GetAutoSearchKeyPressHelper(bool isAutoSuggest) {
			if(IsMaskBoxAvailable && !IsShowNullValuePrompt()) {
				return GetInnerEditKeyPressHelper(Properties.MaxLength);
			}
			else {
				return new KeyPressHelper(AutoSearchText, Properties.MaxLength);
			}
		}
		/// <summary>
		/// Enter is also handled while a suggest round is pending, so DoValidateOnEnterKey can end
		/// it.
		/// </summary>
		protected override bool AllowValidateOnEnterKey { get { return base.AllowValidateOnEnterKey || IsAutoSuggestInProgress; } }
		/// <summary>
		/// While a suggestion is pending and the inner editor's value differs from EditValue, Enter
		/// marks the editor modified, cancels the round and tries to resolve the typed text through
		/// FindAutoSuggestValue. It then closes the popup instead of running base validation.
		/// </summary>
		protected override void DoValidateOnEnterKey() {
			if(IsAutoSuggestInProgress && IsEditorActive && IsMaskBoxAvailable) {
				if(WorkingStrategy.InnerEditorGetEditValue() != EditValue) {
					KeyPressHelper helper = GetInnerEditKeyPressHelper(Properties.MaxLength);
					if(!IsModified) IsModified = true;
					OnAutoSuggestCancelled(helper, null);
					if(IsPopupOpen) ClosePopup();
					return;
				}
			}
			base.DoValidateOnEnterKey();
		}
		/// <summary>
		/// With the popup closed, the helper is read before base.OnEditorLeave, so it holds the
		/// text as it was before base processing. In suggest mode the pending round is then
		/// cancelled with that text; in search mode auto-search is reset only if that text could
		/// still start a search.
		/// </summary>
		protected override void OnEditorLeave(EventArgs e) {
			if(!IsPopupOpen) {
				if(IsAutoSuggestMode && !IsEditorActive) {
					KeyPressHelper helper = IsMaskBoxAvailable ? GetInnerEditKeyPressHelper(Properties.MaxLength) : null;
					base.OnEditorLeave(e);
					OnAutoSuggestCancelled(helper, null);
					return;
				}
				if(IsAutoSearchMode && !IsEditorActive) {
					KeyPressHelper helper = IsMaskBoxAvailable ? GetInnerEditKeyPressHelper(Properties.MaxLength) : null;
					base.OnEditorLeave(e);
					if(helper != null && Properties.CanStartAutoSearch(EditValue, helper.Text)) {
						Properties.OnAutoSearchReset();
					}
					return;
				}
			}
			base.OnEditorLeave(e);
		}
		/// <summary>
		/// Returns false when there is no mask box or the strategy did not remove a word; otherwise
		/// it reruns the active search mode on the remaining text.
		/// </summary>
		protected internal override bool ProcessRemoveWord() {
			if(!IsMaskBoxAvailable || !WorkingStrategy.ProcessRemoveWord()) return false;
			KeyPressHelper helper = GetInnerEditKeyPressHelper(-1);
			if(IsAutoSuggestMode) ProcessAutoSuggestText(helper);
			if(IsAutoSearchMode) ProcessAutoSearchText(helper);
			return true;
		}
		/// <summary>
		/// Starts a suggest round. It cancels the old round, raises the event under the popup lock
		/// and starts a cold (Created) task. An exception there disposes the new source and returns
		/// false. Null or already-completed tasks finish at once; running tasks finish through a
		/// continuation. Example: typing "ab" and then "abc" cancels the "ab" source; when that
		/// task ends, its posted completion sees a source other than the field and is dropped. The
		/// method returns true whenever the handler supplied a task.
		/// </summary>
		protected virtual bool ProcessAutoSuggestText(KeyPressHelper helper) {
			CancelAutoSuggest();
			var cts = new CancellationTokenSource();
			Task<ICollection> task = null;
			LookUpEditAutoSuggestEventArgs args = new LookUpEditAutoSuggestEventArgs(helper.SearchText, helper.Text, cts.Token);
			try {
				lockPopupClosingWhileSearching++;
				task = Properties.RaiseAutoSuggest(args);
				if(!args.IsAutoSuggestCancelled) {
					// Only when the handler did not cancel does the helper push its text into the
					// editor.
					helper.PrepareAutoSearchOrAutoSuggest();
				}
				if(task != null && task.Status == TaskStatus.Created) {
					task.Start();
				}
			}
			catch {
				cts.Dispose();
				return false;
			}
			finally {
				lockPopupClosingWhileSearching--;
			}
			// The in-progress flag stays false for synchronous results, since they are completed
			// right below.
			Properties.IsAutoSuggestInProgress = task != null && !task.IsCompleted;
			AutoSuggestCancellation = cts;
			UpdateSearchText(args, helper, false);
			if(task == null || task.IsCompleted) {
				if(args.IsAutoSuggestCancelled) OnAutoSuggestCancelled(helper, args);
				else OnAutoSuggestComplete(helper, args, cts);
			}
			else {
				// The continuation runs off the UI thread, so completion is posted back through
				// this context, with helper, args and source passed as state.
				var syncContext = SyncHelper.CaptureSynchronizationContextOrFail();
				task.ContinueWith(t => {
					Action postCompletion = () => syncContext.Post(s => {
						var stateObj = (object[])s;
						OnAutoSuggestComplete((KeyPressHelper)stateObj[0], (LookUpEditAutoSuggestEventArgs)stateObj[1], (CancellationTokenSource)stateObj[2]);
					},
					new object[] { helper, args, cts });
					// A positive animation delay blocks this continuation thread until the delay
					// ends. The delay task's continuation posts completion whether the delay ran
					// out or was cancelled, so a cancelled round still reaches the identity check.
					TimeSpan delay = args.GetAnimationDelay();
					if(delay > TimeSpan.Zero && !t.IsCanceled) {
						var completor = Task.Delay(delay, args.CancellationToken)
							.ContinueWith(delayTask => postCompletion());
						completor.Wait();
					}
					else postCompletion();
				});
			}
			return task != null;
		}
		/// <summary>
		/// Synchronous counterpart. A false result from RaiseAutoSearch returns with no editor
		/// changes; the finally block still releases the lock. On success the criteria is applied,
		/// the popup may open, the text is rewritten with highlight, and the complete event fires
		/// last.
		/// </summary>
		protected virtual bool ProcessAutoSearchText(KeyPressHelper helper) {
			CancelAutoSuggest();
			LookUpEditAutoSearchEventArgs args = new LookUpEditAutoSearchEventArgs(Properties, helper.SearchText, helper.Text);
			try {
				lockPopupClosingWhileSearching++;
				if(!Properties.RaiseAutoSearch(args))
					return false;
				helper.PrepareAutoSearchOrAutoSuggest();
			}
			finally {
				lockPopupClosingWhileSearching--;
			}
			OnAutoSearchComplete(args);
			UpdateSearchText(args, helper, true);
			Properties.RaiseAutoSearchComplete(args);
			return true;
		}
		/// <summary>
		/// Skipping the base sync while handlers run keeps property changes they make from
		/// resyncing the popup in the middle of a search.
		/// </summary>
		protected override void OnPropertiesChanged_SyncPopup() {
			if(lockPopupClosingWhileSearching == 0) {
				base.OnPropertiesChanged_SyncPopup();
			}
		}
		protected bool StartAutoSuggest() {
			KeyPressHelper helper = GetAutoSearchKeyPressHelper(true);
			return ProcessAutoSuggestText(helper);
		}
		/// <summary>
		/// Unlike StartAutoSuggest, this first checks that the current value and text allow a
		/// search.
		/// </summary>
		protected bool StartAutoSearch() {
			KeyPressHelper helper = GetAutoSearchKeyPressHelper(false);
			if(!Properties.CanStartAutoSearch(EditValue, helper.Text)) return false;
			return ProcessAutoSearchText(helper);
		}
		/// <summary>
		/// Null text becomes empty. For "abc", selectAll passes 0 and 3 to the helper (whole text
		/// selected), otherwise 3 and 0 (caret at the end). The attached action writes the text
		/// into the editor when the helper prepares the search.
		/// </summary>
		protected KeyPressHelper PrepareAutoSearchOrAutoSuggest(string text, bool selectAll) {
			text = text ?? string.Empty;
			Action<string> action = PrepareEditorAutoSearchOrAutoSuggest;
			KeyPressHelper helper = null;
			if(selectAll) {
				helper = new KeyPressHelper(text, 0, text.Length, Properties.MaxLength);
			}
			else {
				helper = new KeyPressHelper(text, text.Length, 0, Properties.MaxLength);
			}
			helper.PrepareAutoSearchOrAutoSuggestAction = action;
			return helper;
		}
		/// <summary>
		/// Focuses the inner editor, stores the text and writes it in. If the null prompt was
		/// showing, its appearance is reset and a repaint requested so the text is not drawn in
		/// prompt style.
		/// </summary>
		void PrepareEditorAutoSearchOrAutoSuggest(string text) {
			WorkingStrategy.FocusInnerEditor();
			AutoSearchText = text;
			WorkingStrategy.SetEditorText(EditValue, text, Properties.IsUseDisplayFormat);
			if(ViewInfo != null && IsShowNullValuePrompt()) {
				ViewInfo.ResetNullValuePromptAppearance();
				WorkingStrategy.OnAppearancePaintChanged();
			}
		}
		/// <summary>
		/// Public entry; returns false outside suggest mode, otherwise reports whether the handler
		/// supplied a task.
		/// </summary>
		public bool StartAutoSuggest(string text, bool selectAll = false) {
			if(!IsAutoSuggestMode) return false;
			KeyPressHelper helper = PrepareAutoSearchOrAutoSuggest(text, selectAll);
			return ProcessAutoSuggestText(helper);
		}
		/// <summary>
		/// Cancels any pending round, clears the search text, rejects the current value as a
		/// suggestion, and clears the suggestions and the popup highlight.
		/// </summary>
		public bool ResetAutoSuggest() {
			if(!IsAutoSuggestMode) return false;
			CancelAutoSuggest();
			AutoSearchText = string.Empty;
			if(Properties != null) Properties.OnRejectSuggestion(EditValue);
			OnClearSuggestions();
			ResetSearchHighlightInPopup();
			return true;
		}
		/// <summary>
		/// Returns false outside search mode or when the value and text do not allow a search.
		/// </summary>
		public bool StartAutoSearch(string text, bool selectAll = false) {
			if(!IsAutoSearchMode || !Properties.CanStartAutoSearch(EditValue, text)) return false;
			KeyPressHelper helper = PrepareAutoSearchOrAutoSuggest(text, selectAll);
			return ProcessAutoSearchText(helper);
		}
		public bool ResetAutoSearch() {
			if(!IsAutoSearchMode) return false;
			CancelAutoSuggest();
			AutoSearchText = string.Empty;
			if(Properties != null) Properties.OnAutoSearchReset();
			ResetSearchHighlightInPopup();
			return true;
		}
		/// <summary>
		/// A null acceptSuggestion neither accepts nor rejects; the in-progress flag is cleared in
		/// every case.
		/// </summary>
		protected void StopAutoSuggest(bool? acceptSuggestion, object value) {
			CancelAutoSuggest();
			AcceptOrRejectAutoSuggest(acceptSuggestion, value);
			ResetSearchHighlightInPopup();
			Properties.IsAutoSuggestInProgress = false;
		}
		void AcceptOrRejectAutoSuggest(bool? acceptSuggestion, object value) {
			if(acceptSuggestion == null) return;
			if(acceptSuggestion == true) Properties.OnAcceptSuggestion(value);
			else Properties.OnRejectSuggestion(value);
		}
		/// <summary>
		/// Cancels the pending round, if any, before the source is disposed by reference; a null
		/// field is allowed.
		/// </summary>
		void CancelAutoSuggest() {
			if(AutoSuggestCancellation != null) {
				AutoSuggestCancellation.Cancel();
			}
			DisposeHelper.Dispose(ref AutoSuggestCancellation);
		}
		/// <summary>
		/// A non-null args means the handler cancelled the round, so the value lookup runs even
		/// when the in-progress flag is false.
		/// </summary>
		void OnAutoSuggestCancelled(KeyPressHelper helper, LookUpEditAutoSuggestEventArgs args) {
			CancelAutoSuggest();
			OnAutoSuggestCancelled(helper, args != null);
		}
		/// <summary>
		/// The typed text is resolved to a value only when a helper exists, the progress check
		/// passes and the editor is not being disposed; highlight and flag are reset either way.
		/// </summary>
		void OnAutoSuggestCancelled(KeyPressHelper helper, bool skipProgressCheck) {
			if(helper != null && (skipProgressCheck || Properties.IsAutoSuggestInProgress)) {
				if(!IsDisposing)
					FindAutoSuggestValue(helper);
			}
			ResetSearchHighlightInPopup();
			Properties.IsAutoSuggestInProgress = false;
		}
		/// <summary>
		/// A callback for another source is stale. It is treated as a cancellation only when its
		/// own source was cancelled and no newer round has replaced it (field is null). The lookup
		/// then runs only if the flag still shows progress. For the current round, the source is
		/// released first. Suggestions are applied, and a found value is accepted. The text is
		/// rewritten keeping the caret, and the complete event fires.
		/// </summary>
		private void OnAutoSuggestComplete(KeyPressHelper helper, LookUpEditAutoSuggestEventArgs args, CancellationTokenSource cancellation) {
			if(cancellation != AutoSuggestCancellation) {
				if(cancellation != null && cancellation.IsCancellationRequested && AutoSuggestCancellation == null)
					OnAutoSuggestCancelled(helper, false);
				return;
			}
			CancelAutoSuggest();
			if(!args.IsAutoSuggestCancelled) {
				OnAutoSuggestComplete(args);
				bool autoSuggestValueFound = false;
				if(autoSuggestValueFound = FindAutoSuggestValue(helper))
					Properties.OnAcceptSuggestion(EditValue);
				UpdateSearchText(args, autoSuggestValueFound);
				Properties.RaiseAutoSuggestComplete(args);
			}
			Properties.IsAutoSuggestInProgress = false;
		}
		/// <summary>
		/// A null suggestion task counts as an empty list. Layout updates are batched between Inc
		/// and Dec, and the popup opens only for an active editor with at least one suggestion.
		/// </summary>
		protected virtual void OnAutoSuggestComplete(LookUpEditAutoSuggestEventArgs args) {
			ICollection suggestions = args.QuerySuggestions?.Result ?? EmptyArray<Object>.Instance;
			IncVisualLayoutUpdate();
			Properties.OnAutoSuggestComplete(args.Text, suggestions);
			if(IsEditorActive && suggestions.Count > 0) {
				ShowAutoSuggestPopup(args);
			}
			DecVisualLayoutUpdate();
		}
		/// <summary>
		/// The criteria is applied only when the handler did not cancel, but the popup may still
		/// open.
		/// </summary>
		protected virtual void OnAutoSearchComplete(LookUpEditAutoSearchEventArgs args) {
			IncVisualLayoutUpdate();
			if(!args.IsAutoSearchCancelled) {
				Properties.OnAutoSearch(args.GetAutoSearchCriteria());
			}
			if(IsEditorActive && Properties.CanStartAutoSearch()) {
				ShowAutoSearchPopup(args);
			}
			DecVisualLayoutUpdate();
		}
		protected virtual void ShowAutoSuggestPopup(LookUpEditAutoSuggestEventArgs args) {
			ShowPopup();
		}
		protected virtual void ShowAutoSearchPopup(LookUpEditAutoSearchEventArgs args) {
			ShowPopup();
		}
		/// <summary>
		/// Base behavior finds no value; derived editors supply the lookup.
		/// </summary>
		protected virtual bool FindAutoSuggestValue(KeyPressHelper helper) { return false; }
		protected virtual void UpdateSearchHighlightInPopup(LookUpEditSearchHighlightEventArgs args) { }
		protected virtual void ResetSearchHighlightInPopup() { }
		protected internal virtual void OnClearSuggestions() { }

		/// <summary>
		/// Used when a round starts: a null keepSelection passes true as the last SetEditValue
		/// argument. The helper's selection is restored unless keepSelection is true. Highlight is
		/// updated only when requested and the popup is open.
		/// </summary>
		void UpdateSearchText(LookUpEditSearchHighlightEventArgs args, KeyPressHelper helper, bool updateHighlight, bool? keepSelection = null) {
			AutoSearchText = args.Text;
			if(IsMaskBoxAvailable) {
				UpdateSearchTextOnAutoSuggest(args, helper, keepSelection);
			}
			if(updateHighlight && IsPopupOpen)
				UpdateSearchHighlightInPopup(args);
		}
		/// <summary>
		/// Used on suggest completion; the highlight is refreshed whenever the popup is open.
		/// </summary>
		void UpdateSearchText(LookUpEditSearchHighlightEventArgs args, bool autoSuggestValueFound)
		{
			AutoSearchText = args.Text;
			if(IsMaskBoxAvailable)
				UpdateSearchTextOnAutoSuggest(args, autoSuggestValueFound);
			if(IsPopupOpen)
				UpdateSearchHighlightInPopup(args);			
		}
		/// <summary>
		/// SuppressSelectAll is forced on during the write so setting text does not select
		/// everything, and is restored in finally. keepSelection null reselects with true passed;
		/// false reselects with false passed; true leaves the selection as written.
		/// </summary>
		protected virtual void UpdateSearchTextOnAutoSuggest(LookUpEditSearchHighlightEventArgs args, KeyPressHelper helper, bool? keepSelection) {
			bool oldSuppressSelectAll = SuppressSelectAll;
			SuppressSelectAll = true;
			try {
				WorkingStrategy.SetEditValue(EditValue, args.EditorText, keepSelection == null);
				if(!keepSelection.GetValueOrDefault()) {
					WorkingStrategy.InnerEditorSelect(helper.SelectionStart, helper.SelectionLength);
				}
			}
			finally {
				SuppressSelectAll = oldSuppressSelectAll;
			}
		}
		/// <summary>
		/// The caret range is recorded before the write. It is put back only when a value was found
		/// and the write moved the selection start, so the typed prefix keeps its caret.
		/// </summary>
		protected virtual void UpdateSearchTextOnAutoSuggest(LookUpEditSearchHighlightEventArgs args, bool autoSuggestValueFound)
		{
			bool oldSuppressSelectAll = SuppressSelectAll;
			SuppressSelectAll = true;
			try
			{
				int selectionStart = WorkingStrategy.InnerEditorSelectionStart;
				int selectionLength = WorkingStrategy.InnerEditorSelectionLength;
				WorkingStrategy.SetEditValue(EditValue, args.EditorText, false);
				if (autoSuggestValueFound && (selectionStart != WorkingStrategy.InnerEditorSelectionStart))
					WorkingStrategy.InnerEditorSelect(selectionStart, selectionLength);
			}
			finally
			{
				SuppressSelectAll = oldSuppressSelectAll;
			}
		}
		/// <summary>
		/// Clears the flag and cancels the pending round before detaching from the owner's events,
		/// so the owner no longer calls into this editor, then disposes the base.
		/// </summary>
		protected override void Dispose(bool disposing) {
			if(Properties != null)
				Properties.IsAutoSuggestInProgress = false;
			CancelAutoSuggest();
			UnsubscribeCascadingOwner();
			cascadingOwner = null;
			base.Dispose(disposing);
		}
		#region public properties
		[DXCategory("Properties"), Description("Gets an object containing properties and methods specific to a lookup editor."), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public new RepositoryItemLookUpEditBase Properties { get { return base.Properties as RepositoryItemLookUpEditBase; } }
		#endregion
		#region LookUpEditBase = property Hiders
		/// <summary>
		/// Feeds UseCtrlScroll at initialization; false means plain Up/Down arrows scroll the value
		/// (see CheckScrollEditValue).
		/// </summary>
		protected internal virtual bool DefaultUseCtrlScroll { get { return false; } }
		protected override void InitializeDefaultProperties() {
			base.InitializeDefaultProperties();
			Properties.UseCtrlScroll = DefaultUseCtrlScroll;
		}
		/// <summary>
		/// Raises the counter for the duration of the base call so EnsureLookupEditValueType skips
		/// its check, even if the base call throws.
		/// </summary>
		protected override void FindUpdateEditValueAutoSearchText() {
			isFindUpdateAutoSearchText++;
			try {
				base.FindUpdateEditValueAutoSearchText();
			}
			finally {
				isFindUpdateAutoSearchText--;
			}
		}
		bool wasInvalidLookUpEditValueTypeWarningThrown = false;
		/// <summary>
		/// Null-like values and values set during the find-update pass are not checked; the base
		/// GetValueMemberType returns null, which also skips the check.
		/// </summary>
		protected void EnsureLookupEditValueType(ChangingEventArgs e) {
			if(Properties.IsNullValue(e.NewValue))
				return;
			if(isFindUpdateAutoSearchText != 0)
				return;
			EnsureLookupEditValueType(e, GetValueMemberType());
		}
		protected virtual Type GetValueMemberType() {
			return null;
		}
		/// <summary>
		/// A derived multi-select check may accept the value first. On mismatch, the exception is
		/// thrown when enabled. If that option is not explicitly set, the warning is muted through
		/// the ref flag. The change is cancelled only when allowed, followed by the hook.
		/// </summary>
		protected void EnsureLookupEditValueType(ChangingEventArgs e, Type valueMemberType) {
			if(valueMemberType == null)
				return;
			Type editValueType = e.NewValue.GetType();
			if(EnsureMultiSelectLookupEditValueType(valueMemberType, editValueType))
				return;
			if(!EnsureLookupEditValueType(valueMemberType, editValueType)) {
				if(Properties.ThrowExceptionOnInvalidLookUpEditValueType) {
					throw new InvalidLookUpEditValueTypeException(editValueType, valueMemberType);
				}
				if(!Properties.ShouldSerializeThrowExceptionOnInvalidLookUpEditValueType()) {
					InvalidLookUpEditValueTypeWarning.Mute(editValueType, valueMemberType, ref wasInvalidLookUpEditValueTypeWarningThrown);
				}
				if(!AllowEditValueChangingCancellationDueToInvalidValueType())
					return;
				e.Cancel = true;
				OnEditValueCancelledDueToInvalidValueType();
			}
		}

		protected virtual bool AllowEditValueChangingCancellationDueToInvalidValueType() {
			return CancelInvalidLookUpEditValue == DefaultBoolean.True;
		}

		protected virtual void OnEditValueCancelledDueToInvalidValueType() {
		}

		protected virtual bool EnsureMultiSelectLookupEditValueType(Type valueMemberType, Type editValueType) {
			return false;
		}
		/// <summary>
		/// Exact or assignable types pass. An enum value member also accepts exactly its underlying
		/// type, so an int-backed enum accepts Int32 but not Int64 or String.
		/// </summary>
		protected internal static bool EnsureLookupEditValueType(Type valueMemberType, Type editValueType) {
			if(valueMemberType == editValueType || valueMemberType.IsAssignableFrom(editValueType)) return true;
			if(valueMemberType.IsEnum) {
				Type valueMemberTypeUnderlyingType = Enum.GetUnderlyingType(valueMemberType);
				return valueMemberTypeUnderlyingType == editValueType;
			}
			return false;
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected override object MaskBoxGetEditValue(EventArgs e) {
			object value = WorkingStrategy.InnerEditorGetEditValue();
			if(IsTextCommand(e) && value is string)
				return GetEditValueFromTextCommand(value);
			return QueryMaskEditValue(value);
		}
		protected virtual object MaskBoxGetEditValueFromTextCommand(string editText) {
			return EditValue;
		}
		/// <summary>
		/// When search text may serve as the value, the text passes through CheckIfNullString;
		/// otherwise the derived conversion runs, which by default keeps the current EditValue.
		/// </summary>
		internal object GetEditValueFromTextCommand(object textValue) {
			if(Properties.AcceptSearchTextAsEditValue())
				return CheckIfNullString(textValue.ToString());
			return MaskBoxGetEditValueFromTextCommand((string)textValue);
		}
		[DXCategory("Events"), Description("Occurs when a new value entered into the edit box is validated.")]
		public event ProcessNewValueEventHandler ProcessNewValue {
			add { Properties.ProcessNewValue += value; }
			remove { Properties.ProcessNewValue -= value; }
		}
		/// <summary>
		/// The last processed new value is cleared each time focus enters the editor.
		/// </summary>
		protected override void OnEnter(EventArgs e) {
			base.OnEnter(e);
			Properties.lastProcessedNewValue = null;
		}
		/// <summary>
		/// Sealed, so every plain Refresh passes resetCache true; the overload flags the display
		/// text for refresh before the base refresh.
		/// </summary>
		public sealed override void Refresh() {
			Refresh(true);
		}
		protected internal virtual void Refresh(bool resetCache) {
			if(ViewInfo != null) ViewInfo.RefreshDisplayText = true;
			base.Refresh();
		}
		/// <summary>
		/// While a new value is being processed, popup clicks are allowed without raising the base
		/// event.
		/// </summary>
		protected internal override void RaisePopupAllowClick(DevExpress.XtraEditors.Popup.PopupAllowClickEventArgs e) {
			if(Properties.InProcessNewValue) {
				e.Allow = true;
				return;
			}
			base.RaisePopupAllowClick(e);
		}
		#endregion
		#region Cascading
		LookUpEditBase cascadingOwner;
		[Category("Cascading"), DefaultValue(null), Description("Gets or sets the lookup editor whose value determines the filter criteria applied to the popup data source of the current lookup editor.")]
		public LookUpEditBase CascadingOwner {
			get { return cascadingOwner; }
			// Ignores the same owner and any owner whose chain leads back here (B owned by A, then
			// A.CascadingOwner = B, is ignored). It moves the event subscriptions, takes cascading
			// members from the owner's DataSource (null when cleared), and refreshes or queues the
			// filter.
			set {
				if(CascadingOwner == value || DetectCascadingCircularReferences(value)) return;
				UnsubscribeCascadingOwner();
				cascadingOwner = value;
				SubscribeCascadingOwner();
				CheckCascadingMembers(value);
				OnCascadingOwnerChanged();
			}
		}
		/// <summary>
		/// Walks the owner chain; the walk ends because the setter never lets a cycle form.
		/// </summary>
		bool DetectCascadingCircularReferences(LookUpEditBase value) {
			for(; value != null; value = value.CascadingOwner) {
				if(value == this) return true;
			}
			return false;
		}
		protected event EventHandler CascadingMemberChanged {
			add { Properties.CascadingMemberChanged += value; }
			remove { Properties.CascadingMemberChanged -= value; }
		}
		/// <summary>
		/// Requires an owner, non-empty lookup sources on both editors and cascading key members.
		/// </summary>
		protected internal bool IsCascadingLookup { get { return CascadingOwner != null && !CascadingOwner.Properties.LookUpSourceEmpty && !Properties.LookUpSourceEmpty && Properties.HasCascadingKeyMembers; } }
		/// <summary>
		/// Before the popup opens, the filter is taken from the owner's current value; otherwise
		/// cascading is reset.
		/// </summary>
		protected internal void CheckCanShowPopupOnCascading() {
			if(IsCascadingLookup) {
				Properties.UpdateCascading(GetCascadingValue(CascadingOwner));
				Properties.EnsureCascadingOnShowPopup();
				return;
			}
			Properties.ResetCascasing();
		}
		protected void CheckCascadingMembers(LookUpEditBase owner) {
			Properties.UpdateCascadingMembers(owner != null ? owner.Properties.DataSource : null);
		}
		protected object GetCascadingValue(LookUpEditBase editor) {
			return editor.Properties.GetCascadingValue(editor.EditValue);
		}
		int queuedCascadingUpdate;
		/// <summary>
		/// Changes queued while loading collapse into one update once loading ends.
		/// </summary>
		protected internal override void OnLoaded() {
			base.OnLoaded();
			if(queuedCascadingUpdate > 0) {
				queuedCascadingUpdate = 0;
				UpdateCascading();
			}
		}
		/// <summary>
		/// An accepted close skips the base update unless the display text needs refreshing.
		/// </summary>
		protected override void UpdateEditValueOnClose(PopupCloseMode closeMode, bool acceptValue, object newValue, object oldValue) {
			if(acceptValue && !NeedUpdateDisplayText(closeMode, newValue))
				return;
			base.UpdateEditValueOnClose(closeMode, acceptValue, newValue, oldValue);
		}
		/// <summary>
		/// Only an Immediate close with an unchanged value in the standard text style skips the
		/// update.
		/// </summary>
		protected virtual bool NeedUpdateDisplayText(PopupCloseMode closeMode, object newValue) {
			if(!CompareEditValue(newValue, EditValue, true))
				return true;
			if(!Properties.IsStandardTextEditStyle())
				return true;
			return NeedUpdateDisplayText(closeMode);
		}
		protected virtual bool NeedUpdateDisplayText(PopupCloseMode closeMode) {
			return closeMode != PopupCloseMode.Immediate;
		}
		protected virtual void OnCascadingOwnerChanged() {
			if(IsLoading) {
				queuedCascadingUpdate++;
				return;
			}
			UpdateCascading();
		}
		void UpdateCascading() {
			UpdateCascading(Properties);
		}
		internal void UpdateCascading(RepositoryItemLookUpEditBase properties) {
			if(IsCascadingLookup) {
				properties.UpdateCascading(GetCascadingValue(CascadingOwner));
				return;
			}
			properties.ResetCascasing();
		}
		void SubscribeCascadingOwner() {
			if(CascadingOwner != null) {
				CascadingOwner.EditValueChanged += CascadingOwner_EditValueChanged;
				CascadingOwner.CascadingMemberChanged += CascadingOwner_CascadingMemberChanged;
			}
		}
		void UnsubscribeCascadingOwner() {
			if(CascadingOwner != null) {
				CascadingOwner.EditValueChanged -= CascadingOwner_EditValueChanged;
				CascadingOwner.CascadingMemberChanged -= CascadingOwner_CascadingMemberChanged;
			}
		}
		/// <summary>
		/// Uses the sender's value; when the lookup no longer qualifies, the current filter is left
		/// as it is.
		/// </summary>
		void CascadingOwner_EditValueChanged(object sender, EventArgs e) {
			if(IsCascadingLookup) {
				Properties.UpdateCascading(GetCascadingValue((LookUpEditBase)sender));
			}
		}
		void CascadingOwner_CascadingMemberChanged(object sender, EventArgs e) {
			Properties.UpdateCascadingMembers(sender);
		}
		#endregion Cascading

		/// <summary>
		/// A positive wheel delta maps to Up; zero or negative maps to Down. Holding Ctrl adds
		/// Control, so the same rules as the keyboard apply.
		/// </summary>
		protected virtual bool CheckScrollEditValueByMouseWheel(DevExpress.Utils.DXMouseEventArgs ee) {
			Keys key = ee.Delta > 0 ? Keys.Up : Keys.Down;
			if((Control.ModifierKeys & Keys.Control) != 0)
				key |= Keys.Control;
			return CheckScrollEditValue(key);
		}
		/// <summary>
		/// With UseCtrlScroll only Ctrl+Up and Ctrl+Down scroll, otherwise only plain Up and Down.
		/// Up gives -1 and Down +1, and the return value tells whether the key was consumed.
		/// </summary>
		protected virtual bool CheckScrollEditValue(Keys keyData) {
			int delta = 0;
			if(Properties.UseCtrlScroll) {
				if(keyData == (Keys.Control | Keys.Up)) delta = -1;
				if(keyData == (Keys.Control | Keys.Down)) delta = 1;
			}
			else {
				if(keyData == Keys.Up) delta = -1;
				if(keyData == Keys.Down) delta = 1;
			}
			if(delta != 0)
				ScrollEditValue(delta);
			return delta != 0;
		}
		protected virtual void ScrollEditValue(int delta) {
		}
		/// <summary>
		/// No target when there is no handle, accessibility is disabled, the text style is Standard
		/// or there is no accessible object; otherwise the popup accessible's text part.
		/// </summary>
		protected override BaseAccessible GetAccessibleToNotify() {
			if(!IsHandleCreated || WindowsFormsSettings.DisableAccessibility == DefaultBoolean.True ||
				Properties.TextEditStyle == TextEditStyles.Standard || !HasAccessible) return null;
			PopupEditAccessible popup = DXAccessible as PopupEditAccessible;
			if(popup == null) return null;
			return popup.Text;
		}
		/// <summary>
		/// Falls back to EventArgs.Empty when the controller is not a lookup controller or returns
		/// null.
		/// </summary>
		protected virtual EventArgs GetControllerValueChangedEventArgs() {
			LookUpEditBaseController c = EditController as LookUpEditBaseController;
			EventArgs e = c != null ? c.GetEditControllerValueEventArgs() : null;
			if(e == null) e = EventArgs.Empty;
			return e;
		}
	}
}
