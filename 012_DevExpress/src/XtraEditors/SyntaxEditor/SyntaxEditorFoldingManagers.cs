/*
 * Tracks which editor lines can fold, which are collapsed and which are hidden, using one
 * LineFoldingMarker per document line. SyntaxFoldingManagerBase owns the marker list and keeps it
 * aligned with line inserts and removals. It sets visibility by walking highlight element trees
 * from each open line to its close line. The HTML and CSS managers read the highlighter's current
 * result in Update and steer caret movement over collapsed blocks, while NullFoldingManager
 * reports every line as visible. Markers exist only after Update finds a usable result; until
 * then, the queries return defaults.
 */
using System;
using System.Collections.Generic;
using System.Drawing;

namespace DevExpress.XtraEditors.SyntaxEditor {
    abstract class SyntaxFoldingManagerBase : DevExpress.Utils.Drawing.Animation.ISupportXtraAnimation, DevExpress.Utils.Drawing.Animation.IXtraAnimationListener {
        /// <summary>
        /// initialized says whether Update has prepared markers since the last Reset. lineMarkers
        /// stays null until the first preparation and becomes null again after ResetState.
        /// </summary>
        protected bool initialized = false;
        protected List<LineFoldingMarker> lineMarkers;
        private object animationId;
        public bool ButtonsVisible { get; private set; } = true;
        protected SyntaxFoldingManagerBase() {

        }
        protected SyntaxFoldingManagerBase(SyntaxEdit edit) {
            Edit = edit;
        }
        protected SyntaxEdit Edit {
            get;
        }
        /// <summary>
        /// Reset keeps the marker list, so the next EnsureInitialized reuses it together with its
        /// fold state. ResetState also discards the list, so the markers are rebuilt one per line.
        /// </summary>
        public void Reset() {
            initialized = false;
        }
        public void ResetState() {
            Reset();
            lineMarkers = null;
        }
        /// <summary>
        /// Line edits insert or remove markers at the same positions, so marker i keeps describing
        /// line i. With no list yet, they do nothing.
        /// </summary>
        public virtual void InsertLine(int index) {
            if (lineMarkers == null)
                return;
            lineMarkers.Insert(index, new LineFoldingMarker());
        }
        protected bool IsEmpty(HighlightResult result) {
            return result == null || result.IsEmpty;
        }
        /// <summary>
        /// The inserted slots get new markers, which are replaced on the next update.
        /// </summary>
        public virtual void InsertRange(int start, int count) {
            if (lineMarkers == null)
                return;
            LineFoldingMarker[] items = new LineFoldingMarker[count];
            for (int i = 0; i < count; i++)
                items[i] = new LineFoldingMarker();
            lineMarkers.InsertRange(start, items);
        }
        public virtual void RemoveRange(int start, int count) {
            if (lineMarkers == null)
                return;
            lineMarkers.RemoveRange(start, count);
        }

