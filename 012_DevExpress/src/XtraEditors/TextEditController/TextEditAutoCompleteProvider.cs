/*
 * Builds autocomplete suggestions for a text editor and shows them in a popup menu created on
 * first use. In whole-text mode, Update passes the editor text to GetStrings. GetStrings picks a
 * source from the options, either the custom string list or shell COM enumerators for file system,
 * history and recently used entries, and fills one shared buffer of at most MaxArraySize strings;
 * append modes also write the first match into the text. In single-word mode,
 * UpdateWordAutoComplete finds the word at the caret, gets matches from the owner's event or the
 * custom list, and anchors the popup at that word. The key handlers route navigation keys to the
 * popup list, and ProcessAutoCompleteValue writes the chosen item back.
 */
namespace DevExpress.XtraEditors.TextEditController
{
    using DevExpress.Skins;
    using DevExpress.XtraEditors;
    using DevExpress.XtraEditors.Popup;
    using System;
    using System.Drawing;
    using System.Windows.Forms;

    public class TextEditAutoCompleteProvider : IDisposable
    {
        private EditorPopupMenu popupForm;
        private object listISF;
        private object history;
        private object mru;
        private object customMru;
        /// <summary>
        /// Registry keys that GetCustomMRUAutoCompleteStringsCore passes to the custom MRU
        /// enumerator, one pass for each.
        /// </summary>
        private static readonly string InternetExplorerTypedUrlKey = @"Software\Microsoft\Internet Explorer\TypedURLs";
        private static readonly string ExplorerTypedPathsKey = @"Software\Microsoft\Windows\CurrentVersion\Explorer\TypedPaths";
        /// <summary>
        /// Capacity of every result buffer. When several sources fill one buffer they share this
        /// limit, and enumeration stops once it is reached.
        /// </summary>
        private static readonly int MaxArraySize = 500;
        private static readonly Guid CLSID_ACLHistory = new Guid("00BB2764-6A77-11D0-A535-00C04FD7D062");
        private static readonly Guid CLSID_ACListISF = new Guid("03C036F1-A186-11D0-824A-00AA005B4383");
        private static readonly Guid CLSID_ACLMRU = new Guid("6756A641-DE71-11D0-831B-00AA005B4383");
        private static readonly Guid CLSID_ACLCustomMRU = new Guid("6935db93-21e8-4ccc-beb9-9fe3c77a297a");
        private static readonly Guid CLSID_ACLMulti = new Guid("00BB2765-6A77-11D0-A535-00C04FD7D062");
        private const int ACLO_NONE = 0;
        private const int ACLO_CURRENTDIR = 1;
        private const int ACLO_MYCOMPUTER = 2;
        private const int ACLO_DESKTOP = 4;
        private const int ACLO_FAVORITES = 8;
        private const int ACLO_FILESYSONLY = 0x10;
        private const int ACLO_FILESYSDIRS = 0x20;
        /// <summary>
        /// Key value that OnKeyPress passes to Update when Space is pressed with Control alone.
        /// </summary>
        public static readonly int ControlSpaceKeyValue = (0x20000 | ((int)Keys.Space));
        /// <summary>
        /// Start (inclusive) and end (exclusive) of the word being completed in the caret's line.
        /// The start is -1 when no word is tracked, which also makes ProcessAutoCompleteValue use
        /// whole-text behaviour.
        /// </summary>
        private int EditingWordIndex = -1;
        private int EditingWordEndIndex = -1;

        public TextEditAutoCompleteProvider(TextEditController controller)
        {
            this.Controller = controller;
        }

        /// <summary>
        /// Creates the COM object registered under the CLSID; each lazy property below calls this
        /// once and caches the result.
        /// </summary>
        private object GetComObjectInstance(Guid guid)
        {
            return Activator.CreateInstance(Type.GetTypeFromCLSID(guid));
        }

