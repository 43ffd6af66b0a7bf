/*
 * Provides the syntax editor's folding-aware text rendering hooks and its highlighting pipeline.
 * The Uniscribe and DirectX text providers ask the folding manager which lines are visible. Their
 * shared layout calculator stores a fold-button rectangle for each visible line whose marker has
 * children. SyntaxHighlighterBase runs a derived class's Process, either as a task or inline,
 * stores the HighlightResult and refreshes folding; on the async path it then raises Updated, at
 * once the first time and through a short timer after that. AddCapture splits a colored range into
 * per-line Capture pieces, and SetErrors turns global error offsets into per-line ranges that
 * HighlightErrors paints.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Linq;
using System.Threading;
using System.Windows.Forms;
using DevExpress.LookAndFeel;
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Drawing.Animation;
using DevExpress.Utils.Html;
using DevExpress.XtraEditors.TextEditController;
using DevExpress.XtraEditors.TextEditController.Caret;
using DevExpress.XtraEditors.TextEditController.InputHandler;
using DevExpress.XtraEditors.TextEditController.Rendering;
using DevExpress.XtraEditors.TextEditController.Rendering.DirectX;
using DevExpress.XtraEditors.TextEditController.Rendering.Uniscribe;
using DevExpress.XtraEditors.ViewInfo;

namespace DevExpress.XtraEditors.SyntaxEditor {
	/// <summary>
	/// Progress comes from this object's own stopwatch, not from frame counts; the stopwatch starts
	/// in the constructor and stops on the final frame or on Dispose.
	/// </summary>
	class ButtonFadeAnimationInfo : FloatAnimationInfo {
		SplineAnimationHelper helper;
		Stopwatch sw = new Stopwatch();
		public ButtonFadeAnimationInfo(ISupportXtraAnimation obj, object animationId, int ms,
			float start, float end, bool useSpline, bool fadeIn) : base(obj, animationId, ms, start, end, useSpline) {
			sw.Start();
			FadeIn = fadeIn;
			if(!useSpline) return;
			// The spline helper is only created when useSpline is true; GetValue calls it whenever
			// UseSpline is set.
			helper = new SplineAnimationHelper();
			helper.Init(0, 1, 1);
		}
		public bool FadeIn { get; }
		/// <summary>
		/// Interpolates linearly from Start to End by progress, after the spline reshapes progress
		/// if one is used; for example Start 0, End 10 and progress 0.5 without a spline give 5.
		/// </summary>
		public float GetValue() {
			float progress = GetProgress();
			if(UseSpline)
				progress = (float)helper.CalcSpline(progress);
			return Start + (End - Start) * progress;
		}
		public float GetProgress() {
			// Milliseconds times 10000 gives 100 ns ticks, the unit DelayTicks and AnimationLength
			// are treated as here; for example 300 ms is 3,000,000 ticks, and with DelayTicks
			// 1,000,000 and AnimationLength 4,000,000 the progress is 0.5.
			float elapsedTicks = sw.ElapsedMilliseconds * 10000f;
			// Before the delay has passed, progress stays at 0. After that the elapsed time minus
			// the delay is used.
			float delay = elapsedTicks < DelayTicks ? 0 : elapsedTicks - DelayTicks;
			// Clamping to 1 keeps the final value once the time passes the end of the animation.
			return Math.Min(1, delay / AnimationLength);
		}
		protected override void FrameStepCore(float k) {
			base.FrameStepCore(k);
			if(IsFinalFrame) sw.Stop();
		}
		public override void Dispose() {
			base.Dispose();
			sw.Stop();
		}
	}
	/// <summary>
	/// The owner must be a SyntaxEditController; with any other owner the cast yields null and
	/// FoldingManager cannot be read.
	/// </summary>
	class UniscribeSyntaxEditTextProvider : UniscribeTextProvider {
		SyntaxEditController controller;
		SyntaxFoldingManagerBase FoldingManager { get { return controller.SyntaxEdit.FoldingManager; } }
		public UniscribeSyntaxEditTextProvider(ITextEditPropertiesProvider owner) : base(owner) {
			controller = owner as SyntaxEditController;
		}
		protected override DocumentLayoutCalculator CreateDocumentLayoutCalculator() {
			return new SyntaxEditDocumentLayoutCalculator(this);
		}
		/// <summary>
		/// Empty override, so no extra per-line decoration is drawn by this provider.
		/// </summary>
		protected override void DrawLineAdditions(GraphicsCache cache, DocumentLine line, int index, Rectangle rect) {
		}
		/// <summary>
		/// Lines hidden by a collapsed fold are reported as invisible by their line index.
		/// </summary>
		protected override bool IsLineVisible(DocumentLine line, int index) {
			return FoldingManager.IsLineVisible(index);
		}
	}
	class DirectXSyntaxEditTextProvider : DirectXTextProvider {
		SyntaxEditController controller;
		SyntaxFoldingManagerBase FoldingManager { get { return controller.SyntaxEdit.FoldingManager; } }
		public DirectXSyntaxEditTextProvider(ITextEditPropertiesProvider owner) : base(owner) {
			controller = owner as SyntaxEditController;
		}
		protected override DocumentLayoutCalculator CreateDocumentLayoutCalculator() {
			return new SyntaxEditDocumentLayoutCalculator(this);
		}
		protected override void DrawLineAdditions(GraphicsCache cache, DocumentLine line, int index, Rectangle rect) {
		}
		protected override bool IsLineVisible(DocumentLine line, int index) {
			return FoldingManager.IsLineVisible(index);
		}
	}
	/// <summary>
	/// The constructor accepts a UniscribeTextProvider, and both providers in this file pass
	/// themselves to it.
	/// </summary>
	class SyntaxEditDocumentLayoutCalculator : DocumentLayoutCalculator {
		public SyntaxEditDocumentLayoutCalculator(UniscribeTextProvider provider) : base(provider) { }
		public override void UpdateLineBounds(GraphicsCache cache, DocumentLine line, int index, int top, int textAreaWidth, int maxWidth) {
			var controller = (SyntaxEditController)Provider.Owner;
			SyntaxEdit edit = controller.SyntaxEdit;
			// A folded line gets no bounds and no fold button; it is only marked dirty.
			if(!edit.FoldingManager.IsLineVisible(index)) {
				line.SetDirty();
				return;
			}
			base.UpdateLineBounds(cache, line, index, top, textAreaWidth, maxWidth);
			CalculateButtonBounds(line, index, edit);
		}
		/// <summary>
		/// Only lines whose marker has children get a button. It spans the buttons panel column
		/// horizontally and the line's top and height vertically; line.Top has no scroll offset,
		/// and the painter adds ScrollPosition.Y when drawing.
		/// </summary>
		void CalculateButtonBounds(DocumentLine line, int lineIndex, SyntaxEdit owner) {
			LineFoldingMarker marker = owner.FoldingManager.QueryMarker(lineIndex);
			if(marker == null) return;
			if(!marker.HasChildren) return;
			Rectangle panelRect = owner.ViewInfo.PanelButtonsRectangle;
			int lineTop = line.Top;
			int x = panelRect.X;
			Rectangle result = new Rectangle(x, lineTop, panelRect.Width, line.Size.Height);
			owner.FoldingManager.SetLineButtonBounds(lineIndex, result);
		}
	}
	public abstract class SyntaxHighlighterBase : IDisposable {
		/// <summary>
		/// Stays true until the first async result arrives, so the first result raises Updated
		/// without waiting for the timer.
		/// </summary>
		bool firstHighlight;
		System.Windows.Forms.Timer delayTimer;
		CancellationTokenSource cts;
		public event EventHandler Updated;
		public bool IsAsync { get; set; } = true;
		protected SyntaxEdit OwnerEdit { get; }
		public SyntaxHighlighterBase(SyntaxEdit owner) {
			OwnerEdit = owner;
			delayTimer = new System.Windows.Forms.Timer();
			delayTimer.Tick += DelayTimer_Tick;
			// Every later async result restarts this 10 ms timer, so results that come in quick
			// succession raise Updated only once.
			delayTimer.Interval = 10;
			firstHighlight = true;
		}
		protected bool IsCancelled(CancellationToken token) {
			return token.IsCancellationRequested;
		}
		protected Color GetSkinColor(string name, Color defaultColor) {
			SkinElement skElement = OwnerEdit.EditController.ElementsLookAndFeel.GetBackgroundSkinElement(OwnerEdit.LookAndFeel);
			if(skElement == null) return defaultColor;
			Color fontColor = skElement.Properties.GetColor(name, defaultColor);
			return fontColor;
		}
		private void DelayTimer_Tick(object sender, EventArgs e) {
			delayTimer.Stop();
			Updated?.Invoke(this, EventArgs.Empty);
		}
		public void StartUpdate(string text, System.Threading.Tasks.TaskScheduler uiScheduler) {
			// The previous result is kept only when one existed, so consecutive restarts do not
			// overwrite HighlightPrev with null.
			if(Highlight != null) HighlightPrev = Highlight;
			Highlight = null;
			HighlightTask = null;
			OwnerEdit.FoldingManager.Reset();
			if(cts != null) {
				// Cancelling the old token also cancels its continuation, which was registered
				// with that token, so a stale result cannot replace the new one; stopping the
				// timer drops a pending Updated.
				cts.Cancel();
				cts.Dispose();
				delayTimer.Stop();
			}
			cts = new CancellationTokenSource();
			var inp = new HighlightTaskInput(text, cts.Token);
			// Process runs as a task and AfterProcess runs on uiScheduler. The synchronous path
			// calls the HighlightResult overload directly, which stores the result but never
			// raises Updated or starts the timer.
			if(IsAsync) {
				HighlightTask = System.Threading.Tasks.Task.Factory
				 .StartNew<HighlightResult>(Process, inp, cts.Token)
				.ContinueWith(AfterProcess, cts.Token, System.Threading.Tasks.TaskContinuationOptions.None, uiScheduler);
			} else AfterProcess(Process(inp));
		}
		void AfterProcess(System.Threading.Tasks.Task<HighlightResult> task) {
			// Nothing is applied if the editor is being disposed, if the task faulted or was
			// cancelled, or if Process returned null.
			if(OwnerEdit.Disposing || OwnerEdit.IsDisposed) return;
			if(task.Status != System.Threading.Tasks.TaskStatus.RanToCompletion) return;
			if(task.Result == null) return;
			AfterProcess(task.Result);
			if(firstHighlight) {
				firstHighlight = false;
				DelayTimer_Tick(this, EventArgs.Empty);

			} else {
				delayTimer.Stop();
				delayTimer.Start();
			}
		}
		/// <summary>
		/// Both the async and the synchronous path end here: the result becomes current and folding
		/// is recomputed.
		/// </summary>
		void AfterProcess(HighlightResult highlight) {
			Highlight = highlight;
			OwnerEdit.FoldingManager.Update();
		}
		public System.Threading.Tasks.Task HighlightTask { get; protected set; }
		/// <summary>
		/// The input is the HighlightTaskInput built in StartUpdate, typed as object to fit
		/// StartNew; the derived class can check its Token with IsCancelled.
		/// </summary>
		public abstract HighlightResult Process(object input);
		public HighlightResult Highlight { get; protected set; }
		public HighlightResult HighlightPrev { get; protected set; }
		public abstract void UpdateColors(UserLookAndFeel laf);
		public virtual void Dispose() {
			if(delayTimer != null)
				delayTimer.Dispose();
			if(cts != null) {
				cts.Dispose();
			}
		}
		/// <summary>
		/// Virtual so that derived highlighters can return a Capture subclass carrying extra state.
		/// </summary>
		protected virtual Capture CreateCapture(HighlightResult result, int line, int lineLength,
			int index, int length, Color foreColor, Color backColor) {
			return new Capture(line, lineLength, index, length) {
				ForeColor = foreColor,
				BackColor = backColor
			};
		}
		/// <summary>
		/// text is the whole document and index is a global offset. The range is cut into one piece
		/// per line: the start line from index to its line end, whole middle lines, and the end
		/// line from its start to index + length. For example, with lines "abc" at 0 and "de" at 4,
		/// index 1 and length 5 give "bc" and "de". The last piece is returned.
		/// </summary>
		protected Capture AddCapture(HighlightResult result, string text, int index, int length, Color foreColor, Color backColor, object tag = null) {
			var startCaptureLine = GetCaptureLineFromPosition(result, index);
			var endCaptureLine = GetCaptureLineFromPosition(result, Math.Max(0, index + length - 1));
			var captureLine = GetCaptureLineFromPosition(result, index);
			int pos = index - captureLine.StartIndex;
			var capture = CreateCapture(result, captureLine.LineIndex, captureLine.Text.Length, pos, Math.Min(length, captureLine.Text.Length - pos), foreColor, backColor);
			capture.Tag = tag;
			capture.Position = index;
			int l = Math.Min(length, captureLine.Text.Length - pos);
			capture.Text = text.Substring(index, l);
			// LastCapture always holds the piece added most recently, which for a range over
			// several lines is the piece on its last line.
			result.LastCapture = capture;
			captureLine.Captures.Add(capture);
			for(int i = startCaptureLine.LineIndex + 1; i < endCaptureLine.LineIndex; i++) {
				captureLine = GetCaptureLineFromIndex(result, i);
				l = captureLine.Text.Length;
				capture = CreateCapture(result, captureLine.LineIndex, captureLine.Text.Length, 0, l, foreColor, backColor);
				capture.Tag = tag;
				capture.Position = captureLine.StartIndex;
				capture.Text = text.Substring(captureLine.StartIndex, l);
				result.LastCapture = capture;
				captureLine.Captures.Add(capture);
			}
			if(endCaptureLine.LineIndex > startCaptureLine.LineIndex) {
				captureLine = endCaptureLine;
				l = (index + length - captureLine.StartIndex);
				capture = CreateCapture(result, captureLine.LineIndex, captureLine.Text.Length, 0, l, foreColor, backColor);
				capture.Tag = tag;
				capture.Position = captureLine.StartIndex;
				capture.Text = text.Substring(captureLine.StartIndex, l);
				result.LastCapture = capture;
				captureLine.Captures.Add(capture);
			}
			return result.LastCapture;
		}
		protected CaptureLine GetCaptureLineFromPosition(HighlightResult result, int index) {
			// Maps a global offset to a line number by searching result.Lines.
			int currLine = StringHelper.LineFromPos(result.Lines, index);
			return GetCaptureLineFromIndex(result, currLine);
		}
		/// <summary>
		/// Each line's CaptureLine is created on first use and cached in result.Captures, so every
		/// capture on one line goes into the same list.
		/// </summary>
		CaptureLine GetCaptureLineFromIndex(HighlightResult result, int lineIndex) {
			CaptureLine cl;
			if(result.Captures.TryGetValue(lineIndex, out cl)) return cl;
			Line line = result.Lines[lineIndex];
			cl = new CaptureLine(line.Text, lineIndex, line.StartIndex);
			result.Captures.Add(lineIndex, cl);
			return cl;
		}
		internal virtual void HighlightCursor(TextEditCustomHighlightTextEventArgs e, CaretState caretState) {
		}
		internal virtual void HighlightHotTrack(TextEditCustomHighlightTextEventArgs e, int hotTrackPosition) {
		}
		protected internal virtual HighlightTaskInput CreateLineHighlightUpdateInput(TextEditCustomHighlightTextEventArgs e) {
			return new HighlightTaskInput(e.Text);
		}
		/// <summary>
		/// Ordinal, character-by-character comparison; returns false when v would run past the end
		/// of text.
		/// </summary>
		protected bool StartWith(string text, int index, string v) {
			if(index + v.Length > text.Length) return false;
			for(int i = 0; i < v.Length; i++) {
				if(text[index + i] != v[i]) return false;
			}
			return true;
		}
		/// <summary>
		/// Returns text.Length, not -1, when v is not found; for example Find("abc", 0, "x")
		/// returns 3.
		/// </summary>
		protected int Find(string text, int index, string v) {
			for(; index < text.Length; index++) {
				if(StartWith(text, index, v)) return index;
			}
			return index;
		}
		/// <summary>
		/// Keyed by document line index; each entry lists line-local error ranges.
		/// </summary>
		internal Dictionary<int, List<SyntaxErrorInfo>> Errors { get; set; }
		public bool EnsureRowContainsError(int row) {
			return Errors != null && Errors.ContainsKey(row);
		}
		/// <summary>
		/// A null sequence clears all errors. Otherwise the dictionary is rebuilt: an error over
		/// several lines is split into its tail on the first line, whole middle lines and its head
		/// on the last line, and then annotations and navigation are refreshed.
		/// </summary>
		public void SetErrors(IEnumerable<DxHtmlException> errors) {
			if(errors == null) {
				Errors = null;
				return;
			}
			if(Errors == null) Errors = new Dictionary<int, List<SyntaxErrorInfo>>();
			Errors.Clear();
			foreach(var error in errors) {
				int firstLocalCharIndex, firstLocalLineIndex, firstLocalLineLength;
				GetLocalIndexByGlobalCharIndex(error.Index, out firstLocalCharIndex, out firstLocalLineIndex, out firstLocalLineLength);
				int secondLocalCharIndex, secondLocalLineIndex, secondLocalLineLength;
				GetLocalIndexByGlobalCharIndex(error.Index + error.Length, out secondLocalCharIndex, out secondLocalLineIndex, out secondLocalLineLength);
				if(firstLocalLineIndex != secondLocalLineIndex) {
					AddErrorCore(firstLocalLineIndex, new SyntaxErrorInfo(firstLocalCharIndex, firstLocalLineLength - firstLocalCharIndex, error.Message));
					for(int i = firstLocalLineIndex + 1; i < secondLocalLineIndex; i++) {
						AddErrorCore(i, new SyntaxErrorInfo(0, OwnerEdit.EditController.Document.Lines[i].Length, error.Message));
					}
					AddErrorCore(secondLocalLineIndex, new SyntaxErrorInfo(0, secondLocalCharIndex, error.Message));
				}
				else
					AddErrorCore(firstLocalLineIndex, new SyntaxErrorInfo(firstLocalCharIndex, secondLocalCharIndex - firstLocalCharIndex, error.Message));
			}
			OwnerEdit.UpdateErrorAnnotations();
			OwnerEdit.UpdateNavigationHighlight();
		}
		void AddErrorCore(int lineIndex, SyntaxErrorInfo exception) {
			// Zero-length and negative pieces are dropped, for example the head piece when an
			// error ends exactly at the start of a line.
			if(exception.Length <= 0) return;
			List<SyntaxErrorInfo> lst;
			if(!Errors.TryGetValue(lineIndex, out lst)) {
				lst = new List<SyntaxErrorInfo>();
				Errors.Add(lineIndex, lst);
			}
			lst.Add(exception);
		}
		void GetLocalIndexByGlobalCharIndex(int globalIndex, out int charIndex, out int lineIndex, out int lineLength) {
			var lines = OwnerEdit.EditController.Document.Lines;
			int linesCount = lines.Count;
			int prevIndex = 0;
			lineLength = 0;
			int newLinechars = Environment.NewLine.Length;
			for(int i = 0; i < linesCount; i++) {
				var currLine = lines[i];
				lineLength = currLine.Length;
				if(prevIndex + lineLength + newLinechars > globalIndex) {
					lineIndex = i;
					charIndex = globalIndex - prevIndex;
					return;
				}
				prevIndex += lineLength + newLinechars;
			}
			lineIndex = linesCount - 1;
			charIndex = lineLength;
		}
		public void HighlightErrors(TextEditCustomHighlightTextEventArgs e) {
			if(Errors == null) return;
			int endCharIndex = e.TextPosition;
			int errorCharIndex = endCharIndex + e.Text.Length;
			List<SyntaxErrorInfo> exceptions;
			// Stored ranges are line-local, so they go straight to HighlightRange and are drawn
			// with the error text painter.
			if(Errors.TryGetValue(e.LineIndex, out exceptions)) {
				for(int i = 0; i < exceptions.Count; i++) {
					SyntaxErrorInfo info = exceptions[i];
					e.HighlightRange(info.CharIndex, info.Length, block => {
						block.Painter = HtmlErrorTextPainter.Default;
					});
				}
			}
		}
		public virtual void HighlightCollapsedLine(TextEditCustomHighlightTextEventArgs e) {
			// Only collapsed lines are recolored, and the indicator painter does the work.
			if(!OwnerEdit.FoldingManager.IsCollapsed(e.LineIndex)) return;
			OwnerEdit.EditController.IndicatorPainter.HighlightCollapsedLine(e);
		}
	}
	/// <summary>
	/// StartIndex and Length are local to the line; Position is the global offset in the
	/// highlighted text.
	/// </summary>
	public class Capture {
		public Capture(int line, int lineLength, int index, int length) {
			LineIndex = line;
			LineLength = lineLength;
			StartIndex = index;
			Length = length;
		}
		public string Text { get; set; }
		public int LineIndex { get; }
		public int LineLength { get; }
		public int StartIndex { get; }
		public int Position { get; set; }
		public int Length { get; }
		public Color ForeColor { get; set; }
		public Color BackColor { get; set; }
		public object Tag { get; set; }
	}
	public class CaptureLine {
		public CaptureLine(string text, int lineIndex, int startIndex) {
			Text = text;
			LineIndex = lineIndex;
			StartIndex = startIndex;
			Captures = new List<Capture>();
		}
		public string Text { get; }
		public int LineIndex { get; }
		public int StartIndex { get; }
		public List<Capture> Captures { get; }
	}
	public class Line {
		public string Text { get; set; }
		public int StartIndex { get; set; }
	}
	public class HighlightTaskInput {
		/// <summary>
		/// A default CancellationToken can never be cancelled, so input built this way always runs
		/// to the end.
		/// </summary>
		public HighlightTaskInput(string inputText) : this(inputText, new CancellationToken()) { }
		public HighlightTaskInput(string inputText, CancellationToken token) {
			InputText = inputText;
			Token = token;
		}
		public string InputText { get; }
		public CancellationToken Token { get; }
	}
	public class HighlightResult {
		public HighlightResult() {
		}
		public List<Line> Lines { get; set; }
		public Capture LastCapture { get; set; }
		public bool IsEmpty {
			get {
				// Empty means no lines at all, or a single line with null or empty text.
				if(Lines == null || Lines.Count == 0) return true;
				return Lines.Count == 1 && string.IsNullOrEmpty(Lines[0].Text);
			}
		}
		public Dictionary<int, CaptureLine> Captures { get; set; } = new Dictionary<int, CaptureLine>();
	}
	public class HighlightElement {
		public HighlightElement() {
		}
		public int LineIndex { get; set; }
		public int ColumnIndex { get; set; }
		public string Text { get; set; }
		public int Length { get; set; }
		public HighlightElement Open { get; set; }
		public HighlightElement Close { get; set; }
		public HighlightElement Parent { get; set; }
		public List<HighlightElement> Children { get; } = new List<HighlightElement>();
	}
	public class CssCapture : Capture {
		public CssCapture(int line, int lineLength, int index, int length) : base(line, lineLength, index, length) {
			State = CssParseState.None;
		}
		public CssParseState State { get; set; }
	}
	public class CssHighlightTaskInput : HighlightTaskInput {
		public CssHighlightTaskInput(string inputText) : base(inputText) { }
		public CssParseState ForcedState { get; set; }
	}
	public class CssHighlightElement : HighlightElement {
		public CssHighlightElement() { }
		public CssHighlightElementType Type { get; set; }
	}
	public class CssHighlightResult : HighlightResult {
		public CssHighlightResult() : base() { }
		public CssHighlightElement Root { get; set; }
		public CssHighlightElement Current { get; set; }
		public Dictionary<int, CssHighlightElement> Classes { get; set; }
		public CssParseState ActualState { get; set; }
	}
}
