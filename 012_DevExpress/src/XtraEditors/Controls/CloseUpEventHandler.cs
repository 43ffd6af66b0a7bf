namespace DevExpress.XtraEditors.Controls {
    /// <summary>
    /// Declares the handler delegate that takes a sender and a CloseUpEventArgs.
    /// </summary>
    public delegate void CloseUpEventHandler(object sender, CloseUpEventArgs e);
}
