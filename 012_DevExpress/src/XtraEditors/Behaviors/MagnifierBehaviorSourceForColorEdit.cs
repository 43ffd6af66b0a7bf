/*
 * Lets the magnifier behavior work on a ColorEdit. A glyph button is inserted into the editor's
 * buttons as the trigger, and the picked color is written back to the editor.
 * AttachMagnifierAction must run before MagnifierAction subscriptions or UpdateImageOptions,
 * because both use the button it creates. DetachMagnifierAction and Dispose remove that button and
 * set ShowPopupForSingleButton back to true.
 */
using DevExpress.Utils.Behaviors.Common;
using DevExpress.Utils.Behaviors;
using DevExpress.Utils;
using DevExpress.XtraEditors.Controls;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Behaviors {
    [EditorBrowsable(EditorBrowsableState.Never)]
	[Browsable(false)]
	public sealed class MagnifierBehaviorSourceForColorEdit : MagnifierBehaviorSourceForColorEditBase {
		public static void Register() {
			BehaviorManager.Register<ColorEdit, MagnifierBehavior, MagnifierBehaviorSourceForColorEdit>(source => new MagnifierBehaviorSourceForColorEdit(source));
		}
		public static void Suppress(Type componentType) {
			BehaviorManager.Suppress(componentType, typeof(MagnifierBehaviorSourceForColorEdit));
		}
		public MagnifierBehaviorSourceForColorEdit(ColorEdit source) : base(source) { }
	}
	public abstract class MagnifierBehaviorSourceForColorEditBase : IMagnifierBehaviorSource {
		public const string MagnifierButtonId = "magnifierButtonId";
		protected ColorEdit source;
		EditorButton magnifierButton;
		protected MagnifierBehaviorSourceForColorEditBase(ColorEdit source) { this.source = source; }
		Color IMagnifierBehaviorSource.Color { set { source.Color = value; } }
		/// <summary>
		/// No owner window is supplied; the value is always null.
		/// </summary>
		IWin32Window IMagnifierBehaviorSource.OwnerWindow { get { return null; } }
		event EventHandler IMagnifierBehaviorSource.MagnifierAction {
			add { magnifierButton.Click += value; }
			remove { magnifierButton.Click -= value; }
		}
		void IMagnifierBehaviorSource.AttachMagnifierAction() {
			magnifierButton = new EditorButton(MagnifierButtonId, ButtonPredefines.Glyph);
			// When the editor had no buttons, the magnifier becomes its only button, and
			// ShowPopupForSingleButton is turned off for that case.
			if(source.Properties.Buttons.Count == 0) {
				source.ShowPopupForSingleButton = false;
			}
			// Inserting at ActionButtonIndex and then incrementing it keeps the action button
			// after the magnifier. For example, with buttons [combo] and index 0, the magnifier
			// lands at 0, combo moves to 1, and the index becomes 1.
			source.Properties.Buttons.Insert(source.Properties.ActionButtonIndex, magnifierButton);
			source.Properties.ActionButtonIndex++;
		}
		void IMagnifierBehaviorSource.DetachMagnifierAction() {
			DetachAndClear();
		}
		void IDisposable.Dispose() {
			DetachAndClear();
			source = null;
		}
		void DetachAndClear() {
			if(magnifierButton != null) {
				if(source != null && source.Properties != null && source.Properties.Buttons != null && source.Properties.Buttons.Contains(magnifierButton)) {
					int magnifierButtonIndex = source.Properties.Buttons.IndexOf(magnifierButton);
					// Undoes the increment from attach when the magnifier sits before the action
					// button, so that the index still points at the same button after removal.
					if(magnifierButtonIndex < source.Properties.ActionButtonIndex) {
						source.Properties.ActionButtonIndex--;
					}
					source.Properties.Buttons.RemoveAt(source.Properties.Buttons.IndexOf(magnifierButton));
				}
				magnifierButton.Dispose();
				magnifierButton = null;
			}
			if(source != null) {
				// Runs even when no button was attached, so ShowPopupForSingleButton ends up true
				// after any detach or dispose.
				source.ShowPopupForSingleButton = true;
			}
		}
		void IMagnifierBehaviorSource.UpdateImageOptions(ImageOptions imageOptions) {
			magnifierButton.ImageOptions.Assign(imageOptions);
			// Falls back to the magnifier SVG embedded in this assembly when the supplied options
			// carry no image.
			if(!imageOptions.HasImage) {
				magnifierButton.ImageOptions.SvgImage = Utils.Svg.SvgImage.FromResources("DevExpress.XtraEditors.Images.SVG.Magnifier.svg", GetType().Assembly);
			}
		}
	}
}
