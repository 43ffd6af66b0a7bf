/*
 * Draws and tracks a text-edit caret through the controller rather than the system. It keeps the
 * caret's pixel position, size and visibility, and passes movement and blinking to the
 * controller's animator. Show creates the caret and starts blinking only while the owner control
 * has focus. Draw paints the animated bounds in the view's caret color. Hide and Destroy stop the
 * blinking. A position of (int.MaxValue, int.MaxValue) means no position, and Selection is a plain
 * start/length pair.
 */
using System.Drawing;
using System.Drawing.Imaging;
using System.Windows.Forms;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Drawing.Helpers;

namespace DevExpress.XtraEditors.TextEditController.Caret {
    internal class TextEditCaret {
        /// <summary>
        /// Every caret shares this one matrix: GetOpacityMatrix overwrites its alpha element and
        /// returns the same instance on each call.
        /// </summary>
        static ColorMatrix opacityMatrix = new ColorMatrix();

        private CaretState state;
        /// <summary>
        /// int.MaxValue on both axes is the unset marker that IsPositionValid tests and Hide
        /// restores.
        /// </summary>
        private Point position = new Point(int.MaxValue, int.MaxValue);

        public TextEditCaret(TextEditController controller, int height) {
            Controller = controller;
            SetCaretSize(height);
        }

        internal TextEditController Controller { get; }
        public Size Size { get; private set; }
        [System.Security.SecuritySafeCritical]
        public void CreateCaret() {
            Created = true;
        }

        TextEditAnimator Animator { get { return Controller.Animator; } }

        public Point Position { get { return position; } }
        /// <summary>
        /// The state object is created on first access and reused after that.
        /// </summary>
        internal CaretState State { get { return state ?? (state = new CaretState(this)); } }
        public bool Created { get; private set; }
        public bool Visible { get; set; }


        [System.Security.SecuritySafeCritical]
        public void SetPosition(int x, int y) {
            // Setting the current coordinates again does nothing, so the move animation runs only
            // on a real change, from the old point to the new one.
            if (position.X == x && position.Y == y)
                return;
            var prev = position;
            position = new Point(x, y);
            Animator.RunCaretMoveAnimation(prev, position);
        }
        public bool IsPositionValid { get { return position.X != int.MaxValue && position.Y != int.MaxValue; } }
        [System.Security.SecuritySafeCritical]
        public void Hide() {
            Animator.RemoveBlinkAnimation();
            Visible = false;
            // Resetting to the unset marker means the next SetPosition with real coordinates is
            // never skipped as unchanged.
            position.X = int.MaxValue;
            position.Y = int.MaxValue;
        }
        static ColorMatrix GetOpacityMatrix(float opacity)
        {
            opacityMatrix.Matrix33 = opacity;
            return opacityMatrix;
        }
        internal void Draw(Utils.Drawing.GraphicsCache cache) {
            if (!Created || !Visible)
                return;
            // (0,0) counts as not yet placed, so the caret moves to the start of the text area and
            // the view scrolls there before drawing.
            if(Position.X == 0 && Position.Y == 0)
                SetToStart();
            // The bounds come from the animator, not from Position, so a move animation that is
            // still running is drawn part of the way along.
            RectangleF bounds = Animator.GetCaretBounds();
            Color caretColor = Controller.ViewInfo.GetCaretColor();
            cache.Paint.FillAnimationRectangle(cache.Graphics, caretColor, bounds);
        }

        [System.Security.SecuritySafeCritical]
        public void Show() {
            // Show is refused while the owner control lacks focus, and a second Show on a visible
            // caret returns early, so the blink animation is not added twice.
            if(!((Control) Controller.Owner.Instance).Focused)
                return;
            if (Visible)
                return;
            if (!Created)
                CreateCaret();
            Visible = true;
            if (Controller.AllowAnimations) {
                Animator.AddBlinkAnimation();
            }
            Controller.Invalidate();
        }
        [System.Security.SecuritySafeCritical]
        public void Destroy() {
            Animator.RemoveBlinkAnimation();
            // Visible is left as it is, but Draw needs both flags, so a destroyed caret is not
            // painted even if Visible is still true.
            Created = false;
        }

        internal void SetToStart() {
            int x = Controller.ViewInfo.GetCaretStart();
            int y = Controller.ViewInfo.TextAreaBounds.Top;
            var provider = Controller.TextProvider;
            // With a custom line height the caret is centred on the font. For example, LineHeight
            // 24 and font height 16 add (24 - 16) / 2 = 4 pixels.
            if(provider.IsLineHeightCustomized)
                y += (provider.LineHeight - provider.FontMetrics.Height) / 2;
            SetPosition(x, y);
            Controller.ViewInfo.ScrollToStart();
        }

        public void SetCaretSize(int height) {
            var width = GetCaretWidth();
            // Only the width follows the system caret width and DPI scaling; the height is used as
            // given.
            Size = new Size(Controller.Owner.Instance.ScaleDPI.ScaleHorizontal(width), height);
        }
        protected virtual int GetCaretWidth() {
            int width = 1;
            // If reading the system caret width throws, the width falls back to 1 pixel.
            try {
                width = SystemInformation.CaretWidth;
            }
            catch {
            }
            return width;
        }
    }

    internal sealed class Selection {
        public Selection(int start, int length) {
            Start = start;
            Length = length;
        }

        public int Start { get; set; }
        public int Length { get; set; }
    }
}
