namespace DevExpress.XtraEditors.Controls {
    /// <summary>
    /// Declares the handler delegate that takes a sender and a ChangeEventArgs.
    /// </summary>
    public delegate void ChangeEventHandler(object sender, ChangeEventArgs e);
}
