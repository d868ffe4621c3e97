/*
 * Base of an operation that runs DoWork on a worker thread. Start begins it; a second Start while it
 * runs throws AlreadyRunningException. Cancel asks DoWork to stop through CancelRequested. Completed,
 * Canceled and Failed, and whatever a subclass fires through FireAsync, reach their handlers through
 * the ISynchronizeInvoke given to the constructor, or on the worker thread when that is null.
 */
using System;
using System.ComponentModel;
using System.Threading;

namespace selmevio.altaVex
{
    public abstract class AsyncOperation
    {
        private ISynchronizeInvoke target;
        private bool isRunning;
        private volatile bool cancelRequested;

        public event EventHandler Completed;
        public event EventHandler Canceled;
        public event ThreadExceptionEventHandler Failed;

        protected AsyncOperation(ISynchronizeInvoke target)
        {
            this.target = target;
        }

        public bool CancelRequested
        {
            get { return cancelRequested; }
        }

        public void Start()
        {
            lock (this)
            {
                if (isRunning) throw new AlreadyRunningException();
                isRunning = true;
                cancelRequested = false;
            }
            Thread worker = new Thread(Run);
            worker.IsBackground = true;
            worker.Start();
        }

        public void Cancel()
        {
            cancelRequested = true;
        }

        protected abstract void DoWork();

        private void Run()
        {
            Exception error = null;
            try { DoWork(); }
            catch (Exception e) { error = e; }
            lock (this) isRunning = false;
            if (error != null) FireAsync(Failed, this, new ThreadExceptionEventArgs(error));
            else if (cancelRequested) FireAsync(Canceled, this, EventArgs.Empty);
            else FireAsync(Completed, this, EventArgs.Empty);
        }

        protected void FireAsync(Delegate handler, params object[] args)
        {
            if (handler == null) return;
            if (target != null && target.InvokeRequired) target.BeginInvoke(handler, args);
            else handler.DynamicInvoke(args);
        }
    }
}
