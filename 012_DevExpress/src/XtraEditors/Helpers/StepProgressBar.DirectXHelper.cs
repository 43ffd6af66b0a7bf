/*
 * Decides whether the step progress bar paints through DirectX, using the control's own tri-state
 * setting together with a lazily created DirectXProvider. When the effective answer becomes true,
 * the owner's double buffering is switched off.
 */
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.Utils.DirectXPaint;
using DevExpress.Utils.DirectXPaint.Svg;

namespace DevExpress.XtraEditors.Helpers {
    internal class StepProgressBarDirectXHelper {
        readonly IStepProgressBarDirectXOwner owner;
        DefaultBoolean useDirectXPaint;
        DirectXProvider directXProvider;

        public StepProgressBarDirectXHelper(IStepProgressBarDirectXOwner owner) {
            this.owner = owner;
            useDirectXPaint = DefaultBoolean.Default;
        }

        /// <summary>
        /// Assigning the current value is a no-op and does not re-run the change handler.
        /// </summary>
        public DefaultBoolean UseDirectXPaint {
            get { return useDirectXPaint; }
            set {
                if (UseDirectXPaint == value) return;
                useDirectXPaint = value;
                OnUseDirectXPaintChanged();
            }
        }
        /// <summary>
        /// Double buffering is turned off only when the effective result is true.
        /// </summary>
        void OnUseDirectXPaintChanged() {
            if(GetUseDirectXPaint()){
                owner.SetStyle(ControlStyles.OptimizedDoubleBuffer, false);
                owner.DoubleBuffered = false;
            }
        }
        /// <summary>
        /// Default always yields false. Otherwise the provider must report True, and then only an
        /// explicit True enables DirectX. For example, True here with Default on the provider gives
        /// false. The Default check comes first, so in that case the provider is not created.
        /// </summary>
        internal bool GetUseDirectXPaint() {
            if (UseDirectXPaint == DefaultBoolean.Default)
                return false;

            if (DirectXProvider.UseDirectXPaint != DefaultBoolean.True)
                return false;

            return UseDirectXPaint == DefaultBoolean.True;
        }
        /// <summary>
        /// Created on first access from the owner's DirectX client and reused afterwards.
        /// </summary>
        internal DirectXProvider DirectXProvider {
            get{
                if(directXProvider == null)
                    directXProvider = new DirectXProvider(owner.DirectXClient);

                return directXProvider;
            }
        }
      }
}
