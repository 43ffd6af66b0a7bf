// Stand-in for the DevExpress library: DevExpress.XtraEditors.XtraFolderBrowserDialog.
namespace DevExpress.XtraEditors
{
    /// <summary>Asks for a folder (the WinForms folder dialog).</summary>
    public class XtraFolderBrowserDialog : System.ComponentModel.Component
    {
        public string SelectedPath { get; set; } = "";
        public string Description { get; set; } = "";
        public System.Windows.Forms.DialogResult ShowDialog()
        {
            using (var d = new System.Windows.Forms.FolderBrowserDialog { SelectedPath = SelectedPath, Description = Description })
            {
                var r = d.ShowDialog();
                if (r == System.Windows.Forms.DialogResult.OK) SelectedPath = d.SelectedPath;
                return r;
            }
        }
    }
}
