namespace DevExpress.XtraEditors.Controls {
    /// <summary>
    /// Declares the handler delegate that takes a sender and a ClosedEventArgs.
    /// </summary>
    public delegate void ClosedEventHandler(object sender, ClosedEventArgs e);
}
