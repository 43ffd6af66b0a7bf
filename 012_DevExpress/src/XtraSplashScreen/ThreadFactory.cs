/*
 * Starts the given delegate on a named background thread in a single-threaded apartment. The
 * thread does not keep the process alive and can host Windows Forms UI.
 */
namespace DevExpress.XtraSplashScreen {
    static class ThreadFactory {
        public static void StartBackgroundThread(System.Threading.ThreadStart action) {
            var invokeThread = new System.Threading.Thread(action);
            invokeThread.IsBackground = true;
            invokeThread.Name = "Overlay UI thread (Background)";
            invokeThread.SetApartmentState(System.Threading.ApartmentState.STA);
            invokeThread.Start();
        }
    }
}
