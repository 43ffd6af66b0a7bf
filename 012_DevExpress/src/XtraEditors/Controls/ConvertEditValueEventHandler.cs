namespace DevExpress.XtraEditors.Controls {
    /// <summary>
    /// Declares the handler delegate that takes a sender and a ConvertEditValueEventArgs.
    /// </summary>
    public delegate void ConvertEditValueEventHandler(object sender, ConvertEditValueEventArgs e);
}