        /// <summary>
        /// Returns null with count 0 when the custom source is missing or empty. Otherwise it
        /// returns a fresh MaxArraySize buffer whose first count entries are the non-empty items
        /// that start with text, compared ignoring case under the current culture; the remaining
        /// slots stay null.
        /// </summary>
        private string[] GetCustomAutoCompleteStrings(string text, out int count)
        {
            count = 0;
            System.Windows.Forms.AutoCompleteStringCollection autoCompleteCustomSource = this.Controller.Owner.Options.GetAutoCompleteCustomSource();
            if (autoCompleteCustomSource == null)
            {
                return null;
            }
            int num = autoCompleteCustomSource.Count;
            if (num == 0)
            {
                return null;
            }
            string[] strArray = new string[MaxArraySize];
            int length = text.Length;
            for (int i = 0; i < num; i++)
            {
                string str = autoCompleteCustomSource[i];
                if (!string.IsNullOrEmpty(str) && ((str.Length >= length) && str.StartsWith(text, true, null)))
                {
                    strArray[count++] = str;
                    if (count == MaxArraySize)
                    {
                        break;
                    }
                }
            }
            return strArray;
        }

        /// <summary>
        /// Runs the custom MRU enumerator twice, first initialised with the typed-paths key and
        /// then with the typed-URL key. Matches from both passes are appended after whatever result
        /// already holds, count keeps growing across both, and the shared cap applies.
        /// </summary>
        private void GetCustomMRUAutoCompleteStringsCore(string[] result, string text, ref int count)
        {
            int length = text.Length;
            object customMRU = this.CustomMRU;
            IACLCustomMRU imru = (IACLCustomMRU)customMRU;
            IEnumString string2 = (IEnumString)customMRU;
            string2.Reset();
            imru.Initialize(ExplorerTypedPathsKey, 0);
            this.GetAutoCompleteStringsCore(result, string2, text, length, ref count);
            imru.Initialize(InternetExplorerTypedUrlKey, 0);
            string2.Reset();
            this.GetAutoCompleteStringsCore(result, string2, text, length, ref count);
        }

        private string[] GetFileSystemAutoCompleteStrings(string text, int flags, out int count)
        {
            count = 0;
            string[] result = new string[MaxArraySize];
            this.GetFileSystemAutoCompleteStringsCore(result, text, flags, ref count);
            return result;
        }

        /// <summary>
        /// Enumerates only when the text has a backslash after its first character. The text up to
        /// and including the last such backslash is passed to Expand, and when Expand returns 0 the
        /// listing is matched against the whole text. Example: "C:\Win" expands "C:\" and keeps
        /// entries starting with "C:\Win". A text with no backslash, or with one only at index 0,
        /// adds nothing.
        /// </summary>
        private void GetFileSystemAutoCompleteStringsCore(string[] strings, string text, int flags, ref int count)
        {
            object listISF = this.ListISF;
            IEnumString string2 = (IEnumString)listISF;
            IACList2 list2 = (IACList2)listISF;
            string2.Reset();
            list2.SetOptions(flags);
            int length = text.Length;
            int num2 = -1;
            for (int i = 1; i < length; i++)
            {
                if (text[i] == '\\')
                {
                    num2 = i;
                }
            }
            if (num2 != -1)
            {
                int num4 = list2.Expand(text.Substring(0, num2 + 1));
                if (num4 == 0)
                {
                    this.GetAutoCompleteStringsCore(strings, string2, text, length, ref count);
                }
            }
        }