        /// <summary>
        /// A line without nested content can never end up collapsed, so toggling it leaves
        /// Collapsed false. After UpdateLine recomputes visibility, the caret can move to the
        /// line's content end. The selection is then cleared, and the controller is reset and its
        /// view info checked so the new fold state takes effect.
        /// </summary>
        public void SwitchLineState(int lineIndex, bool updateCaretPosition = true) {
            if (lineMarkers == null) return; 
            LineFoldingMarker marker = lineMarkers[lineIndex];
            marker.Collapsed = !marker.Collapsed && marker.HasChildren;
            UpdateLine(lineIndex);
            if (updateCaretPosition) {
                Edit.EditController.Caret.State.LineIndex = lineIndex;
                Edit.EditController.Caret.State.CharIndex = GetLineContextEnd(lineIndex);
            }
            Edit.EditController.Caret.State.ClearSelection();
            Edit.EditController.Reset();
            Edit.EditController.CheckViewInfo();
        }
        /// <summary>
        /// The lookups below treat -1, a missing list or an index past the list as having no
        /// marker, and return null, false or an empty rectangle.
        /// </summary>
        public LineFoldingMarker QueryMarker(int lineIndex) {
            if (lineIndex == -1)
                return null;
            if (lineMarkers == null) {
                return null;
            }
            if (lineIndex >= lineMarkers.Count) {
                return null;
            }
            LineFoldingMarker marker = lineMarkers[lineIndex];
            return marker;
        }
        public bool IsCollapsed(int lineIndex) {
            if (lineIndex == -1)
                return false;
            if (lineMarkers == null) {
                return false;
            }
            if (lineIndex >= lineMarkers.Count) {
                return false;
            }
            LineFoldingMarker marker = lineMarkers[lineIndex];
            return marker.Collapsed;
        }
        public Rectangle GetButtonBounds(int lineIndex) {
            if (lineIndex == -1)
                return Rectangle.Empty;
            if (lineMarkers == null) {
                return Rectangle.Empty;
            }
            if (lineIndex >= lineMarkers.Count) {
                return Rectangle.Empty;
            }
            LineFoldingMarker marker = lineMarkers[lineIndex];
            return marker.ButtonBounds;
        }
        public void SetLineButtonBounds(int lineIndex, Rectangle bounds) {
            if (lineIndex == -1)
                return;
            if (lineMarkers == null) {
                return;
            }
            lineMarkers[lineIndex].ButtonBounds = bounds;
        }
        /// <summary>
        /// Builds one fresh marker per document line only when no list exists; a list kept since
        /// Reset is reused as it is.
        /// </summary>
        protected void EnsureInitialized() {
            if (initialized)
                return;
            int linesCount = Edit.EditController.Document.LinesCount;
            if (lineMarkers == null) {
                lineMarkers = new List<LineFoldingMarker>(linesCount);
                for (int i = 0; i < linesCount; i++)
                    lineMarkers.Add(new LineFoldingMarker());
            }
            initialized = true;
        }
        /// <summary>
        /// Lazily created object that serves as the key of this manager's fade animation in
        /// XtraAnimator.
        /// </summary>
        object AnimationId {
            get {
                if (animationId == null) {
                    animationId = new object();
                }
                return animationId;
            }
        }
        /// <summary>
        /// With no running animation, this returns 0 when asked for a fade-in start and 1
        /// otherwise. Once the animation's progress reaches 1, it is ended and removed, but its
        /// last value is still returned for this call.
        /// </summary>
        public float GetButtonsOpacity(bool fadeIn = false) {
            ButtonFadeAnimationInfo info = DevExpress.Utils.Drawing.Animation.XtraAnimator.Current.Get(this, AnimationId) as ButtonFadeAnimationInfo;
            if(info == null)
                return fadeIn ? 0f : 1f;
            float result = info.GetValue();
            if(info.GetProgress() >= 1f) {
                ((DevExpress.Utils.Drawing.Animation.IXtraAnimationListener)this).OnEndAnimation(info);
                DevExpress.Utils.Drawing.Animation.XtraAnimator.Current.Animations.Remove(info);
            }
            return result;
        }
        #region ISupportXtraAnimation
        System.Windows.Forms.Control DevExpress.Utils.Drawing.Animation.ISupportXtraAnimation.OwnerControl { get => null; }

        bool DevExpress.Utils.Drawing.Animation.ISupportXtraAnimation.CanAnimate { get => true; }

        /// <summary>
        /// Each animation step repaints the editor's panel so the buttons are drawn at the new
        /// opacity. A manager created without an editor skips this.
        /// </summary>
        void DevExpress.Utils.Drawing.Animation.IXtraAnimationListener.OnAnimation(DevExpress.Utils.Drawing.Animation.BaseAnimationInfo info) {
            if (Edit == null) return;
            Edit.Invalidate(Edit.ViewInfo.PanelRectangle);
        }

