/*
 * Queues commands to be applied later to a splash form. There are generic enum commands with an
 * argument, and caption or description updates that take effect only when the target is a
 * WaitForm. Execute replays the queue in insertion order without dequeuing. The same commands
 * therefore run again on any later Execute until Clear or Dispose empties the queue.
 */
using System;
using System.Collections.Generic;
using DevExpress.XtraSplashForm;
using DevExpress.XtraWaitForm;

namespace DevExpress.XtraSplashScreen {
    public class PostponedCommandManager : IDisposable {
        readonly Queue<PostponedCommandBase> queue;
        public PostponedCommandManager() {
            queue = new Queue<PostponedCommandBase>();
        }
        public void AddSendCommand(Enum cmd, object arg) {
            Queue.Enqueue(new CommonPostponedCommand(cmd, arg));
        }
        public void AddSetWaitFormCaption(string caption) {
            Queue.Enqueue(new SetCaptionPostponedCommand(caption));
        }
        public void AddWaitFormDescription(string description) {
            Queue.Enqueue(new SetDescriptionPostponedCommand(description));
        }
        public static void Execute(PostponedCommandManager manager, SplashFormBase form) {
            // Commands are invoked through the interface so each one's protected ExecuteCore runs.
            // Null entries, which only a subclass could add through the protected Queue, are
            // skipped.
            foreach(IPostponedCommandExecutable command in manager.Queue) {
                if(command != null)
                    command.Execute(form);
            }
        }
        public void Dispose() {
            Clear();
        }
        public void Clear() {
            Queue.Clear();
        }
        protected Queue<PostponedCommandBase> Queue { get { return queue; } }
    }

    public abstract class PostponedCommandBase : IPostponedCommandExecutable {
        protected abstract void ExecuteCore(SplashFormBase form);
        /// <summary>
        /// The explicit implementation keeps Execute off the public surface of commands, so it is
        /// reached only through IPostponedCommandExecutable.
        /// </summary>
        void IPostponedCommandExecutable.Execute(SplashFormBase form) {
            ExecuteCore(form);
        }
    }

    public class CommonPostponedCommand : PostponedCommandBase {
        readonly Enum cmd;
        readonly object arg;
        public CommonPostponedCommand(Enum cmd, object arg) {
            this.cmd = cmd; this.arg = arg;
        }
        protected override void ExecuteCore(SplashFormBase form) {
            // Cmd and Arg are handed over unchanged; their meaning is decided by the form's
            // ProcessCommand.
            form.ProcessCommand(Cmd, Arg);
        }
        public Enum Cmd { get { return cmd; } }
        public object Arg { get { return arg; } }
    }

    public class SetCaptionPostponedCommand : PostponedCommandBase {
        readonly string caption;
        public SetCaptionPostponedCommand(string caption) {
            this.caption = caption;
        }
        protected override void ExecuteCore(SplashFormBase form) {
            // A target that is not a WaitForm ignores the caption, so queuing this for a plain
            // splash form has no effect.
            var wform = form as WaitForm;
            if (wform != null) wform.SetCaption(Caption);
        }
        public string Caption { get { return caption; } }
    }

    public class SetDescriptionPostponedCommand : PostponedCommandBase {
        readonly string description;
        public SetDescriptionPostponedCommand(string description) {
            this.description = description;
        }
        protected override void ExecuteCore(SplashFormBase form) {
            var wform = form as WaitForm;
            if (wform != null) wform.SetDescription(Description);
        }
        public string Description { get { return description; } }
    }
}
