/*
 * Simulates the effect of one typed character on an editor's text and selection without touching a
 * control. The constructor takes a snapshot of the text and selection, and ProcessChar then
 * applies either a backspace or an insertion that replaces the selection. PrevText and
 * PrevSelectionLength keep the values from before the change. SearchText returns the part of the
 * text that starts at the offset given to EnsureSearchText. PrepareAutoSearchOrAutoSuggest runs
 * its pending action once with the resulting text.
 */
#nullable disable
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Controls {
    public class KeyPressHelper {
        string text, prevText;
        int selectionStart, selectionLength, maxLength, prevSelectionLength;
        char _char;
        public const char backSpaceChar = '\b';
        int? searchPrefixStart;
        bool? suppressAutoSearchCharProcessingCore;
        internal Action<string> PrepareAutoSearchOrAutoSuggestAction;
        /// <summary>
        /// Puts the caret at the end of the text with nothing selected.
        /// </summary>
        public KeyPressHelper(string text, int maxLength)
            : this(text, text.Length, 0, maxLength) {
        }
        public KeyPressHelper(string text, int selectionStart, int selectionLength, int maxLength) {
            this.text = DevExpress.XtraEditors.Repository.RepositoryItem.Normalize(text == null ? string.Empty : text);
            this.selectionStart = selectionStart;
            this.selectionLength = selectionLength;
            // A selection meant to reach the end is cut to the normalized length: raw "abc" with
            // start 0 and length 3 gives length 2 if normalization leaves two characters.
            if(this.text.Length < selectionStart + selectionLength && selectionLength == text.Length - selectionStart) {
                this.selectionLength = this.text.Length - selectionStart;
            }
            this.maxLength = maxLength;
            // CharValue starts as the last character of the raw text, or '\0' when the text is
            // empty, until ProcessChar replaces it.
            this._char = !string.IsNullOrEmpty(text) ? text[text.Length - 1] : '\0';
            this.prevText = this.text;
            this.prevSelectionLength = this.selectionLength;
        }
        public char CharValue { get { return _char; } }
        public bool IsNullInputAction {
            get {
                // True for a backspace typed into text that was already empty.
                return _char == KeyPressHelper.backSpaceChar && string.IsNullOrEmpty(prevText);
            }
        }
        public void ProcessChar(char charCode) {
            this._char = charCode;
            string newText = text;
            if(charCode == KeyPressHelper.backSpaceChar) {
                int deleteCount = 1;
                if(SelectionLength == 0) {
                    // Backspace with the caret at position 0 and no selection changes nothing,
                    // although CharValue was already updated.
                    if(selectionStart == 0) return;
                    selectionStart = Math.Max(0, SelectionStart - 1);
                    if(selectionStart > 0 && selectionStart < text.Length) {
                        var deleteChar = text[selectionStart];
                        var prevChar = text[selectionStart - 1];
                        // Keeps surrogate pairs whole: for "a😀" with the caret at 3, the start
                        // moves to 2, lands on a low surrogate after a high one, and then moves to
                        // 1 with two characters deleted, which leaves "a".
                        if(char.IsLowSurrogate(deleteChar) && char.IsHighSurrogate(prevChar)) {
                            selectionStart--;
                            deleteCount = 2;
                        }
                    }
                }
                if(SelectionStart <= text.Length) {
                    // Deletes the larger of deleteCount and the selection length, capped by the
                    // characters left: "hello" with start 1 and length 3 becomes "ho".
                    int deleteLength = Math.Max(0, Math.Min(text.Length - SelectionStart, Math.Max(deleteCount, SelectionLength)));
                    newText = text.Remove(SelectionStart, deleteLength);
                    // The selection collapses only if the text actually changed.
                    if(selectionLength != 0 && newText != text) selectionLength = 0;
                }
            }
            else if(maxLength <= 0 || text.Length - SelectionLength < maxLength) {
                string start = text.Length >= SelectionStart ? text.Substring(0, SelectionStart) : text;
                int endCount = Math.Max(0, this.text.Length - (SelectionStart + SelectionLength));
                string end = text.Substring(SelectionStart + SelectionLength, endCount);
                newText = start + this.CharValue.ToString() + end;
                if(selectionStart < text.Length && selectionLength != 0) selectionLength = 0;
                // The caret moves past the inserted character; when the length limit blocks the
                // insertion, the text and selection stay as they were.
                selectionStart++;
            }
            this.text = newText;
        }
        public string Text { get { return this.text; } }
        public string PrevText { get { return prevText; } }
        public string SearchText {
            get {
                // An unset or negative start returns the whole text, a start equal to the length
                // returns an empty string, and a start beyond the length falls back to the whole
                // text.
                int start = searchPrefixStart ?? -1;
                if(start >= 0) {
                    if(start < text.Length) return text.Substring(start);
                    if(start == text.Length) return string.Empty;
                }
                return text;
            }
        }
        internal void EnsureSearchText(int start) {
            searchPrefixStart = start;
        }
        internal void SuppressAutoSearchCharProcessing() {
            suppressAutoSearchCharProcessingCore = true;
        }
        public bool IsAutoSearchCharProcessingSuppressed { get { return suppressAutoSearchCharProcessingCore ?? false; } }
        public bool IsAllTextSelected { get { return SelectionStart == 0 && SelectionLength == text.Length; } }
        public int PrevSelectionLength { get { return prevSelectionLength; } }
        public int SelectionStart { get { return this.selectionStart; } }
        public int SelectionLength { get { return this.selectionLength; } }
        public int GetCorrectedAutoSearchSelectionStart(string currentText, char pressedChar) {
            // 8 is the backspace code; the start moves back one only if a selection existed before
            // the backspace.
            if(pressedChar != 8) return SelectionStart;
            if(PrevSelectionLength > 0)
                return Math.Max(0, SelectionStart - 1);
            return SelectionStart;
        }
        public void PrepareAutoSearchOrAutoSuggest() {
            if(PrepareAutoSearchOrAutoSuggestAction == null) return;
            PrepareAutoSearchOrAutoSuggestAction(Text);
            // The action is cleared after it runs, so each assignment fires at most once.
            PrepareAutoSearchOrAutoSuggestAction = null;
        }
    }
}