        void DevExpress.Utils.Drawing.Animation.IXtraAnimationListener.OnEndAnimation(DevExpress.Utils.Drawing.Animation.BaseAnimationInfo info) {
            ButtonFadeAnimationInfo animation = info as ButtonFadeAnimationInfo;
        }
        #endregion ISupportXtraAnimation
        public void ShowButtons() {
        }
        public void HideButtons() {
        }
        void StopAnimation() {
            DevExpress.Utils.Drawing.Animation.XtraAnimator.RemoveObject(this, AnimationId);
        }
        /// <summary>
        /// The current opacity is read before the running animation is removed, so a new fade
        /// starts from where the old one stopped instead of jumping to 0 or 1.
        /// </summary>
        void RunAnimation(bool fadeIn) {
            int duration = 100;
            float oldValue = GetButtonsOpacity(fadeIn);
            float newValue = fadeIn ? 1 : 0;
            ButtonFadeAnimationInfo animation = new ButtonFadeAnimationInfo(this, AnimationId, duration, oldValue, newValue, false, fadeIn);
            StopAnimation();
            DevExpress.Utils.Drawing.Animation.XtraAnimator.Current.AddAnimation(animation);
        }
        public abstract void Update();
        public abstract void UpdateLine(int index);
        public abstract bool Enabled { get; }
        public virtual int GetLineContextEnd(int lineIndex) {
            return Edit.EditController.Document.Lines[lineIndex].Length;
        }
        public virtual int GetLastVisibleLineIndex(int linesCount) {
            return linesCount - 1;
        }
        /// <summary>
        /// Recursively marks each element's line with whether it has nested content and whether it
        /// has a parent on a real line. Under a collapsed parent, only the parent's range is
        /// applied, which hides its lines. The children are not visited, so their own state cannot
        /// show lines inside the fold.
        /// </summary>
        protected void UpdateElement(HighlightElement element, HighlightElement parent) {
            if (element.LineIndex > -1) {
                lineMarkers[element.LineIndex].HasChildren = QueryHasChildrenMarker(element);
                lineMarkers[element.LineIndex].HasParent = parent != null ? parent.LineIndex != -1 : false;
            }
            if (parent != null) {
                if (IsCollapsed(parent.LineIndex)) {
                    UpdateFromOpenToClose(parent);
                    return;
                }
                else
                    UpdateFromOpenToClose(element);
            } else
                UpdateFromOpenToClose(element);
            for (int i = 0; i < element.Children.Count; i++)
                UpdateElement(element.Children[i], element);
        }
        protected virtual bool QueryHasChildrenMarker(HighlightElement element) {
            return element.Children.Count > 0;
        }
        void UpdateFromOpenToClose(HighlightElement element) {
            if (element.LineIndex == -1) return;
            if (element.Close == null) return;
            lineMarkers[element.LineIndex].CloseLineIndex = element.Close.LineIndex;
            lineMarkers[element.Close.LineIndex].OpenLineIndex = element.LineIndex;
            for (int i = element.LineIndex + 1; i <= element.Close.LineIndex; i++) {
                lineMarkers[i].Visible = !IsCollapsed(element.LineIndex);
            }
        }
        public abstract int GetNextVisibleIndex(int lineIndex);
        public abstract int GetPreviousVisibleIndex(int lineIndex);
        /// <summary>
        /// Lines without a marker count as visible.
        /// </summary>
        public virtual bool IsLineVisible(int index) {
            if (lineMarkers == null)
                return true;
            if (index >= lineMarkers.Count)
                return true;
            return lineMarkers[index].Visible;
        }
        /// <summary>
        /// Expand buttons appear only on visible lines with nested content. While ButtonsVisible is
        /// false, a collapsed line still keeps its button.
        /// </summary>
        public virtual bool ShowExpandButton(int index) {
            if (!IsLineVisible(index))
                return false;
            if (lineMarkers == null) {
                return false;
            }
            if (index >= lineMarkers.Count) {
                return false;
            }
            LineFoldingMarker marker = lineMarkers[index];
            return marker.HasChildren && (this.ButtonsVisible || IsCollapsed(index));
        }
    }
    /// <summary>
    /// Used when folding is off: every line is visible, no buttons are shown, line edits are
    /// ignored, and navigation steps one line at a time. Default builds a new instance on each
    /// access, and that instance has no editor.
    /// </summary>
    class NullFoldingManager : SyntaxFoldingManagerBase {
        public static NullFoldingManager Default {
            get {
                return new NullFoldingManager();
            }
        }
        public override void UpdateLine(int index) {

        }

        public override bool IsLineVisible(int index) {
            return true;
        }