        /// <summary>
        /// Finds the word at the caret, made of letters, digits and '-', and shows matches for it
        /// anchored at the word's start, or hides the popup when nothing matches.
        /// </summary>
        public void UpdateWordAutoComplete(int keyCode)
        {
            bool flag = keyCode == 8;
            bool flag2 = keyCode == 0x2e;
            // Keys other than letters, digits, Ctrl+Space and the codes 8 and 0x2e close the
            // popup.
            if (!char.IsLetterOrDigit((char)keyCode) && (keyCode != ControlSpaceKeyValue) && (!flag && !flag2))
            {
                this.HidePopupForm();
            }
            else if (this.IsFormWasShown || !(flag || flag2))
            {
                var state = this.Controller.Caret.State;
               var lines = this.Controller.Document.Lines;
                int lineIndex = state.LineIndex;
                int charIndex = state.GetLeadingCharIndex();
                // A hidden popup means a new word, so its start is found again from the caret.
                if (!this.IsPopupFormVisible)
                {
                    this.EditingWordIndex = -1;
                }
                string s;
                // Scans back from the caret over letters, digits and '-'. Example: in the line
                // "set foo-bar x" with leading char index 9, the scan stops at the space at 3, so
                // the word starts at 4.
                if (this.EditingWordIndex == -1)
                {
                    if ((lineIndex < 0) || (lineIndex >= lines.Count))
                    {
                        return;
                    }
                    var lineInfo = lines[lineIndex];
                    if (charIndex > lineInfo.Length)
                    {
                        return;
                    }
                    s = lineInfo.Text;
                    while (charIndex > 0)
                    {
                        char index = s[charIndex - 1];
                        if (!char.IsLetterOrDigit(index) && (index != '-'))
                        {
                            break;
                        }
                        charIndex--;
                    }
                    this.EditingWordIndex = charIndex;
                }
                else if (charIndex < this.EditingWordIndex)
                {
                    this.HidePopupForm();
                    return;
                }
                if (this.EditingWordIndex != -1)
                {
                    if ((lineIndex < 0) || (lineIndex >= lines.Count))
                    {
                        return;
                    }
                    InputHandler.DocumentLine line = lines[lineIndex];
                    int length = line.Length;
                    s = line.Text;
                    // Scans forward from the start to the word's end, so text right of the caret
                    // is included. In the example above the end is 11 and the word is "foo-bar".
                    charIndex = this.EditingWordIndex;
                    while (charIndex < length)
                    {
                        char chAt = s[charIndex];
                        if (!char.IsLetterOrDigit(chAt) && (chAt != '-'))
                        {
                            break;
                        }
                        charIndex++;
                    }
                    this.EditingWordEndIndex = charIndex;
                    string text = s.Substring(this.EditingWordIndex, this.EditingWordEndIndex - this.EditingWordIndex);
                    int count = 0;
                    string[] wordCustomAutoCompleteStrings = this.GetWordCustomAutoCompleteStrings(text, s, out count);
                    if (count == 0)
                    {
                        this.HidePopupForm();
                    }
                    else
                    {
                        this.PopupForm.SetItems(wordCustomAutoCompleteStrings, count);
                        // Anchors the popup with a zero-width rectangle at the word's first
                        // character, as tall as the line, measured with the view's string format.
                        using (StringFormat format = new StringFormat())
                        {
                            this.Controller.ViewInfo.ConfigureStringFormat(format);
                            Point position = this.Controller.TextProvider.GetCPByChar(line, format, this.EditingWordIndex, false);
                            this.PopupForm.TextBounds = new Rectangle?(new Rectangle(position.X, position.Y, 0, line.Size.Height));
                        }
                        this.IsFormWasShown = true;
                        this.ShowPopupForm();
                    }
                }
            }
        }

        /// <summary>
        /// Returns a MaxArraySize buffer holding the sorted history matches for text.
        /// </summary>
        private string[] GetHistoryAutoCompleteStrings(string text, out int count)
        {
            count = 0;
            string[] result = new string[MaxArraySize];
            this.GetHistoryAutoCompleteStringsCore(result, text, ref count);
            return result;
        }

        /// <summary>
        /// Skipped when the text holds a backslash past its first character, since history entries
        /// are not paths. A second pass matches "/"+text and turns hits into path form: leading
        /// char removed, '/' to '\' and "%20" to a space. Matches are appended after any entries
        /// already in result.
        /// </summary>
        private void GetHistoryAutoCompleteStringsCore(string[] result, string text, ref int count)
        {
            if (text.IndexOf('\\') <= 0)
            {
                object history = this.History;
                IEnumString string2 = (IEnumString)history;
                string2.Reset();
                int textLength = text.Length;
                this.GetAutoCompleteStringsCore(result, string2, text, textLength, ref count);
                if ((textLength > 0) && (text[0] != '/'))
                {
                    text = text.Insert(0, "/");
                    string2.Reset();
                    int num2 = count;
                    this.GetAutoCompleteStringsCore(result, string2, text, textLength + 1, ref count);
                    for (int i = num2; i < count; i++)
                    {
                        string str = result[i];
                        result[i] = str.Substring(1).Replace('/', '\\').Replace("%20", " ");
                    }
                }
                // The sort covers entries 0 to count, so entries appended earlier by other
                // sources, as in GetAllUrlAutoCompleteStrings, are sorted together with the
                // history ones.
                Array.Sort<string>(result, 0, count);
            }
        }

