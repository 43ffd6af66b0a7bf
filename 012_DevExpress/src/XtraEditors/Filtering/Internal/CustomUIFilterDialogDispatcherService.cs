/*
 * Runs actions on a synchronization context captured at construction and exposes a task scheduler
 * that posts to the same context. Queue posts an action together with its TaskCompletionSource to
 * that context, and Execute completes or faults the returned task once the action has run there.
 * The nested scheduler posts each queued task to that context, one task at a time.
 */
using System;
using System.Collections.Generic;
using System.Security;
using System.Threading;
using System.Threading.Tasks;
using DevExpress.Data.Helpers;
using DevExpress.Utils.Filtering.Internal;

namespace DevExpress.XtraEditors.Filtering.Internal {
	public sealed class CustomUIFilterDialogDispatcherService : ICustomUIFilterDialogDispatcherService {
		private readonly SynchronizationContext context;
		private readonly CapturedContextTaskScheduler contextTaskScheduler;
		private readonly SendOrPostCallback executeCallback;
		public CustomUIFilterDialogDispatcherService() {
			// The captured context may be null; Queue checks for it before posting.
			context = SyncHelper.TryCaptureSynchronizationContext();
			// Created once and reused by every Queue call.
			executeCallback = Execute;
			contextTaskScheduler = new CapturedContextTaskScheduler(context);
		}
		Task ICustomUIFilterDialogDispatcherService.Queue(Action action) {
			var tcs = new TaskCompletionSource<bool>();
			// With no captured context nothing is posted, so the returned task stays pending.
			if(context != null) context.Post(executeCallback, new Tuple<Action, TaskCompletionSource<bool>>(action, tcs));
			return tcs.Task;
		}
		static void Execute(object state) {
			// The state is the tuple built in Queue; a null action just completes the task with
			// true.
			var tupleState = (Tuple<Action, TaskCompletionSource<bool>>)state;
			try {
				tupleState.Item1?.Invoke();
			} catch(Exception e) {
				tupleState.Item2.SetException(e);
				return;
			}
			// Completion is signalled only after the action returns; if it throws, the task is
			// faulted with that exception.
			tupleState.Item2.SetResult(true);
		}
		TaskScheduler ICustomUIFilterDialogDispatcherService.TaskScheduler { get { return contextTaskScheduler; } }
		sealed class CapturedContextTaskScheduler : TaskScheduler {
			private readonly SynchronizationContext context;
			private readonly SendOrPostCallback queuedTaskCallback;
			[SecuritySafeCritical]
			public CapturedContextTaskScheduler(SynchronizationContext context) {
				this.context = context;
				queuedTaskCallback = ExecuteTask;
			}
			public sealed override int MaximumConcurrencyLevel { get { return 1; } }
			[SecurityCritical]
			protected sealed override IEnumerable<Task> GetScheduledTasks() { return null; }
			[SecurityCritical]
			protected sealed override bool TryExecuteTaskInline(Task task, bool taskWasPreviouslyQueued) { return TryExecuteTask(task); }
			[SecurityCritical]
			protected sealed override void QueueTask(Task task) { context.Post(queuedTaskCallback, task); }
			[SecurityCritical]
			private void ExecuteTask(object state) { TryExecuteTask((Task)state); }
		}
	}
}
