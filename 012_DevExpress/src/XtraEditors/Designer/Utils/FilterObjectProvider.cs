/*
 * Search-control provider that wraps each query's text in a FilterObjectsInfo. It keeps the
 * property-grid search client only until disposal clears it.
 */
using System;
using DevExpress.Utils;

namespace DevExpress.XtraEditors.Designer.Utils {
	class FilterObjectProvider : SearchControlProviderBase {
		IPropertyGridSearchClient client;
		public FilterObjectProvider(IPropertyGridSearchClient client) {
			this.client = client;
		}
		protected override void DisposeCore() {
			this.client = null;
		}
		protected override SearchInfoBase GetCriteriaInfoCore(SearchControlQueryParamsEventArgs args) {
			// A null query becomes an empty string, so infos built here never carry null; the
			// parameterless constructor still yields null.
			string searchText = args.SearchText ?? String.Empty;
			return new FilterObjectsInfo(searchText);
		}
	}
	class FilterObjectsInfo : SearchInfoBase {
		string searchText;
		public FilterObjectsInfo() {
			this.searchText = null;
		}
		public FilterObjectsInfo(string searchText) {
			this.searchText = searchText;
		}
		public override string SearchText {
			get {
				return this.searchText;
			}
		}
	}
}