        /// <summary>
        /// Pulls one string at a time from an enumerator the caller has already reset or set up,
        /// until Next returns non-zero or the shared cap is reached. Entries shorter than
        /// textLength, or not starting with text when case is ignored, are skipped. Hits are
        /// written from index count onward, so successive calls build up one buffer.
        /// </summary>
        private void GetAutoCompleteStringsCore(string[] result, IEnumString enumString, string text, int textLength, ref int count)
        {
            string[] rgelt = new string[1];
            long num = 1L;
            while ((count < MaxArraySize) && (enumString.Next(1, rgelt, ref num) == 0))
            {
                string str = rgelt[0];
                if (str.Length < textLength)
                {
                    continue;
                }
                if (!str.StartsWith(text, true, null))
                {
                    continue;
                }
                result[count++] = str;
                if (count == MaxArraySize)
                {
                    break;
                }
            }
        }

        /// <summary>
        /// Puts MRU matches first, then both custom MRU passes, all in one buffer.
        /// </summary>
        private string[] GetMRUAutoCompleteStrings(string text, out int count)
        {
            count = 0;
            object mru = this.MRU;
            IEnumString string2 = (IEnumString)mru;
            string2.Reset();
            int textLength = text.Length;
            string[] strArray = new string[MaxArraySize];
            this.GetAutoCompleteStringsCore(strArray, string2, text, textLength, ref count);
            this.GetCustomMRUAutoCompleteStringsCore(strArray, text, ref count);
            return strArray;
        }

        /// <summary>
        /// Puts MRU and custom MRU entries first, then history matches. The history step sorts the
        /// combined set unless text holds a backslash past its first character.
        /// </summary>
        private string[] GetAllUrlAutoCompleteStrings(string text, out int count)
        {
            string[] mruAutoCompleteStrings = this.GetMRUAutoCompleteStrings(text, out count);
            this.GetHistoryAutoCompleteStringsCore(mruAutoCompleteStrings, text, ref count);
            return mruAutoCompleteStrings;
        }

        /// <summary>
        /// Adds file-system entries, with flags 0, after the URL sources. They are appended after
        /// the history sort, so they are not sorted in.
        /// </summary>
        private string[] GetAllSourcesAutoCompleteStrings(string text, out int count)
        {
            string[] urlAutoCompleteStrings = this.GetAllUrlAutoCompleteStrings(text, out count);
            this.GetFileSystemAutoCompleteStringsCore(urlAutoCompleteStrings, text, 0, ref count);
            return urlAutoCompleteStrings;
        }

        /// <summary>
        /// Empty text yields null with count 0. Any non-null result is a MaxArraySize buffer in
        /// which only the first count entries are valid, and the CustomSource case can also return
        /// null.
        /// </summary>
        public string[] GetStrings(string text, out int count)
        {
            if (text.Length == 0)
            {
                count = 0;
                return null;
            }
            switch (this.Options.AutoCompleteSource)
            {
                case System.Windows.Forms.AutoCompleteSource.FileSystemDirectories:
                    // 0x20 is the value of ACLO_FILESYSDIRS.
                    return this.GetFileSystemAutoCompleteStrings(text, 0x20, out count);

                case System.Windows.Forms.AutoCompleteSource.HistoryList:
                    return this.GetHistoryAutoCompleteStrings(text, out count);

                case System.Windows.Forms.AutoCompleteSource.RecentlyUsedList:
                    return this.GetMRUAutoCompleteStrings(text, out count);

                case System.Windows.Forms.AutoCompleteSource.AllUrl:
                    return this.GetAllUrlAutoCompleteStrings(text, out count);

                case System.Windows.Forms.AutoCompleteSource.AllSystemSources:
                    return this.GetAllSourcesAutoCompleteStrings(text, out count);

                case System.Windows.Forms.AutoCompleteSource.CustomSource:
                    return this.GetCustomAutoCompleteStrings(text, out count);
            }
            // Any other source, including FileSystem, uses the file-system enumerator with flags
            // 0.
            return this.GetFileSystemAutoCompleteStrings(text, 0, out count);
        }

