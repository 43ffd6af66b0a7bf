namespace DevExpress.XtraEditors.Controls {
    /// <summary>
    /// Declares the handler delegate that takes a sender and a ChangingEventArgs.
    /// </summary>
    public delegate void ChangingEventHandler(object sender, ChangingEventArgs e);
}
