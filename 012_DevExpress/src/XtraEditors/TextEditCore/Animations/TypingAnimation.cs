using DevExpress.Utils.Drawing.Animation;
using DevExpress.XtraEditors.TextEditController;

namespace DevExpress.XtraEditors.TextEditCore.Animations {
	class TypingAnimation : BaseAnimationInfo {
		/// <summary>
		/// The frame count is 10000 times animLength divided by 300, with 300 passed as the frame
		/// interval. Some of the stored members are never assigned here, so they keep their default
		/// values.
		/// </summary>
		public TypingAnimation(TextEdit textEdit, int startChar, int endChar, int animLength) : base(textEdit, textEdit.EditController.AnimationId, (int)(10000L * animLength / 300), 300) {
			TextEditControllerControl = textEdit.EditController;
			StartChar = startChar;
			EndChar = endChar;
		}
		SplineAnimationHelper TypeSplineHelper { get; }
		public TextEditController.TextEditController TextEditControllerControl { get; }
		public int StartChar { get; }
		public int EndChar { get; }
		public int CurrentChar { get; set; }
		public override void FrameStep() {
			// Setting the final frame to exactly 1 makes the last character count reach EndChar -
			// StartChar despite float rounding.
			double progress = (float)CurrentFrame / FrameCount;
			if(IsFinalFrame) progress = 1;
			CurrentChar = (int)(progress * (EndChar - StartChar));
			TextEditControllerControl.Redraw(true);
		}
	}
}