        public override bool ShowExpandButton(int index) {
            return false;
        }
        public override void Update() {

        }
        public override bool Enabled { get { return false; } }
        public override void InsertLine(int index) {

        }
        public override void InsertRange(int start, int count) {

        }
        public override void RemoveRange(int start, int count) {

        }
        public override int GetNextVisibleIndex(int lineIndex) {
            return lineIndex + 1;
        }
        public override int GetPreviousVisibleIndex(int lineIndex) {
            return lineIndex - 1;
        }
    }
    class HtmlFoldingManager : SyntaxFoldingManagerBase {
        HtmlHighlightResult result;
        public HtmlFoldingManager(SyntaxEdit edit) : base(edit) { }
        public override bool Enabled {
            get {
                return true;
            }
        }
        public override int GetNextVisibleIndex(int lineIndex) {
            if (result == null || result.Document == null)
                return lineIndex + 1;
            if (!lineMarkers[lineIndex].Collapsed)
                return lineIndex + 1;
            List<HtmlHighlightElement> line = result.Document[lineIndex];
            int maxIndex = lineIndex + 1;
            if (!lineMarkers[maxIndex].Visible) {
                for (int i = 0; i < line.Count; i++) {
                    if (line[i].Close != null)
                        maxIndex = Math.Max(maxIndex, line[i].Close.LineIndex + 1);
                }
            }
            return maxIndex;
        }
        /// <summary>
        /// If the previous line is hidden, this steps back to the earliest opening line among the
        /// elements on that previous line, so the caret lands on the collapsed block's first line.
        /// </summary>
        public override int GetPreviousVisibleIndex(int lineIndex) {
            if (result == null || result.Document == null)
                return lineIndex - 1;
            List<HtmlHighlightElement> prevLine = result.Document[lineIndex - 1];
            int minIndex = lineIndex - 1;
            if (!lineMarkers[minIndex].Visible) {
                for (int i = 0; i < prevLine.Count; i++) {
                    if (prevLine[i].Open != null)
                        minIndex = Math.Min(minIndex, prevLine[i].Open.LineIndex);
                }
            }
            return minIndex;
        }
        /// <summary>
        /// Returns the last highlight element's column plus its length plus one, so an element at
        /// column 4 with length 5 gives 10. Lines past the highlight document give 0, and lines
        /// without elements fall back to the line length.
        /// </summary>
        public override int GetLineContextEnd(int lineIndex) {
            if (result == null || result.Document == null)
                return base.GetLineContextEnd(lineIndex);
            if (lineIndex >= result.Document.Length)
                return 0;
            List<HtmlHighlightElement> line = result.Document[lineIndex];
            if(line.Count > 0) {
                HtmlHighlightElement element = line[line.Count - 1];
                return element.ColumnIndex + element.Length + 1;
            }
            return base.GetLineContextEnd(lineIndex);
        }

