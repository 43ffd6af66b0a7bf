// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemSpinEdit : RepositoryItemButtonEdit
    {
        public DevExpress.XtraEditors.Controls.EditValueChangedFiringMode EditValueChangedFiringMode { get; set; }
        public decimal MinValue { get; set; }
        public decimal MaxValue { get; set; }
        public bool IsFloatValue { get; set; } = true;
        /// <summary>A number editor.</summary>
        public override BaseEdit CreateEditor() { return new SpinEdit(); }
    }
}
