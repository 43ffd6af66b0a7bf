/*
 * Works out how a calculator key is drawn. A key whose owner reports Pushed is shown as pressed
 * unless it is disabled. The State setter sends each real change through OnStateChanged, which
 * raises an accessibility focus event when the new state includes Hot or Pressed. Assigning the
 * same value again does nothing.
 */
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.ViewInfo {
    public class CalculatorButtonViewInfo : SimpleButtonViewInfo {
        public CalculatorButtonViewInfo(CalculatorButton owner) : base(owner) { }
        public new CalculatorButton OwnerControl {
            get {
                return base.OwnerControl as CalculatorButton;
            }
        }

        protected override ObjectState CalcButtonState(EditorButtonObjectInfoArgs buttonInfo, ObjectState state) {
            ObjectState result = base.CalcButtonState(buttonInfo, state);
            // A disabled state keeps the base result. Otherwise Pushed wins over any other state,
            // for example Hot becomes Pressed.
            if (state != ObjectState.Disabled && OwnerControl.Pushed)
                result = ObjectState.Pressed;
            return result;
        }
        public override ObjectState State {
            get => base.State;
            set {
                // Returning early on an unchanged state stops repeated focus notifications.
                if(State == value)
                    return;
                base.State = value;
                OnStateChanged();
            }
        }
        private void OnStateChanged() {
            if(OwnerControl == null)
                return;
            if(State.HasFlag(ObjectState.Hot) || State.HasFlag(ObjectState.Pressed))
                OwnerControl.AccessibilityNotifyInternal(AccessibleEvents.Focus);
        }
    }
}
