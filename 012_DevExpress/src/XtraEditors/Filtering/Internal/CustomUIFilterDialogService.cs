/*
 * Shows a filter dialog inside a template container and reports through a task whether an item was
 * selected. Show hooks ItemSelected and stores the view model in the container's Tag. A selection
 * unhooks and completes the task with true. Disposing the returned token, which is this service,
 * unhooks and cancels.
 */
using System;
using System.Runtime.CompilerServices;
using System.Threading.Tasks;

using DevExpress.Utils.Filtering.Internal;

namespace DevExpress.XtraEditors.Filtering.Internal {
	public sealed class CustomUIFilterDialogService : ICustomUIFilterDialogService, IDisposable {
		private TaskCompletionSource<bool> completionSource;
		private ICustomUIFiltersTemplateSelectorContainer selector;

		Task<bool> ICustomUIFilterDialogService.Show(object uiProvider, ICustomUIFilterDialogViewModel viewModel, out IDisposable cancelationToken) {
			cancelationToken = this;
			completionSource = new TaskCompletionSource<bool>();
			StartWaitingForCompletion(uiProvider, viewModel);
			return completionSource.Task;
		}
		void IDisposable.Dispose() {
			EndWaitingForCompletion();
			SetCancel();
			GC.SuppressFinalize(this);
		}
		void StartWaitingForCompletion(object uiProvider,ICustomUIFilterDialogViewModel viewModel) {
			// A direct cast, so a null provider hooks nothing and any other type throws
			// InvalidCastException.
			selector = (ICustomUIFiltersTemplateSelectorContainer)uiProvider;
			if(selector != null) {
				selector.ItemSelected += selector_ItemSelected;
				selector.TemplateContainer.Tag = viewModel;
			}
		}
		void EndWaitingForCompletion() {
			if(selector != null) {
				selector.TemplateContainer.Tag = null;
				selector.ItemSelected -= selector_ItemSelected;
				selector = null;
			}
		}
		void selector_ItemSelected(object sender, EventArgs e) {
			EndWaitingForCompletion();
			SetComplete();
		}
		void SetComplete() {
			if(completionSource != null)
				completionSource.SetResult(true);
			// Cleared after completing, so a later SetCancel or SetComplete does nothing.
			completionSource = null;
		}
		void SetCancel() {
			if(completionSource != null)
				completionSource.SetCanceled();
			completionSource = null;
		}
	}
}
