/*
 * Three form-specific thread managers refine ThreadManagerBase. The splash-screen one copies
 * configured image options onto a SplashScreen form and activates its own form once the owner
 * handle exists. It can also reactivate the parent form after closing. The layer manager builds
 * its form from SplashFormType with the image and the location flag. The wait-form manager only
 * supplies a name. Activations are posted with BeginInvokeSafe rather than called directly.
 */
using System.Windows.Forms;
using DevExpress.Utils.Extensions;

namespace DevExpress.XtraSplashScreen {
    internal class SplashScreenThreadManager : ThreadManagerBase {
        public SplashScreenThreadManager(SplashScreenManager manager) : base(manager) { }
        protected override void InitForm() {
            base.InitForm();
            var ss = Form as SplashScreen;
            if(ss != null)
                AssignImage(ss);
        }
        protected override void OnFormClosed(object sender, FormClosedEventArgs e) {
            // Parent activation needs the ActivateParentOnSplashFormClosing option and is skipped
            // while IsInJoin is set.
            if(SplashScreenManager.ActivateParentOnSplashFormClosing && !IsInJoin)
                ActivateParentForm();
            base.OnFormClosed(sender, e);
        }
        public override void OnOwnerFormHandleCreated() {
            var form = Form;
            if(form != null)
                form.BeginInvokeSafe(form.Activate);
        }

        void AssignImage(SplashScreen ss) {
            var imageOptions = SplashBase?.Properties.ImageOptions;
            // Without image options the form keeps its own ShowMode; with an image it switches to
            // image mode and copies the options.
            if(imageOptions == null || !imageOptions.HasImage) return;
            ss.ShowMode = ShowMode.Image;
            ss.SplashImageOptions.Assign(imageOptions);
        }

        void ActivateParentForm() {
            var form = GetParentForm();
            if(form != null)
                form.BeginInvokeSafe(form.Activate);
        }

        Form GetParentForm() {
            var properties = Manager.Properties;
            if(properties != null) {
                var parentForm = properties.ParentForm;
                // An explicitly set ParentForm wins; ParentFormInternal is the fallback.
                return parentForm ?? properties.ParentFormInternal;
            }
            return null;
        }

        public override string FormName { get { return "Splash Screen"; } }
    }
    internal sealed class SplashScreenLayerThreadManager : ThreadManagerBase {
        public SplashScreenLayerThreadManager(SplashScreenManager manager)
            : base(manager) { }

        protected override Form CreateForm() {
            // SplashFormType needs a constructor taking the image and the location flag in that
            // order, or CreateInstance throws.
            return (DevExpress.XtraSplashForm.SplashFormBase) System.Activator.CreateInstance(Manager.SplashFormType, Manager.Properties.Image, ShouldUseUserLocationSettings);
        }

        public override void OnOwnerFormHandleCreated() { }
        public override string FormName { get { return "Image"; } }
    }
    internal sealed class WaitFormThreadManager : ThreadManagerBase {
        public WaitFormThreadManager(SplashScreenManager manager) : base(manager) { }
        public override void OnOwnerFormHandleCreated() { }
        public override string FormName { get { return "Wait Form"; } }
    }
}
