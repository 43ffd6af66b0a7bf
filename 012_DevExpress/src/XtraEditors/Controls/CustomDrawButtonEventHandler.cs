namespace DevExpress.XtraEditors.Controls {
    /// <summary>
    /// Declares the handler delegate that takes a sender and a CustomDrawButtonEventArgs.
    /// </summary>
    public delegate void CustomDrawButtonEventHandler(object sender, CustomDrawButtonEventArgs e);
}
