/*
 * Models the tokens of a token editor, the collections that hold them, and the conversion between
 * an editor's edit value and its selected tokens. TokenEditToken pairs a display description with
 * a value and raises Changed when either one changes. An editable token collection and two
 * read-only collections (selected and checked) report changes through ListChanged, and merge the
 * changes made between BeginUpdate and EndUpdate into one Reset. Value mappers turn a string, list
 * or enum edit value into a selected-item collection by looking tokens up in the properties'
 * caches. They also write a selection back into an edit value of the same kind and report whether
 * it changed.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing.Design;
using System.Windows.Forms;
using DevExpress.Logify;
using DevExpress.Utils;
using DevExpress.Utils.Design;
using DevExpress.Utils.Editors;
using DevExpress.XtraEditors.Container;
using DevExpress.XtraEditors.Repository;
namespace DevExpress.XtraEditors {
	[
	TypeConverter("DevExpress.XtraEditors.Design.TokenEditTokenTypeConverter, " + AssemblyInfo.SRAssemblyXtraEditorsDesign)
	]
	public class TokenEditToken : ICloneable {
		string description;
		object tokenValue;
		/// <summary>
		/// Only the internal constructor or Assign sets this flag; the public constructors leave it
		/// false.
		/// </summary>
		bool autoPopulated;
		public TokenEditToken()
			: this(string.Empty, null) {
		}
		/// <summary>
		/// The value's ToString() becomes the description, so a null value throws
		/// NullReferenceException here before the chained constructor runs.
		/// </summary>
		public TokenEditToken(object tokenValue)
			: this(tokenValue.ToString(), tokenValue) {
		}
		public TokenEditToken(string description, object tokenValue) {
			this.description = description;
			this.tokenValue = tokenValue;
			this.autoPopulated = false;
		}
		internal TokenEditToken(string description, object tokenValue, bool autoPopulated)
			: this(description, tokenValue) {
			this.autoPopulated = autoPopulated;
		}
		[DXCategory("Data")]
		[DefaultValue("")]
		public string Description {
			get { return description; }
			set {
				// The setter returns early when nothing changed, so Changed fires only on a real
				// change. For strings == compares text.
				if(Description == value) return;
				description = value;
				OnChanged();
			}
		}
		[DXCategory("Data")]
		[DefaultValue(null)]
		[Editor(typeof(UIObjectEditor), typeof(UITypeEditor))]
		[TypeConverter(typeof(ObjectEditorTypeConverter))]
		public virtual object Value {
			get { return tokenValue; }
			set {
				// Here == compares object references, so assigning an equal but separately boxed
				// value, such as a second boxed 5, still counts as a change and raises Changed.
				if(Value == value) return;
				tokenValue = value;
				OnChanged();
			}
		}
		internal bool AutoPopulated	{
			get { return autoPopulated; }
		}
		/// <summary>
		/// Two tokens are equal when their descriptions match ordinally and their values are
		/// Equals; a null value matches only a null value. The collections' Contains, IndexOf and
		/// Remove use this, so two distinct instances with the same description and value count as
		/// the same item.
		/// </summary>
		public override bool Equals(object obj) {
			TokenEditToken t = obj as TokenEditToken;
			if(t == null) return false;
			if(!string.Equals(Description, t.Description, StringComparison.Ordinal)) return false;
			if(Value == null) return t.Value == null;
			return Value.Equals(t.Value);
		}
		public override int GetHashCode() {
			return HashCodeHelper.CalculateGeneric(tokenValue, description);
		}
		public override string ToString() {
			// An empty or null description falls back to object.ToString(), which gives the type
			// name.
			if(string.IsNullOrEmpty(Description)) return base.ToString();
			return Description;
		}
		#region ICloneable
		object ICloneable.Clone() {
			return Clone();
		}
		#endregion
		/// <summary>
		/// Assign writes the fields directly, so the copy raises no Changed event and receives none
		/// of the source's Changed handlers.
		/// </summary>
		public virtual TokenEditToken Clone() {
			TokenEditToken res = new TokenEditToken();
			res.Assign(this);
			return res;
		}
		protected virtual void Assign(TokenEditToken item) {
			tokenValue = item.Value;
			description = item.Description;
			autoPopulated = item.AutoPopulated;
		}
		protected internal event EventHandler Changed;
		protected virtual void OnChanged() {
			if(Changed != null)
				Changed(this, EventArgs.Empty);
		}
	}
	[DebuggerDisplay("Count = {Count}")]
	[ListBindable(false)]
	public abstract class TokenEditTokenCollectionBase : CollectionBase {
		public event ListChangedEventHandler ListChanged;
		/// <summary>
		/// Nesting depth of BeginUpdate calls. While it is non-zero, RaiseListChanged drops events
		/// instead of queuing them.
		/// </summary>
		int lockUpdate;
		readonly RepositoryItemTokenEdit properties;
		/// <summary>
		/// Holds the token passed to BeginRemoveTracking. It is cleared when that exact instance is
		/// removed or the collection is cleared, which lets EndRemoveTracking tell whether the
		/// removal took place.
		/// </summary>
		TokenEditToken trackedToken;
		public TokenEditTokenCollectionBase(RepositoryItemTokenEdit properties) {
			lockUpdate = 0;
			this.properties = properties;
		}
		public virtual void Add(TokenEditToken item) {
			List.Add(item);
		}
		/// <summary>
		/// Items that are not tokens are wrapped with the single-argument constructor, so their
		/// ToString() becomes the description. The batch suppresses each ItemAdded event and ends
		/// with one Reset, which is raised even when nothing was added.
		/// </summary>
		public virtual void AddRange(IEnumerable tokensOrValues) {
			BeginUpdate();
			try {
				foreach(var item in tokensOrValues) {
					if(item is TokenEditToken)
						this.Add((TokenEditToken)item);
					else this.Add(new TokenEditToken(item));
				}
			} finally {
				EndUpdate();
			}
		}
		public virtual TokenEditToken this[int index] {
			get { return List[index] as TokenEditToken; }
			set {
				// Assigning null is ignored without raising an error.
				if(value == null) return;
				List[index] = value;
			}
		}
		/// <summary>
		/// Clears this collection, then adds the source's token instances; the tokens are shared
		/// with the source, not cloned.
		/// </summary>
		public void Assign(TokenEditTokenCollectionBase tokens) {
			if(tokens == null) return;
			Clear();
			AddRange(tokens);
		}
		/// <summary>
		/// Returns false when no equal token exists; otherwise the first Equals match is removed.
		/// </summary>
		public virtual bool Remove(TokenEditToken item) {
			if(!Contains(item)) return false;
			List.Remove(item);
			return true;
		}
		/// <summary>
		/// Insert skips a token that is already present (by Equals), while Add performs no such
		/// check.
		/// </summary>
		public virtual void Insert(int position, TokenEditToken item) {
			if(Contains(item)) return;
			List.Insert(position, item);
		}
		public virtual bool Contains(TokenEditToken item) {
			return List.Contains(item);
		}
		/// <summary>
		/// Runs before CollectionBase empties its list. Items are removed back to front, so each
		/// one passes through OnRemoveComplete and clears trackedToken if it matches. EndUpdate
		/// then raises one Reset, and OnClearComplete raises another unless an outer batch is open.
		/// </summary>
		protected override void OnClear() {
			BeginUpdate();
			try {
				for(int i = this.Count - 1; i >= 0; i--)
					RemoveAt(i);
			} finally {
				EndUpdate();
			}
		}
		public virtual int IndexOf(TokenEditToken item) {
			return List.IndexOf(item);
		}
		protected override void OnInsert(int position, object value) {
			if(!(value is TokenEditToken))
				return;
			base.OnInsert(position, value);
		}
		/// <summary>
		/// The event carries the insertion position and is dropped while a batch is open.
		/// </summary>
		protected override void OnInsertComplete(int position, object value) {
			base.OnInsertComplete(position, value);
			RaiseListChanged(new ListChangedEventArgs(ListChangedType.ItemAdded, position));
		}
		protected override void OnRemoveComplete(int position, object value) {
			base.OnRemoveComplete(position, value);
			// The comparison is by reference, so only the exact tracked instance clears tracking,
			// not an equal copy.
			if(value == trackedToken)
				trackedToken = null;
			RaiseListChanged(new ListChangedEventArgs(ListChangedType.ItemDeleted, position));
		}
		protected override void OnClearComplete() {
			base.OnClearComplete();
			trackedToken = null;
			RaiseListChanged(new ListChangedEventArgs(ListChangedType.Reset, -1));
		}
		/// <summary>
		/// Fired when a token is replaced through the indexer setter.
		/// </summary>
		protected override void OnSetComplete(int index, object oldValue, object newValue) {
			base.OnSetComplete(index, oldValue, newValue);
			RaiseListChanged(new ListChangedEventArgs(ListChangedType.ItemChanged, index));
		}
		internal void BeginRemoveTracking(TokenEditToken token) {
			trackedToken = token;
		}
		/// <summary>
		/// Returns true when the tracked token was removed, or when nothing was tracked, and always
		/// ends tracking. Example: after BeginRemoveTracking(t), Remove(t) returns true here; if t
		/// was never removed, the result is false.
		/// </summary>
		internal bool EndRemoveTracking() {
			bool result = trackedToken == null;
			trackedToken = null;
			return result;
		}
		public virtual void BeginUpdate() {
			lockUpdate++;
		}
		public virtual void EndUpdate() {
			// A Reset is raised only when the outermost EndUpdate brings the counter back to zero,
			// so nested batches produce one notification.
			if(--lockUpdate == 0)
				RaiseListChanged(new ListChangedEventArgs(ListChangedType.Reset, -1));
		}
		protected virtual void RaiseListChanged(ListChangedEventArgs e) {
			if(lockUpdate != 0) return;
			if(ListChanged != null)
				ListChanged(this, e);
		}
		protected internal RepositoryItemTokenEdit Properties {
			get { return properties; }
		}
	}
	[ListBindable(false)]
	public abstract class TokenEditTokenReadOnlyCollectionBase : ReadOnlyCollectionBase, IEnumerable<TokenEditToken> {
		public event ListChangedEventHandler ListChanged;
		/// <summary>
		/// Nesting depth of BeginUpdate; RaiseListChanged stays silent while it is non-zero.
		/// </summary>
		int lockChanged;
		RepositoryItemTokenEdit properties;
		public TokenEditTokenReadOnlyCollectionBase(RepositoryItemTokenEdit properties) {
			lockChanged = 0;
			this.properties = properties;
		}
		public TokenEditToken this[int index] {
			get { return (TokenEditToken)InnerList[index]; }
		}
		/// <summary>
		/// IndexOf compares with TokenEditToken.Equals, so an equal copy of a token counts as
		/// contained.
		/// </summary>
		public bool Contains(TokenEditToken token) {
			return InnerList.IndexOf(token) != -1;
		}
		/// <summary>
		/// Each subclass decides how a token joins the collection, and returns the token or null
		/// when it is refused.
		/// </summary>
		protected internal abstract TokenEditToken Set(TokenEditToken token);
		/// <summary>
		/// The event reports the position the token had before removal; a token that is absent
		/// changes nothing and raises nothing.
		/// </summary>
		protected internal void Remove(TokenEditToken token) {
			int pos = InnerList.IndexOf(token);
			if(pos == -1) return;
			InnerList.Remove(token);
			RaiseListChanged(new ListChangedEventArgs(ListChangedType.ItemDeleted, pos));
		}
		public bool IsEmpty {
			get { return Count == 0; }
		}
		protected internal TokenEditToken Get() {
			if(Count == 0) return null;
			return this[0];
		}
		/// <summary>
		/// BeginUpdate comes before Clear so that Clear's own Reset is suppressed. Token references
		/// are copied as they are, and EndUpdate in the finally block raises a single Reset even
		/// when AddRange throws.
		/// </summary>
		protected internal virtual void Assign(ICollection col) {
			BeginUpdate();
			Clear();
			try {
				InnerList.AddRange(col);
			}
			finally {
				EndUpdate();
			}
		}
		/// <summary>
		/// Outside a batch this raises a Reset at once; inside one it is silent until EndUpdate.
		/// </summary>
		protected internal virtual void Clear() {
			InnerList.Clear();
			RaiseListChanged(new ListChangedEventArgs(ListChangedType.Reset, -1));
		}
		protected internal void BeginUpdate() {
			lockChanged++;
		}
		protected internal void EndUpdate() {
			if(--lockChanged == 0) {
				RaiseListChanged(new ListChangedEventArgs(ListChangedType.Reset, -1));
			}
		}
		/// <summary>
		/// Leaves the batch without raising a Reset, so changes made since BeginUpdate are never
		/// announced.
		/// </summary>
		protected internal void CancelUpdate() {
			lockChanged--;
		}
		protected virtual void RaiseListChanged(ListChangedEventArgs e){
			if(lockChanged != 0) return;
			if(ListChanged != null)
				ListChanged(this, e);
		}
		#region IEnumerable<TokenEditToken>
		/// <summary>
		/// Each stored item is cast to TokenEditToken as it is yielded.
		/// </summary>
		IEnumerator<TokenEditToken> IEnumerable<TokenEditToken>.GetEnumerator() {
			foreach(TokenEditToken item in InnerList) yield return item;
		}
		#endregion
		protected internal RepositoryItemTokenEdit Properties {
			get { return properties; }
		}
	}
	[TypeConverter(typeof(DevExpress.Utils.Design.UniversalCollectionTypeConverter))]
	[Editor("DevExpress.XtraEditors.Design.TokenEditTokenCollectionEditor," + AssemblyInfo.SRAssemblyXtraEditorsDesign, typeof(UITypeEditor))]
	public class TokenEditTokenCollection : TokenEditTokenCollectionBase, IEnumerable<TokenEditToken> {
		public TokenEditTokenCollection(RepositoryItemTokenEdit properties) : base(properties) { }
		/// <summary>
		/// The token's description comes from value.ToString().
		/// </summary>
		public TokenEditToken AddToken(object value) {
			TokenEditToken token = new TokenEditToken(value);
			Add(token);
			return token;
		}
		public TokenEditToken AddToken(string description, object value) {
			TokenEditToken token = new TokenEditToken(description, value);
			Add(token);
			return token;
		}
		/// <summary>
		/// The result of the flags check is passed to both skip switches. A flags enum therefore
		/// drops the values the helper reports as none or composite, and a non-flags enum keeps
		/// every value.
		/// </summary>
		public void AddEnum(Type enumType) {
			bool skipComposite = EnumDisplayTextHelper.IsFlagsEnum(enumType);
			AddEnum(enumType, skipComposite, skipComposite);
		}
		public void AddEnum<TEnum>() {
			this.AddEnum(typeof(TEnum));
		}
		public void AddEnum<TEnum>(bool addEnumeratorIntegerValues) {
			this.AddEnum(typeof(TEnum), addEnumeratorIntegerValues);
		}
		/// <summary>
		/// All additions happen in one batch, so listeners get a single Reset instead of one
		/// ItemAdded per member.
		/// </summary>
		public void AddEnum(Type enumType, bool skipNone, bool skipComposite) {
			TokenEditGuard.CheckIfArgumentIsEnum(enumType);
			BeginUpdate();
			try {
				Array values = EnumDisplayTextHelper.GetEnumValues(enumType);
				foreach(Enum value in values) {
					if(skipNone && EnumDisplayTextHelper.IsNoneEnumValue(value)) continue;
					if(skipComposite && EnumDisplayTextHelper.IsCompositeValue(value)) continue;
					Add(new TokenEditToken(EnumDisplayTextHelper.GetDisplayText(value), value));
				}
			}
			finally {
				EndUpdate();
			}
		}
		/// <summary>
		/// Asking for integer values while EditValueType is Enum is rejected before the enum type
		/// is checked. The description always comes from the enum member, while the token value is
		/// the member or its integer form, as the helper chooses.
		/// </summary>
		public void AddEnum(Type enumType, bool addEnumeratorIntegerValues) {
			if(this.Properties.EditValueType == TokenEditValueType.Enum && addEnumeratorIntegerValues)
				throw new InvalidOperationException("Cannot use the enumeration's underlying integer values as token values. Set the EditValueType option to String or List, or disable the AddEnum method's addEnumeratorIntegerValues parameter.");
			TokenEditGuard.CheckIfArgumentIsEnum(enumType);
			BeginUpdate();
			try {
				Array values = EnumDisplayTextHelper.GetEnumValues(enumType);
				foreach(Enum value in values) {
					object enumValue = EnumDisplayTextHelper.GetEnumValue(addEnumeratorIntegerValues, value, enumType);
					Add(new TokenEditToken(EnumDisplayTextHelper.GetDisplayText(value), enumValue));
				}
			} finally {
				EndUpdate();
			}
		}
		/// <summary>
		/// A null converter falls back to the default display text. Unlike the public overload,
		/// this one does not check EditValueType.
		/// </summary>
		internal void AddEnum(Type enumType, bool addEnumeratorIntegerValues, Converter<object, string> displayTextConverter) {
			TokenEditGuard.CheckIfArgumentIsEnum(enumType);
			if(displayTextConverter == null) {
				displayTextConverter = obj => { return EnumDisplayTextHelper.GetDisplayText(obj); };
			}
			BeginUpdate();
			try {
				Array values = EnumDisplayTextHelper.GetEnumValues(enumType);
				foreach (Enum value in values) {
					object enumValue = EnumDisplayTextHelper.GetEnumValue(addEnumeratorIntegerValues, value, enumType);
					Add(new TokenEditToken(displayTextConverter(value), enumValue));
				}
			}
			finally {
				EndUpdate();
			}
		}
		#region IEnumerable<TokenEditToken>
		IEnumerator<TokenEditToken> IEnumerable<TokenEditToken>.GetEnumerator() {
			// The cast to the non-generic IEnumerable uses CollectionBase's enumerator, so this
			// method does not call itself.
			foreach(TokenEditToken item in (IEnumerable)this)
				yield return item;
		}
		#endregion
	}
	[ListBindable(false)]
	public class TokenEditSelectedItemCollection : TokenEditTokenReadOnlyCollectionBase, ICloneable {
		public TokenEditSelectedItemCollection(RepositoryItemTokenEdit properties) : base(properties) { }
		/// <summary>
		/// Each call returns a new empty collection, so callers may fill it without affecting
		/// others.
		/// </summary>
		public static TokenEditSelectedItemCollection ReturnEmpty(RepositoryItemTokenEdit properties) {
			return new TokenEditSelectedItemCollection(properties);
		}
		/// <summary>
		/// A MaxTokenCount of -1 means no limit. Example: with MaxTokenCount 3 and three tokens
		/// stored, the call returns null and raises no event; with MaxTokenCount 0 every call is
		/// refused. Duplicates are not checked here.
		/// </summary>
		protected internal override TokenEditToken Set(TokenEditToken token) {
			if(Properties.MaxTokenCount > -1 && InnerList.Count >= Properties.MaxTokenCount) {
				return null;
			}
			int pos = InnerList.Add(token);
			RaiseListChanged(new ListChangedEventArgs(ListChangedType.ItemAdded, pos));
			return token;
		}
		public TokenEditToken FirstToken {
			get {
				if(Count == 0) return null;
				return this[0];
			}
		}
		public TokenEditToken LastToken {
			get {
				if(Count == 0) return null;
				return this[Count - 1];
			}
		}
		public int IndexOf(TokenEditToken token) {
			return InnerList.IndexOf(token);
		}
		/// <summary>
		/// Returns null when the token is absent or is the last one.
		/// </summary>
		public TokenEditToken GetNextToken(TokenEditToken token) {
			int index = IndexOf(token);
			if(index == -1 || index == Count - 1) return null;
			return this[index + 1];
		}
		/// <summary>
		/// The clone shares the same properties and token instances, but no ListChanged handlers.
		/// </summary>
		public TokenEditSelectedItemCollection Clone() {
			TokenEditSelectedItemCollection res = new TokenEditSelectedItemCollection(Properties);
			res.Assign(this);
			return res;
		}
		#region ICloneable
		object ICloneable.Clone() {
			return Clone();
		}
		#endregion
		/// <summary>
		/// Unlike Contains, this compares only token values with Equals; a null value is never
		/// found.
		/// </summary>
		protected internal bool ContainsValue(object value) {
			if(value == null) return false;
			foreach(TokenEditToken item in InnerList) {
				if(item.Value != null && item.Value.Equals(value)) return true;
			}
			return false;
		}
	}
	[ListBindable(false)]
	public class TokenEditCheckedItemCollection : TokenEditTokenReadOnlyCollectionBase {
		public TokenEditCheckedItemCollection(RepositoryItemTokenEdit properties) : base(properties) { }
		/// <summary>
		/// Set reacts to the keyboard, so in Multiple mode a token is toggled only while Ctrl or
		/// Shift is held. SetInternal ignores the keyboard and always toggles in Multiple mode.
		/// </summary>
		protected internal override TokenEditToken Set(TokenEditToken token) {
			return DoSet(token, true);
		}
		protected internal TokenEditToken SetInternal(TokenEditToken token) {
			return DoSet(token, false);
		}
		protected virtual TokenEditToken DoSet(TokenEditToken token, bool checkKeyboard) {
			if(Properties.GetCheckMode() == TokenEditCheckMode.Multiple && (IsControlOrShiftPressed || !checkKeyboard)) DoSetMultiple(token);
			else DoSetSingle(token);
			return token;
		}
		protected bool IsControlOrShiftPressed { 
			get {
				return (Control.ModifierKeys & (Keys.Control | Keys.Shift)) != 0;
			} 
		}
		/// <summary>
		/// With exactly one item, the token replaces it in place and ItemChanged is raised for
		/// index 0, even when it is the same token. Otherwise the list is rebuilt inside a batch,
		/// so listeners see one Reset.
		/// </summary>
		protected void DoSetSingle(TokenEditToken token) {
			if(InnerList.Count == 1) {
				InnerList[0] = token;
				RaiseListChanged(new ListChangedEventArgs(ListChangedType.ItemChanged, 0));
				return;
			}
			BeginUpdate(); try {
				InnerList.Clear();
				InnerList.Add(token);
			} finally {
				EndUpdate();
			}
		}
		/// <summary>
		/// Toggles membership: a present token is removed and ItemDeleted reports its old index; an
		/// absent one is appended and ItemAdded reports its new index.
		/// </summary>
		protected void DoSetMultiple(TokenEditToken token) {
			int index = InnerList.IndexOf(token);
			if(index > -1) {
				InnerList.Remove(token);
				RaiseListChanged(new ListChangedEventArgs(ListChangedType.ItemDeleted, index));
				return;
			}
			index = InnerList.Add(token);
			RaiseListChanged(new ListChangedEventArgs(ListChangedType.ItemAdded, index));
		}
	}
	[Browsable(false)]
	[EditorBrowsable(EditorBrowsableState.Never)]
	public abstract class TokenEditValueMapperBase {
		/// <summary>
		/// Empty, not-loaded and null edit values yield a new empty collection without calling the
		/// subclass. Outside design mode the parsed result must not hold two tokens with equal
		/// values.
		/// </summary>
		public TokenEditSelectedItemCollection GetTokens(RepositoryItemTokenEdit properties, object editValue) {
			if(ContainerHelper.IsEmptyEditValue(editValue) || BaseEdit.IsNotLoadedValue(editValue))
				return TokenEditSelectedItemCollection.ReturnEmpty(properties);
			if(properties.IsNullValue(editValue)) return TokenEditSelectedItemCollection.ReturnEmpty(properties);
			var result = DoGetTokens(properties, editValue);
			if(!properties.IsDesignMode) ValidateTokenCollection(result);
			return result;
		}
		/// <summary>
		/// Discards the modified flag; TryUpdateEditValue returns it instead, and in both cases the
		/// converted value is produced.
		/// </summary>
		public object UpdateEditValue(RepositoryItemTokenEdit properties, TokenEditSelectedItemCollection selectedItems, object editValue) {
			bool modified;
			return UpdateEditValueCore(properties, selectedItems, editValue, out modified);
		}
		public bool TryUpdateEditValue(RepositoryItemTokenEdit properties, TokenEditSelectedItemCollection selectedItems, object editValue, out object result) {
			bool modified;
			result = UpdateEditValueCore(properties, selectedItems, editValue, out modified);
			return modified;
		}
		[LogifyIgnoreExceptionAttribute]
		protected void RaiseMapperPanic(string key, string editValue) {
			throw new InvalidOperationException(string.Format("Can't transform the '{0}' part of '{1}' EditValue in Tokens", key, editValue));
		}
		protected abstract TokenEditSelectedItemCollection DoGetTokens(RepositoryItemTokenEdit properties, object editValue);
		/// <summary>
		/// The HashSet compares values with their own Equals and accepts null, so two tokens with
		/// null values also count as duplicates. Example: values 1, 2, 1 pass the first two tokens,
		/// and the third goes to ThrowInvalidTokenException.
		/// </summary>
		protected void ValidateTokenCollection(TokenEditSelectedItemCollection col) {
			if(col.Count == 0) return;
			HashSet<object> hash = new HashSet<object>();
			foreach(TokenEditToken token in col) {
				object key = token.Value;
				if(hash.Contains(key))
					TokenEditExceptionHelper.ThrowInvalidTokenException(token, "TokenEditToken.Value", null);
				hash.Add(key);
			}
		}
		protected abstract object UpdateEditValueCore(RepositoryItemTokenEdit properties, TokenEditSelectedItemCollection col, object editValue, out bool modified);
	}
	[Browsable(false)]
	[EditorBrowsable(EditorBrowsableState.Never)]
	public class TokenEditStringEditValueMapper : TokenEditValueMapperBase {
		/// <summary>
		/// A non-string edit value makes s null, and TryValidateEditValue decides whether that
		/// gives an empty result. Each key is looked up in the string cache, then offered to the
		/// validator if allowed. A key that is still unresolved throws outside design mode and is
		/// dropped in design mode. Because tokens go in through Set, keys beyond MaxTokenCount are
		/// dropped without an error.
		/// </summary>
		protected override TokenEditSelectedItemCollection DoGetTokens(RepositoryItemTokenEdit properties, object editValue) {
			string s = editValue as string;
			if(!properties.TryValidateEditValue(s, typeof(string)))
				return TokenEditSelectedItemCollection.ReturnEmpty(properties);
			string[] keys = GetKeys(properties, s);
			if(keys.Length == 0) return TokenEditSelectedItemCollection.ReturnEmpty(properties);
			TokenEditTokenCacheBase stringCache = properties.GetStringCache();
			TokenEditSelectedItemCollection result = new TokenEditSelectedItemCollection(properties);
			for(int i = 0; i < keys.Length; i++) {
				TokenEditToken token = stringCache[keys[i]];
				if(token == null && properties.Validator.AllowValidation)
					token = properties.Validator.DoValidateCore(keys[i], false);
				if(token == null && !properties.IsDesignMode)
					RaiseMapperPanic(keys[i], editValue.ToString());
				if(token != null) result.Set(token);
			}
			return result;
		}
		/// <summary>
		/// When the formatted string is empty and the old edit value is null or "", modified stays
		/// false, so null and "" count as the same empty value. In every other case modified is
		/// true whenever the new string differs from the old value.
		/// </summary>
		protected override object UpdateEditValueCore(RepositoryItemTokenEdit properties, TokenEditSelectedItemCollection col, object editValue, out bool modified) {
			modified = false;
			string result = properties.StringFormatter.GetString(col);
			if(string.IsNullOrEmpty(result)) {
				if(object.Equals(null, editValue) || object.Equals(string.Empty, editValue)) return result;
			}
			modified = !object.Equals(editValue, result);
			return result;
		}
		protected string[] GetKeys(RepositoryItemTokenEdit properties, string value) {
			StringCollection seps = properties.GetSeparators();
			// GetKeys needs at least one separator to split the text, so an empty Separators
			// collection throws here.
			if(seps.Count == 0) throw new InvalidOperationException("You should initialize 'Separators' collection to complete this operation");
			return TokenEditValidationController.GetKeys(value, seps);
		}
	}
	[Browsable(false)]
	[EditorBrowsable(EditorBrowsableState.Never)]
	public class TokenEditListEditValueMapper : TokenEditValueMapperBase {
		/// <summary>
		/// Describes the latest single change to the selection. UpdateList applies it once at its
		/// index, so later items line up, and then clears it.
		/// </summary>
		internal ListChangedEventArgs updateListArgs;
		/// <summary>
		/// An edit value that is not an IList is parsed by the properties first. Items are looked
		/// up by value in the object cache, and the validator receives the value's text.
		/// </summary>
		protected override TokenEditSelectedItemCollection DoGetTokens(RepositoryItemTokenEdit properties, object editValue) {
			IList list = editValue as IList;
			if(list == null) {
				list = properties.DoParseEditValue(editValue) as IList;
				if(!properties.TryValidateEditValue(list, typeof(IList)))
					return TokenEditSelectedItemCollection.ReturnEmpty(properties);
			}
			TokenEditTokenCacheBase objectCache = properties.GetObjectCache();
			TokenEditSelectedItemCollection result = new TokenEditSelectedItemCollection(properties);
			foreach(object value in list) {
				TokenEditToken token = objectCache[value];
				if(token == null && properties.Validator.AllowValidation)
					token = properties.Validator.DoValidateCore(value.ToString(), false);
				if(token == null && !properties.IsDesignMode)
					RaiseMapperPanic(value.ToString(), editValue.ToString());
				if(token != null) result.Set(token);
			}
			return result;
		}
		protected override object UpdateEditValueCore(RepositoryItemTokenEdit properties, TokenEditSelectedItemCollection selectedItems, object editValue, out bool modified) {
			// A null edit value is replaced by a new BindingList<object>. An array cannot be
			// resized, so it is replaced by a new one; a list is updated in place and the same
			// instance is returned.
			modified = false; if(editValue == null) editValue = new System.ComponentModel.BindingList<object>();
			Array array = editValue as Array;
			if(array != null) {
				Type elementType = array.GetType().GetElementType();
				Array destArray = Array.CreateInstance(elementType, selectedItems.Count);
				modified = UpdateArray(selectedItems, array, destArray);
				return destArray;
			}
			IList list = (IList)editValue;
			modified = UpdateList(selectedItems, list);
			return list;
		}
		bool UpdateArray(TokenEditSelectedItemCollection selectedItems, Array array, Array resultArray) {
			// An array cannot be resized, so the result is a new array sized to the selection.
			// Every selected value is copied, including those beyond the old array's length.
			// The return value reports whether the contents differ.
			bool equals = array.Length == selectedItems.Count;
			// The loop runs to the longer of the two lengths. Example: old [A,B,C] and selection
			// [A,B] give result [A,B]; at index 2 the old C differs from null, so the result is
			// modified.
			for(int i = 0; i < Math.Max(array.Length, resultArray.Length); i++) {
				object val = i < selectedItems.Count ? selectedItems[i].Value : null;
				if(i >= array.Length || !object.Equals(array.GetValue(i), val)) equals = false;
				if(i < resultArray.Length) resultArray.SetValue(val, i);
			}
			return !equals;
		}
		/// <summary>
		/// BindingList notifications are turned off during the sync and replaced by a single
		/// ResetBindings when something changed. Example: list [A,B,C], selection [A,C] and an
		/// ItemDeleted change at index 1: RemoveAt(1) gives [A,C] and the loop finds no difference,
		/// but the counts differed, so the result is true.
		/// </summary>
		bool UpdateList(TokenEditSelectedItemCollection selectedItems, IList list) {
			bool equals = list.Count == selectedItems.Count;
			System.ComponentModel.BindingList<object> bndl = list as System.ComponentModel.BindingList<object>;
			if(bndl != null) bndl.RaiseListChangedEvents = false;
			if(updateListArgs != null && !equals) {
				int idx = updateListArgs.NewIndex;
				if(updateListArgs.ListChangedType == ListChangedType.ItemDeleted)
					list.RemoveAt(idx);
				if(updateListArgs.ListChangedType == ListChangedType.ItemAdded && idx >= 0 && idx < selectedItems.Count)
					list.Insert(idx, selectedItems[idx].Value);
				updateListArgs = null;
			}
			// Differing positions are overwritten and missing ones appended; the loop below trims
			// any extra tail.
			for(int i = 0; i < selectedItems.Count; i++) {
				object val = selectedItems[i].Value;
				if(i >= list.Count) {
					list.Add(val); equals = false;
					continue;
				}
				if(!object.Equals(list[i], val)) {
					list[i] = val; equals = false;
				}
			}
			while(list.Count > selectedItems.Count) {
				list.RemoveAt(selectedItems.Count); equals = false;
			}
			if(bndl != null) {
				bndl.RaiseListChangedEvents = true;
				if(!equals) bndl.ResetBindings();
			}
			return !equals;
		}
	}
	[Browsable(false)]
	[EditorBrowsable(EditorBrowsableState.Never)]
	public class TokenEditEnumEditValueMapper : TokenEditValueMapperBase {
		/// <summary>
		/// An underlying value of 0 gives an empty selection. Every token currently selected must
		/// hold an enum value. The flag value is split into single bits, highest first, and walked
		/// from the end, so 13 gives tokens for 1, 4 and 8 in that order. Outside design mode a bit
		/// with no cached token throws; in design mode it is skipped.
		/// </summary>
		protected override TokenEditSelectedItemCollection DoGetTokens(RepositoryItemTokenEdit properties, object editValue) {
			Enum val = editValue as Enum;
			if(!properties.TryValidateEditValue(val, typeof(Enum)))
				return TokenEditSelectedItemCollection.ReturnEmpty(properties);
			int valInt = EnumDisplayTextHelper.GetEnumUnderlyingValue(val);
			if(valInt.Equals(0)) return TokenEditSelectedItemCollection.ReturnEmpty(properties);
			CheckSelectedItems(properties.SelectedItems);
			TokenEditTokenCacheBase objectCache = properties.GetObjectCache();
			TokenEditSelectedItemCollection result = new TokenEditSelectedItemCollection(properties);
			List<Enum> numvals = GetEnumValues(valInt, val.GetType());
			for(int i = numvals.Count - 1; i >= 0; i--) {
				TokenEditToken token = objectCache[numvals[i]];
				if(token == null && !properties.IsDesignMode)
					RaiseMapperPanic(numvals[i].ToString(), editValue.ToString());
				if(token != null) {
					result.Set(token);
				}
			}
			return result;
		}
		/// <summary>
		/// An empty selection maps to the helper's none value for the current edit value's type, or
		/// to null when there is no edit value. A non-empty selection whose last token value counts
		/// as null is rejected.
		/// </summary>
		protected override object UpdateEditValueCore(RepositoryItemTokenEdit properties, TokenEditSelectedItemCollection col, object editValue, out bool modified) {
			modified = false;
			if(col.Count == 0) {
				if(editValue != null) {
					object noneValue = EnumDisplayTextHelper.GetNoneEnumValue(editValue.GetType());
					modified = !object.Equals(noneValue, editValue);
					return noneValue;
				}
				modified = !object.Equals(null, editValue);
				return null;
			}
			if(properties.IsNullValue(col.LastToken?.Value))
				throw new InvalidOperationException("If the EditValueType option is set to Enum, you cannot assign null to the EditValue property. Set the EditValueType property to String or List, or use a non-null value as the token value.");
			object result = GetEnumValue(properties, col);
			modified = !object.Equals(result, editValue);
			return result;
		}
		object GetEnumValue(RepositoryItemTokenEdit properties, TokenEditSelectedItemCollection col) {
			// The enum type is taken from the last token's value. A data-bound editor whose values
			// are not enums gets its type from annotation attributes instead. If that type is
			// null, the last value is not an enum, so CheckSelectedItems throws. Example: values 1
			// and 4 combine to 5.
			int value = 0; Type valType = col.LastToken.Value.GetType();
			if(properties.IsDataBound && !valType.IsEnum)
				valType = properties.GetEnumDataTypeFromAnnotationAttributes();
			if(valType == null) CheckSelectedItems(col);
			foreach(TokenEditToken token in col) {
				value |= (int)token.Value;
			}
			return Enum.ToObject(valType, value);
		}
		/// <summary>
		/// Splits a flag value into its single-bit members, highest bit first. Bit n (counting from
		/// 1) maps to 1 for n = 1 and to 2 &lt;&lt; (n - 2) otherwise, which is 2^(n-1). Example:
		/// 13 (binary 1101) gives 8, 4, 1 after the reverse. The shift is unsigned, so a negative
		/// value also reaches zero and the loop ends.
		/// </summary>
		protected List<Enum> GetEnumValues(int baseVal, Type enumType) {
			int x = baseVal; List<Enum> values = new List<Enum>();
			int deg = 1;
			while(x != 0) {
				if((x & 1) != 0) {
					if(deg == 1)
						values.Add((Enum)Enum.ToObject(enumType, deg));
					else values.Add((Enum)Enum.ToObject(enumType, 2 << (deg - 2)));
				}
				x = (int)((uint)x >> 1);
				deg++;
			}
			if(values.Count > 1) values.Reverse();
			return values;
		}
		/// <summary>
		/// Throws as soon as any token value is not an Enum.
		/// </summary>
		protected void CheckSelectedItems(TokenEditSelectedItemCollection col) {
			foreach(TokenEditToken token in col) {
				if(!typeof(Enum).IsAssignableFrom(token.Value.GetType()))
					throw new InvalidOperationException("The ValueMember property must specify a data source field of the Enum type.");
			}
		}
	}
}
