/*
 * Provides the syntax editor's helpers. They split text into lines with start offsets, find the
 * line of an offset and normalize line breaks to CRLF. A keyword completion popup sits at a
 * caret-relative screen point and reports an accepted item through an event.
 */
namespace DevExpress.XtraEditors.SyntaxEditor {
    using DevExpress.XtraEditors.TextEditController.Utils;
    using System;
    using System.Collections.Generic;
    using System.Drawing;
    using System.Windows.Forms;

    internal class StringHelper {
        private static readonly char[] splitChars = new char[] { '\n' };
        /// <summary>
        /// Returns the last line whose StartIndex does not exceed the offset. Example: starts 0, 4
        /// and 9 with offset 5 give 1; an offset below the first start gives -1.
        /// </summary>
        public static int LineFromPos(List<Line> lines, int indexPosition) {
            for(int i = 0; i < lines.Count; i++) {
                if(indexPosition < lines[i].StartIndex)
                    return i - 1;
            }
            return lines.Count - 1;
        }

        /// <summary>
        /// Splits on '\n' only and strips '\r' from each line's text, but StartIndex counts the
        /// original characters plus the '\n', so offsets match the unmodified input. Example:
        /// "ab\r\ncd" gives "ab" at 0 and "cd" at 4, and empty input gives one empty line.
        /// </summary>
        public static List<Line> SplitToLines(string input) {
            string[] strLines = input.Split(splitChars);

            List<Line> lines = new List<Line>();
            int startIndex = 0;
            foreach(string strLine in strLines) {
                string modLine = strLine.Replace("\r", "");
                Line line = new Line() { StartIndex = startIndex, Text = modLine };
                lines.Add(line);
                startIndex += strLine.Length + 1;
            }
            return lines;
        }
    }


    internal class LineBreakConverter {
        static readonly LineBreakConverter instance = new LineBreakConverter();
        
        public static LineBreakConverter Default { get { return instance; } }

        /// <summary>
        /// True when some '\n' is not preceded by '\r'; a lone '\r' does not trigger it.
        /// </summary>
        public bool ShouldConvertToCRLF(string input) {
            if(input != null && input.Length > 0) {
                if(input[0] == '\n')
                    return true;
                if(input.Length > 1)
                    for(int i = 1; i < input.Length; i++)
                        if(input[i] == '\n' && input[i - 1] != '\r')
                            return true;
            }
            return false;
        }
        
        /// <summary>
        /// Turns every '\r', '\n' and "\r\n" into "\r\n" by skipping a '\n' that directly follows
        /// '\r'. Example: "a\rb\nc\r\n" becomes "a\r\nb\r\nc\r\n".
        /// </summary>
        public string ConvertToCRLF(string input) {
            System.Text.StringBuilder s = new System.Text.StringBuilder(128);
            char pc = '\0';
            for(int i = 0; i < input.Length; i++) {
                char c = input[i];
                if(pc == '\r' && c == '\n')
                    pc = c;
                else {
                    if(c == '\n' || c == '\r')
                        s.Append("\r\n");
                    else
                        s.Append(c);
                    pc = c;
                }
            }
            return s.ToString();
        }
    }


    internal class SyntaxEditPopupMenu : Popup.EditorPopupMenu {
        Point PopupTopLeft;
        Point PopupBottomLeft;
        public event EventHandler ListBoxItemClick;
        public SyntaxEditPopupMenu(BaseEdit ownerEdit) : base(ownerEdit) {
            this.ListBox.Appearance.Font = DevExpress.XtraEditors.Repository.RepositoryItemSyntaxEdit.defaultFont;
            this.ListBox.DisplayMember = "Keyword";
            this.ListBox.HotTrackItems = false;
        }
        protected override Popup.EditorPopupMenuListBox CreateListBox() {
            return new SyntaxEditPopupMenuListBox(this);
        }
        protected override int MaxVisibleItemCount { get { return 7; } }
        protected override void OnListBoxSelectedIndexChanged(object sender, EventArgs e) { }
        
        /// <summary>
        /// Converts the client point to screen coordinates and stores it, along with the point
        /// height pixels below it, for the top and bottom location overrides.
        /// </summary>
        public void SetPosition(Point topLeft, int height) {
            topLeft = ((Control)OwnerEdit).PointToScreen(topLeft);
            PopupTopLeft = topLeft;
            PopupBottomLeft = new Point(topLeft.X, topLeft.Y + height);
        }
        protected override Point GetPopupTopLocation() {
            return PopupTopLeft;
        }
        protected override Point GetPopupBottomLocation() {
            return PopupBottomLeft;
        }
        protected override Size CalcInitialFormMinimumSize() {
            return new Size(200, 32);
        }
        protected override Size CalcScaledFormMinimumSize() {
            return ScaleDPI.ScaleSize(CalcInitialFormMinimumSize());
        }
        protected override void ClosePopup(PopupCloseMode closeMode) {
            // The base always closes with Cancel, and ListBoxItemClick fires only when the
            // requested mode was Normal, leaving acceptance to the handler.
            base.ClosePopup(PopupCloseMode.Cancel);
            if(closeMode == PopupCloseMode.Normal) {
                if(ListBoxItemClick != null)
                    ListBoxItemClick(this, EventArgs.Empty);
            }
        }
    }
    public class SyntaxEditPopupMenuListBox : Popup.EditorPopupMenuListBox {
        public SyntaxEditPopupMenuListBox(Popup.EditorPopupForm ownerForm) : base(ownerForm) { }
        protected override bool AllowHotTrackItems { get { return false; } }
    }
}