        /// <summary>
        /// Raises the owner's customize event with the caret's line and char index, the line text
        /// and the word. A CustomSource from the handler is used as is, with count set to its full
        /// length; without one, the configured custom list is used. When the handler sets Handled
        /// the array is returned unfiltered. Otherwise a new array of the old count holds the
        /// case-insensitive prefix matches packed at the front, and count becomes their number.
        /// </summary>
        public string[] GetWordCustomAutoCompleteStrings(string text, string lineText, out int count)
        {
            Caret.CaretState state = this.Controller.Caret.State;
            TextEditCustomizeAutoCompleteSourceEventArgs e = new TextEditCustomizeAutoCompleteSourceEventArgs(state.LineIndex, state.CharIndex, lineText, text);
            this.Controller.Owner.RaiseCustomizeAutoCompleteSource(e);
            string[] customSource = e.CustomSource;
            if (customSource == null)
            {
                customSource = this.GetCustomAutoCompleteStrings(text, out count);
            }
            else
            {
                count = customSource.Length;
            }
            if (e.Handled)
            {
                return customSource;
            }
            string[] strArray2 = new string[count];
            int num = 0;
            for (int i = 0; i < count; i++)
            {
                if (customSource[i].StartsWith(text, true, null))
                {
                    strArray2[num] = customSource[i];
                    num++;
                }
            }
            count = num;
            return strArray2;
        }

        /// <summary>
        /// Does nothing when the source or the mode is None. Single-word mode goes to
        /// UpdateWordAutoComplete with keyCode; every other mode matches the whole editor text.
        /// </summary>
        public void Update(bool allowAppend, int keyCode)
        {
            TextEditAutoCompleteMode autoCompleteMode = this.Options.AutoCompleteMode;
            if ((this.Options.AutoCompleteSource != System.Windows.Forms.AutoCompleteSource.None) && (autoCompleteMode != TextEditAutoCompleteMode.None))
            {
                if (this.Options.AutoCompleteMode == TextEditAutoCompleteMode.SuggestSingleWord)
                {
                    this.UpdateWordAutoComplete(keyCode);
                }
                else
                {
                    int num;
                    string text = this.Controller.Text;
                    string[] result = this.GetStrings(text, out num);
                    if (allowAppend && (num > 0))
                    {
                        // A count above 0 means GetStrings saw non-empty text, so a last character
                        // exists. In Append and SuggestAppend the first match replaces the text
                        // and its extra tail is selected: "doc" with first match "Documents" sets
                        // "Documents" and selects 6 characters from index 3. This is skipped right
                        // after '\' or '/'.
                        if ((autoCompleteMode == TextEditAutoCompleteMode.Append) || (autoCompleteMode == TextEditAutoCompleteMode.SuggestAppend))
                        {
                            string s = result[0];
                            int length = text.Length;
                            char ch = text[length - 1];
                            if ((ch != '\\') && (ch != '/'))
                            {
                                this.Controller.Document.SetText(s, true, true);
                                int num4 = s.Length;
                                this.Controller.Select(length, num4 - length, false);
                            }
                        }
                    }
                    // Every mode except Append shows the list anchored to the whole editor
                    // rectangle, or hides it when nothing matched.
                    if (autoCompleteMode != TextEditAutoCompleteMode.Append)
                    {
                        if (num == 0)
                        {
                            this.HidePopupForm();
                        }
                        else
                        {
                            this.PopupForm.SetItems(result, num);
                            this.PopupForm.TextBounds = new Rectangle?(new Rectangle(Point.Empty, this.Controller.Owner.Instance.Size));
                            this.ShowPopupForm();
                        }
                    }
                }
            }
        }

