/*
 * Holds the cache, a Handled flag and the default-draw actions that subclasses register before the
 * event is raised, for the step progress bar's custom-draw arguments.
 */
using DevExpress.Utils.Drawing;
using System;
using System.Collections.Generic;
using System.Windows.Forms;
namespace DevExpress.XtraEditors.Drawing {
	public abstract class StepProgressBarCustomDrawEventArgsBase : EventArgs {
		public StepProgressBarCustomDrawEventArgsBase(GraphicsCache cache) {
			this.cache = cache;
			handled = false;
			defaultDrawActions = new List<MethodInvoker>();
		}
		GraphicsCache cache;
		bool handled;
		List<MethodInvoker> defaultDrawActions;
		protected void AddDefaultDrawAction(MethodInvoker defaultDrawAction) {
			defaultDrawActions.Add(defaultDrawAction);
		}
		public bool Handled {
			get { return handled; }
			set { handled = value; }
		}
		public void DefaultDraw() {
			// Runs at most once, and not at all when a handler set Handled; setting Handled first
			// makes a repeated call a no-op.
			if(defaultDrawActions.Count > 0 && !Handled) {
				Handled = true;
				defaultDrawActions.ForEach(action => action());
			}
		}
		public GraphicsCache Cache { get { return cache; } }
		public System.Drawing.Graphics Graphics { get { return Cache.Graphics; } }
	}
}
