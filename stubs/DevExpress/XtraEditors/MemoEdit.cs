// Stand-in for the DevExpress library: DevExpress.XtraEditors.MemoEdit.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors
{
    public class MemoEdit : TextEdit, IAutoHeightControlEx
    {
        public MemoEdit() { Multiline = true; ScrollBars = ScrollBars.Vertical; AcceptsReturn = true; }
        bool autoHeight;
        /// <summary>When on, the editor's height follows its lines of text and HeightChanged tells the owner.</summary>
        public bool AutoHeightEnabled { get => autoHeight; set { autoHeight = value; FitHeight(); } }
        public event EventHandler HeightChanged;
        protected override void OnTextChanged(EventArgs e) { base.OnTextChanged(e); FitHeight(); }
        void FitHeight()
        {
            if (!autoHeight) return;
            int lines = Math.Max(1, GetLineFromCharIndex(TextLength) + 1);
            int h = lines * Font.Height + (Height - ClientSize.Height) + 4;
            if (h == Height) return;
            Height = h;
            HeightChanged?.Invoke(this, EventArgs.Empty);
        }
    }
}