        public virtual bool OnKeyUp(KeyEventArgs e)
        {
            return this.IsNeededKey(e.KeyCode);
        }

        /// <summary>
        /// Takes only navigation keys while the popup is visible. These go to the popup's list box
        /// and their KeyValue is remembered for OnKeyPress; any other key resets that value to -1.
        /// </summary>
        public virtual bool OnKeyDown(KeyEventArgs e)
        {
            if (!this.IsNeededKey(e.KeyCode))
            {
                this.KeyInProcess = -1;
                return false;
            }
            this.KeyInProcess = e.KeyValue;
            this.PopupForm.ListBox.ProcessKeyDown(e);
            return true;
        }


        /// <summary>
        /// Ctrl+Space starts a non-appending Update and returns true. A plain space closes a
        /// visible single-word popup and returns false, and Tab closes a visible popup and returns
        /// true. Otherwise it returns true only for the character matching the key routed to the
        /// list in OnKeyDown.
        /// </summary>
        public bool OnKeyPress(KeyPressEventArgs e)
        {
            if (e.KeyChar == ' ')
            {
                Keys modifierKeys = System.Windows.Forms.Control.ModifierKeys;
                if (modifierKeys == Keys.Control)
                {
                    this.Update(false, ControlSpaceKeyValue);
                    return true;
                }
                if ((modifierKeys == Keys.None) && (this.IsPopupFormVisible && (this.Options.AutoCompleteMode == TextEditAutoCompleteMode.SuggestSingleWord)))
                {
                    this.PopupForm.ClosePopup();
                    return false;
                }
            }
            if ((e.KeyChar == '\t') && ((this.popupForm != null) && this.popupForm.Visible))
            {
                this.popupForm.ClosePopup();
                return true;
            }
            return (e.KeyChar == this.KeyInProcess);
        }

        /// <summary>
        /// Closes the popup at once unless focus moved into the popup itself.
        /// </summary>
        protected internal void OnControlLostFocus()
        {
            if (this.IsPopupFormVisible && !this.PopupForm.ContainsFocus)
            {
                this.PopupForm.ClosePopupCore(PopupCloseMode.Immediate);
            }
        }


        public void OnPopupClosed()
        {
            this.IsFormWasShown = false;
            this.EditingWordIndex = -1;
        }

        /// <summary>
        /// Without a tracked word, the value becomes the editor's EditValue, and on closing all
        /// text is selected and scrolled into view. With a tracked word only the closing call acts:
        /// the span from EditingWordIndex to EditingWordEndIndex in the caret's line is replaced by
        /// the value's text, the caret is placed relative to the word start, and the change is
        /// announced. A non-closing call in word mode returns before clearing the tracked word.
        /// </summary>
        public void ProcessAutoCompleteValue(object value, bool isPopupClosing)
        {
            if (this.EditingWordIndex == -1)
            {
                this.Controller.Owner.Instance.EditValue = value;
                if (isPopupClosing)
                {
                    this.Controller.Select(0, this.Controller.Owner.Instance.Text.Length, false);
                    this.Controller.ScrollToCaret();
                }
            }
            else if (isPopupClosing)
            {
                // Puts the value's text into a separate document, which Insert places at the word
                // start once the old word is removed.
                var document = new InputHandler.Document(this.Controller);
                string s = value.ToString();
                document.SetText(s, true, true);
                int lineIndex = this.Controller.Caret.State.LineIndex;
                this.Controller.Document.RemoveString(lineIndex, this.EditingWordIndex, lineIndex, this.EditingWordEndIndex, true);
                this.Controller.Document.Insert(lineIndex, this.EditingWordIndex, document);
                this.Controller.Caret.State.SetCharIndex((this.EditingWordIndex + s.Length) - 1, true);
                this.Controller.OnDocumentTextChanged();
            }
            else
            {
                return;
            }
            this.EditingWordIndex = -1;
        }

        protected internal void ClosePopupForm()
        {
            if (this.IsPopupFormVisible)
            {
                this.PopupForm.ClosePopupCore(PopupCloseMode.Immediate);
            }
        }