        /// <summary>
        /// The index is clamped into the highlight document so that a stale line index still maps
        /// to a line. Each element on that line is then reapplied with its own parent.
        /// </summary>
        public override void UpdateLine(int index) {
            if (result == null)
                return;
            if (result.Document == null)
                return;
            int currentIndex = Math.Max(0, Math.Min(index, result.Document.Length - 1));
            List<HtmlHighlightElement> line = result.Document[currentIndex];
            for (int i = 0; i < line.Count; i++)
                UpdateElement(line[i], line[i].Parent);
        }
        /// <summary>
        /// Walks back from the last line to the nearest visible one. With no markers, or with none
        /// visible, the last line index is returned.
        /// </summary>
        public override int GetLastVisibleLineIndex(int linesCount) {
            int result = base.GetLastVisibleLineIndex(linesCount);
            if (lineMarkers == null)
                return result;
            if (result >= lineMarkers.Count)
                return result;
            for (int i = result; i >= 0; i--) {
                if (lineMarkers[i].Visible)
                    return i;
            }
            return result;
        }
        /// <summary>
        /// A result that is not HTML, is empty or has no document drops all markers. Otherwise,
        /// markers before the first root are replaced with fresh ones so no old fold state lingers
        /// there, and each root tree is applied. When the last root ends in a close tag, every
        /// marker from that tag's line to the end is replaced as well.
        /// </summary>
        public override void Update() {
            HighlightResult result = Edit.Highlighter.Highlight;
            this.result = result as HtmlHighlightResult;
            if (IsEmpty(this.result) || this.result.Document == null) {
                ResetState();
                return;
            }
            EnsureInitialized();
            int rootsCount = this.result.Roots.Count;
            if (rootsCount > 0) {
                HtmlHighlightElement firstRootElement = this.result.Roots[0];
                int firstRootLineIndex = firstRootElement.LineIndex;
                for (int i = 0; i < firstRootLineIndex; i++) {
                    lineMarkers[i] = new LineFoldingMarker();
                }
                for (int i = 0; i < rootsCount; i++) {
                    UpdateElement(this.result.Roots[i], null);
                }
                HtmlHighlightElement lastRoot = this.result.Roots[rootsCount - 1];
                HtmlHighlightElement lastRootClose = lastRoot.Close as HtmlHighlightElement;
                if (lastRootClose != null && lastRootClose.Type == HtmlHighlightElementType.CloseTag) {
                    int startClosedTagIndex = lastRootClose.LineIndex;
                    for (int i = startClosedTagIndex; i < lineMarkers.Count; i++) {
                        lineMarkers[i] = new LineFoldingMarker();
                    }
                }
            }
        }
    }
    class CssFoldingManager : SyntaxFoldingManagerBase {
        CssHighlightResult result;
        public CssFoldingManager(SyntaxEdit edit) : base(edit) { }
        public override bool Enabled {
            get {
                return true;
            }
        }
        /// <summary>
        /// Follows the same scheme with a single Root element. After its tree is applied, if the
        /// root's last child is a Close element, the markers from that child's line to the end are
        /// replaced with fresh ones. A null Root leaves the markers as they are.
        /// </summary>
        public override void Update() {
            HighlightResult result = Edit.Highlighter.Highlight;
            this.result = result as CssHighlightResult;
            if (IsEmpty(this.result)) {
                ResetState();
                return;
            }
            EnsureInitialized();
            if (this.result.Root == null)
                return;
            UpdateElement(this.result.Root, null);
            List<HighlightElement> childs = this.result.Root.Children;
            if (childs.Count > 0) {
                HighlightElement firstElement = childs[childs.Count - 1];
                CssHighlightElement first = firstElement as CssHighlightElement;
                if (first == null)
                    return;
                if (first.Type == CssHighlightElementType.Close) {
                    int start = first.LineIndex;
                    for (int i = start; i < lineMarkers.Count; i++) {
                        lineMarkers[i] = new LineFoldingMarker();
                    }
                }
            }
        }
        /// <summary>
        /// Classes maps a line index to the rule that opens on that line, so only such lines are
        /// refreshed, with Root as their parent.
        /// </summary>
        public override void UpdateLine(int index) {
            if (result == null)
                return;
            CssHighlightElement element;
            if (result.Classes.TryGetValue(index, out element)) {
                UpdateElement(element, result.Root);
            }
        }
        public override int GetLastVisibleLineIndex(int linesCount) {
            int result = base.GetLastVisibleLineIndex(linesCount);
            if (lineMarkers == null)
                return result;
            if (result >= lineMarkers.Count)
                return result;
            for (int i = result; i >= 0; i--) {
                if (lineMarkers[i].Visible)
                    return i;
            }
            return result;
        }
        public override int GetNextVisibleIndex(int lineIndex) {
            if (result == null || result.Classes == null)
                return lineIndex + 1;
            if (lineMarkers == null)
                return lineIndex + 1;
            if (!lineMarkers[lineIndex].Collapsed)
                return lineIndex + 1;
            int max = lineIndex + 1;
            CssHighlightElement topElement;
            if (!lineMarkers[max].Visible && result.Classes.TryGetValue(lineIndex, out topElement)) {
                max = Math.Max(max, topElement.Close.LineIndex + 1);
            }
            return max;
        }
        public override int GetPreviousVisibleIndex(int lineIndex) {
            if (result == null || result.Classes == null)
                return lineIndex - 1;
            int min = lineIndex - 1;
            CssHighlightElement topElement;
            // This looks up the rule that closes on the previous line and steps to its open line.
            if (!lineMarkers[min].Visible && result.Classes.TryGetValue(lineMarkers[min].OpenLineIndex, out topElement)) {
                min = Math.Min(min, topElement.LineIndex);
            }
            return min;
        }
        /// <summary>
        /// Open elements count as foldable even when they have no child elements.
        /// </summary>
        protected override bool QueryHasChildrenMarker(HighlightElement element) {
            CssHighlightElement cssElement = (CssHighlightElement)element;
            return base.QueryHasChildrenMarker(element) || cssElement.Type == CssHighlightElementType.Open;
        }
    }
}
