/*
 * Moves keyboard focus from a button edit's text area onto its buttons, and between them, with one
 * nullable focusedButton field as the only state. Activate, Deactivate, arrow keys and mouse
 * clicks all change it through SetButtonFocus, which moves focus away from the inner editor,
 * re-lays out and repaints the edit. Tab and Shift+Tab are handled by
 * ShouldHandleKeyDown/HandleKeyDown in grid and bars hosts, and by
 * ShouldProcessDialogKey/ProcessDialogKey in standalone and layout hosts. Arrows, Enter, Space and
 * Escape go through HandleKeyDown in every host. In a grid, arrows stop at the end buttons instead
 * of wrapping, and HandleKeyDown returns false there.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.XtraEditors.Controls;
using DevExpress.Utils.DPI;
using DevExpress.Accessibility;
namespace DevExpress.XtraEditors.KeyboardNavigation
{
	public class ButtonEditButtonsNavigator 
	{
		/// <summary>
		/// Null means no button has keyboard focus and the navigator is inactive.
		/// </summary>
		EditorButton focusedButton = null;
		protected ButtonEdit Edit { get; }
		protected ButtonEditViewInfo ViewInfo => Edit.ViewInfo;
		protected RepositoryItemButtonEdit Properties => Edit.Properties;
		bool InnerEditorVisible => Properties.TextEditStyle != TextEditStyles.HideTextEditor;
		bool InGrid => Edit.InplaceType == InplaceType.Grid;
		bool InBars => Edit.InplaceType == InplaceType.Bars;
		bool InLayout => Edit.InplaceType == InplaceType.Layout;
		bool Standalone => Edit.InplaceType == InplaceType.Standalone;

		public EditorButton FocusedButton => focusedButton;
		public bool IsActivated => focusedButton != null;

		public ButtonEditButtonsNavigator(ButtonEdit edit) {
			Edit = edit;
		}
		/// <summary>
		/// Null deactivates. The inner editor loses focus only when focus arrives from null, so
		/// moving between buttons does not repeat that step.
		/// </summary>
		void SetButtonFocus(EditorButton btn) {
			bool unfocusInnerEditor = focusedButton == null;
			focusedButton = btn;
			if(InnerEditorVisible && unfocusInnerEditor) {
				Edit.UnfocusInnerEditor();
			}
			Edit.LayoutChanged();
			Edit.Invalidate();
			Edit.OnButtonFocusChanged();
		}
		/// <summary>
		/// With no focused button this starts at the first focusable one. Example: 3 buttons and
		/// index 2 focused gives nextIndex 3, which becomes 0 when looped; unlooped, it returns
		/// false and focus stays where it is.
		/// </summary>
		bool FocusNextButton(bool looped = true) {
			List<EditorButton> focusableButtons = ViewInfo.GetFocusableButtons();
			if(focusableButtons.Count == 0) {
				return false;
			}
			int nextIndex = 0;
			if(focusedButton != null) {
				nextIndex = focusableButtons.IndexOf(focusedButton) + 1;
				if(nextIndex >= focusableButtons.Count) {
					if(looped) {
						nextIndex = 0;
					} else {
						return false;
					}
				}
			}
			SetButtonFocus(focusableButtons[nextIndex]);
			return true;
		}
		/// <summary>
		/// Returns false when inactive. Example: index 0 focused gives -1, which becomes Count - 1
		/// when looped.
		/// </summary>
		bool FocusPrevButton(bool looped = true) {
			if(focusedButton == null) {
				return false;
			}
			List<EditorButton> focusableButtons = ViewInfo.GetFocusableButtons();
			int prevIndex = focusableButtons.IndexOf(focusedButton) - 1;
			if(prevIndex < 0) {
				if(looped) {
					prevIndex = focusableButtons.Count - 1;
				} else {
					return false;
				}
			}
			SetButtonFocus(focusableButtons[prevIndex]);
			return true;
		}
		/// <summary>
		/// Outside a grid every arrow is accepted while a button is focused. In a grid an arrow is
		/// refused at the last button going forward or the first going back. Under right-to-left,
		/// Right means the previous button.
		/// </summary>
		bool ShouldHandleArrowKeyDown(bool isRightArrowKey) {
			if(focusedButton == null) {
				return false;
			}
			if(InGrid) {
				bool isNextButtonKey = ViewInfo.RightToLeft ? !isRightArrowKey : isRightArrowKey;
				List<EditorButton> focusableButtons = ViewInfo.GetFocusableButtons();
				if(isNextButtonKey && focusableButtons[focusableButtons.Count - 1] == focusedButton) {
					return false;
				}
				if(!isNextButtonKey && focusableButtons[0] == focusedButton) {
					return false;
				}
			}
			return true;
		}
		/// <summary>
		/// A grid passes looped = false so the end buttons do not wrap. Other hosts wrap and always
		/// get true.
		/// </summary>
		bool HandleArrowKeyDown(bool isRightArrowKey) {
			bool isNextButtonKey = ViewInfo.RightToLeft ? !isRightArrowKey : isRightArrowKey;
			if(isNextButtonKey) {
				bool nextButtonFound = FocusNextButton(!InGrid);
				if(InGrid && !nextButtonFound) {
					return false;
				}
			} else {
				bool prevButtonFound = FocusPrevButton(!InGrid);
				if(InGrid && !prevButtonFound) {
					return false;
				}
			}
			return true;
		}

		/// <summary>
		/// Refused when button presses are not allowed. Does nothing if a button already has focus;
		/// otherwise focuses the first focusable button, or returns false if there is none.
		/// </summary>
		public bool Activate() {
			if(!Edit.AllowButtonPress) {
				return false;
			}
			if(focusedButton != null) {
				return true;
			}
			return FocusNextButton();
		}
		/// <summary>
		/// Gives focus back to the text area only if the edit still contains focus and the text
		/// editor is shown.
		/// </summary>
		public void Deactivate() {
			if(focusedButton == null) {
				return;
			}
			SetButtonFocus(null);
			if(Edit.ContainsFocus && InnerEditorVisible) {
				Edit.FocusInnerEditor();
			}
		}

		/// <summary>
		/// Must agree with HandleKeyDown. In a grid or bars host, Tab is claimed only to enter the
		/// buttons and Shift+Tab only to leave them for a visible text editor.
		/// </summary>
		public bool ShouldHandleKeyDown(Keys keyData) {
			if(InGrid || InBars) {
				switch(keyData) {
					case Keys.Tab: return (focusedButton == null) && (ViewInfo.GetFocusableButtons().Count > 0);
					case Keys.Shift | Keys.Tab: return (focusedButton != null) && InnerEditorVisible;
				}
			}
			switch(keyData) {
				case Keys.Left:
				case Keys.Right: return ShouldHandleArrowKeyDown(keyData == Keys.Right);
				case Keys.Enter:
				case Keys.Space:
				case Keys.Escape: return focusedButton != null;
			}
			return false;
		}
		/// <summary>
		/// In a grid or bars host, Shift+Tab leaves button mode even when the text editor is
		/// hidden, but it then returns false. Escape leaves button mode only when the text editor
		/// is visible.
		/// </summary>
		public bool HandleKeyDown(Keys keyData) {
			if(InGrid || InBars) {
				if(keyData == Keys.Tab) {
					return (focusedButton == null) && Activate();
				}
				if(keyData == (Keys.Shift | Keys.Tab)) {
					if(focusedButton != null) {
						Deactivate();
						if(InnerEditorVisible) {
							return true;
						}
					}
					return false;
				}
			}
			if(focusedButton != null) {
				if(keyData == Keys.Left || keyData == Keys.Right) {
					return HandleArrowKeyDown(keyData == Keys.Right);
				}
				if(keyData == Keys.Enter || keyData == Keys.Space) {
					Edit.PerformClick(focusedButton);
					return true;
				}
				if(keyData == Keys.Escape && InnerEditorVisible) {
					Deactivate();
					return true;
				}
			}
			return false;
		}
		/// <summary>
		/// The standalone and layout counterpart of the Tab rules in ShouldHandleKeyDown.
		/// </summary>
		public bool ShouldProcessDialogKey(Keys keyData) {
			if(Standalone || InLayout) {
				if(keyData == Keys.Tab) {
					return focusedButton == null;
				}
				if(keyData == (Keys.Shift | Keys.Tab)) {
					return (focusedButton != null) && InnerEditorVisible;
				}
			}
			return false;
		}
		/// <summary>
		/// Tab while a button is focused leaves button mode and still returns false.
		/// </summary>
		public bool ProcessDialogKey(Keys keyData) {
			if(Standalone || InLayout) {
				if(keyData == Keys.Tab) {
					if(focusedButton == null) {
						return Activate();
					} else {
						Deactivate();
					}
				} else if(keyData == (Keys.Shift | Keys.Tab) && focusedButton != null && InnerEditorVisible) {
					Deactivate();
					return true;
				}
			}
			return false;
		}

		/// <summary>
		/// While active, any mouse down leaves button mode if the text editor is visible. With the
		/// text editor hidden, a press on a pressable, focusable button moves keyboard focus to
		/// that button.
		/// </summary>
		public void HandleMouseDown(DXMouseEventArgs e) {
			if(focusedButton == null) {
				return;
			}
			if(InnerEditorVisible) {
				Deactivate();
				return;
			}
			EditHitInfo hitInfo = ViewInfo.CalcHitInfo(new Point(e.X, e.Y));
			if(hitInfo.HitTest == EditHitTest.Button && ViewInfo.CanPress(hitInfo)) {
				if(hitInfo.HitObject is EditorButtonObjectInfoArgs btnEditInfo && Properties.IsButtonFocusable(btnEditInfo.Button)) {
					SetButtonFocus(btnEditInfo.Button);
				}
			}
		}
	}
}