        /// <summary>
        /// In single-word mode, hides the popup when the caret leaves the word, where one position
        /// past the end still counts as inside. Example: for a word from 4 to 11 the popup stays
        /// open at caret 12 and closes at 13 or 3.
        /// </summary>
        internal void OnCaretMoved(int newIndex)
        {
            if (this.Options.AutoCompleteMode == TextEditAutoCompleteMode.SuggestSingleWord)
            {
                if ((this.EditingWordIndex != -1) || (this.EditingWordEndIndex != -1))
                {
                    if ((newIndex < this.EditingWordIndex) || (newIndex > (this.EditingWordEndIndex + 1)))
                    {
                        this.HidePopupForm();
                    }
                }
            }
        }

        public void Dispose()
        {
            if (this.popupForm != null)
            {
                this.popupForm.Dispose();
                this.popupForm = null;
            }
        }

        /// <summary>
        /// Checks the field so that hiding never creates the popup; the tracked word is cleared
        /// even when there is no popup.
        /// </summary>
        private void HidePopupForm()
        {
            if (this.popupForm != null)
            {
                this.PopupForm.HidePopupForm();
            }
            this.EditingWordIndex = -1;
        }

        /// <summary>
        /// True only while the popup is visible, for Up, Down, Enter, Next (PageDown), Prior
        /// (PageUp) and Escape.
        /// </summary>
        protected internal bool IsNeededKey(Keys keyCode)
        {
            return (((this.popupForm != null) && this.popupForm.Visible) && (((((keyCode == Keys.Down) || (keyCode == Keys.Up)) || (keyCode == Keys.Enter)) || (keyCode == Keys.Next)) || ((keyCode == Keys.Prior) || (keyCode == Keys.Escape))));
        }


        protected internal void ShowPopupForm()
        {
            this.PopupForm.AutoWidth = this.Controller.Owner.Options.AutoCompleteMode == TextEditAutoCompleteMode.SuggestSingleWord;
            this.PopupForm.ShowPopupForm();
        }

        /// <summary>
        /// The COM enumerators are created on first use and then reused, and each caller resets or
        /// reinitialises them before enumerating.
        /// </summary>
        private object ListISF
        {
            get
            {
                if (this.listISF == null)
                {
                    this.listISF = this.GetComObjectInstance(CLSID_ACListISF);
                }
                return this.listISF;
            }
        }

        private object History
        {
            get
            {
                if (this.history == null)
                {
                    this.history = this.GetComObjectInstance(CLSID_ACLHistory);
                }
                return this.history;
            }
        }

        private object MRU
        {
            get
            {
                if (this.mru == null)
                {
                    this.mru = this.GetComObjectInstance(CLSID_ACLMRU);
                }
                return this.mru;
            }
        }

        private object CustomMRU
        {
            get
            {
                if (this.customMru == null)
                {
                    this.customMru = this.GetComObjectInstance(CLSID_ACLCustomMRU);
                }
                return this.customMru;
            }
        }

        private TextEditController Controller { get; set; }

        private DevExpress.XtraEditors.TextEditAdvancedModeOptions Options
        {
            get
            {
                return this.Controller.Owner.Options;
            }
        }

        /// <summary>
        /// The popup is created on first use for the owner's editor instance. Dispose disposes it
        /// and clears the field, so a later access creates a new one.
        /// </summary>
        internal EditorPopupMenu PopupForm
        {
            get
            {
                if (this.popupForm == null)
                {
                    this.popupForm = new EditorPopupMenu(this.Controller.Owner.Instance);
                }
                return this.popupForm;
            }
        }

        /// <summary>
        /// Reads the field directly so that checking visibility does not create the popup.
        /// </summary>
        private bool IsPopupFormVisible
        {
            get
            {
                return ((this.popupForm != null) && this.popupForm.Visible);
            }
        }

        /// <summary>
        /// Key value of the last key routed to the popup in OnKeyDown, or -1.
        /// </summary>
        private int KeyInProcess { get; set; }

        /// <summary>
        /// Set when the single-word popup is shown and cleared in OnPopupClosed.
        /// </summary>
        private bool IsFormWasShown { get; set; }
    }
}
