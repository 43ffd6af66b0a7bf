// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItem.
using System;
using System.ComponentModel;

namespace DevExpress.XtraEditors.Repository
{
    /// <summary>Settings of an editor (its Properties).</summary>
    public class RepositoryItem : Component, ISupportInitialize
    {
        public bool AutoHeight { get; set; } = true;
        public void BeginInit() { }
        public void EndInit() { }
    }
}
