namespace DevExpress.XtraEditors.Controls { 
	#region usings
	using DevExpress.Utils;
	using DevExpress.Utils.Serializing;
	using DevExpress.XtraEditors.Repository;
	#endregion usings
}
