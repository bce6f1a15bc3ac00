/*
 * Runs a set of work functions on BackgroundWorker instances, either all at once or one after
 * another, and tracks the group's progress in Status. The constructor chain builds the shared
 * worker list once. Start then launches every worker, or in serial mode only the first. Each
 * worker's completion handler decides whether the group is finished and, in serial mode, starts
 * the next worker with the stored argument. The optional timer and Stopp both end up in
 * StoppeAlleBackgroundWorker, which sets a stop status before requesting cancellation. Errors from
 * work functions are collected in Exceptions and not rethrown.
 */
namespace Galnelio.Practices.asynch
{
    using System;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Linq;
    using System.Timers;

    public class BackgroundWorkerGroup
    {
        #region delegates

        /// <summary>
        /// Signature of one work function: it gets the argument passed to Start, and to react to a
        /// stop it must poll FuncCancellationPending itself.
        /// </summary>
        public delegate void DelegateDoWork(DoWorkArgument p_Argument);

        #endregion

        private readonly System.Timers.Timer m_TimerRuntime;

        private readonly List<BackgroundWorker> m_BackgroundWorkers;

        private readonly bool m_DoWorkSeriell;

        /// <summary>
        /// Position of the running worker in serial mode: -1 before Start, then 0 to Count-1, and
        /// Count once the chain has ended or was stopped.
        /// </summary>
        private int m_IndexBackgroundWorker;

        /// <summary>
        /// Used only in serial mode, because later workers are started from completion handlers
        /// that no longer have Start's parameter.
        /// </summary>
        private object m_ArgumentForDoWork;

        public BackgroundWorkerGroupStatus Status { get; private set; }

        /// <summary>
        /// Errors thrown by work functions, in completion order; this class only adds to the list
        /// and never clears it between runs.
        /// </summary>
        public List<Exception> Exceptions { get; private set; }

        public int AnzahlBackgroundWorkerInGroup
        {
            get
            {
                if (m_BackgroundWorkers != null)
                {
                    return m_BackgroundWorkers.Count;
                }
                return 0;
            }
        }

        public bool IsBusy
        {
            get
            {
                if (m_BackgroundWorkers != null && this.Status != BackgroundWorkerGroupStatus.NotStarted)
                {
                    // wenn DoWorkSeriell ist das RunWorkerCompleted-Event zwischen
                    if (this.m_DoWorkSeriell || !m_BackgroundWorkers.Any(p_BackgroundWorker => p_BackgroundWorker.IsBusy))
                    {
                        // In serial mode a worker has already finished when its completion handler
                        // runs, so busy-ness comes from the index: with 3 workers the group counts
                        // as busy until the index reaches 3. In parallel mode this branch is
                        // reached only when no worker is busy.
                        return this.m_DoWorkSeriell ? this.m_IndexBackgroundWorker < m_BackgroundWorkers.Count : false;
                    }
                    return true;
                }

                return false;
            }
        }

        private BackgroundWorkerGroup()
        {
            m_IndexBackgroundWorker = -1;
            m_DoWorkSeriell = false;
            this.Status = BackgroundWorkerGroupStatus.NotStarted;
            this.Exceptions = new List<Exception>();
            m_BackgroundWorkers = new List<BackgroundWorker>();
        }

        private BackgroundWorkerGroup(int p_MaxRuntimeInMillisekunden)
            : this()
        {
            // Zero or a negative value means no time limit; m_TimerRuntime then stays null and
            // Start skips it.
            if (p_MaxRuntimeInMillisekunden <= 0)
            {
                return;
            }
            // Sobald die maximale Verarbeitungszeit erreicht ist sollen alle BackgroundWorker gestoppt werden.
            m_TimerRuntime = new Timer(p_MaxRuntimeInMillisekunden);
            // The timer fires once because the handler stops it first, and it cancels only a group
            // that is still busy, so a finished run keeps Finished.
            m_TimerRuntime.Elapsed += delegate
            {
                m_TimerRuntime.Stop();
                if (this.IsBusy)
                {
                    StoppeAlleBackgroundWorker(BackgroundWorkerGroupStatus.StoppedByTimer);
                }
            };
        }

        public BackgroundWorkerGroup(IEnumerable<DelegateDoWork> p_DoWorkFunctions, int p_MaxRuntimeInMillisekunden = 0)
            : this(p_MaxRuntimeInMillisekunden)
        {
            if (p_DoWorkFunctions == null)
            {
                throw new ArgumentNullException("p_DoWorkFunctions");
            }

            foreach (DelegateDoWork doWork in p_DoWorkFunctions)
            {
                // Null entries are skipped, so the group can hold fewer workers than delegates
                // given.
                if (doWork != null)
                {
                    var bgw = new BackgroundWorker
                    {
                        WorkerReportsProgress = false,
                        WorkerSupportsCancellation = true,
                    };
                    // A local copy per iteration gives each DoWork closure its own delegate rather
                    // than the shared loop variable.
                    DelegateDoWork worker = doWork;
                    bgw.DoWork += delegate(object p_Sender, DoWorkEventArgs p_Args)
                    {
                        worker(new DoWorkArgument
                        {
                            Data = p_Args.Argument,
                            FuncCancellationPending = () => bgw.CancellationPending
                        });
                    };
                    bgw.RunWorkerCompleted += delegate(object p_Sender, RunWorkerCompletedEventArgs p_Args)
                    {
                        if (p_Args.Error != null)
                        {
                            HandleException(p_Args.Error);
                        }
                        // In parallel mode the completing worker no longer counts as busy, so the
                        // last one to finish moves Running to Finished. A stopped group keeps its
                        // stop status.
                        if (!this.IsBusy && Status == BackgroundWorkerGroupStatus.Running)
                        {
                            Status = BackgroundWorkerGroupStatus.Finished;
                        }

                        if (m_DoWorkSeriell)
                        {
                            // Nach einem Stopp wird kein weiterer BackgroundWorker gestartet.
                            this.m_IndexBackgroundWorker = Status == BackgroundWorkerGroupStatus.Running ? this.m_IndexBackgroundWorker + 1 : m_BackgroundWorkers.Count;
                            // Example with three workers: after worker 0 completes, the index
                            // becomes 1 and worker 1 starts. After worker 2 completes, it becomes
                            // 3 and the group is marked Finished.
                            if (this.m_IndexBackgroundWorker < m_BackgroundWorkers.Count)
                            {
                                m_BackgroundWorkers[m_IndexBackgroundWorker].RunWorkerAsync(m_ArgumentForDoWork);
                            }
                            else if (Status == BackgroundWorkerGroupStatus.Running)
                            {
                                Status = BackgroundWorkerGroupStatus.Finished;
                            }
                        }
                    };
                    this.m_BackgroundWorkers.Add(bgw);
                }
            }
        }

        public BackgroundWorkerGroup(bool p_DoWorkSeriell, IEnumerable<DelegateDoWork> p_DoWorkFunctions, int p_MaxRuntimeInMillisekunden = 0)
            : this(p_DoWorkFunctions, p_MaxRuntimeInMillisekunden)
        {
            // Assigned after the chained constructors attached their handlers; those read the
            // field when they run, so they see this value.
            this.m_DoWorkSeriell = p_DoWorkSeriell;
        }

        private void HandleException(Exception p_Exception)
        {
            Exceptions.Add(p_Exception);
        }

        /// <summary>
        /// Die Verarbeitungsfunktion(en) mit diesem Parameter <see cref="p_ArgumentForDoWork" /> aufrufen.
        /// </summary>
        /// <param name="p_ArgumentForDoWork"></param>
        public void Start(object p_ArgumentForDoWork)
        {
            // Status is set before any worker starts, so no completion handler sees NotStarted. In
            // serial mode with no workers, First throws InvalidOperationException.
            Status = BackgroundWorkerGroupStatus.Running;
            if (m_DoWorkSeriell)
            {
                this.m_IndexBackgroundWorker = 0;
                m_ArgumentForDoWork = p_ArgumentForDoWork;
                m_BackgroundWorkers.First().RunWorkerAsync(p_ArgumentForDoWork);
            }
            else
            {
                foreach (BackgroundWorker bgw in m_BackgroundWorkers)
                {
                    bgw.RunWorkerAsync(p_ArgumentForDoWork);
                }
            }

            if (m_TimerRuntime != null)
            {
                // The time limit counts from here, after the workers were launched.
                m_TimerRuntime.Start();
            }
        }

        /// <summary>
        /// Verarbeitung in allen BackgroundWorkern anhalten.
        /// </summary>
        public void Stopp()
        {
            if (!this.IsBusy)
            {
                return;
            }
            StoppeAlleBackgroundWorker(BackgroundWorkerGroupStatus.AbortByUser);
        }

        /// <summary>
        /// Verarbeitung in allen BackgroundWorkern anhalten.
        /// </summary>
        /// <param name="p_BackgroundWorkerGroupStatus"></param>
        private void StoppeAlleBackgroundWorker(BackgroundWorkerGroupStatus p_BackgroundWorkerGroupStatus)
        {
            // Status changes before cancellation is requested, so completion handlers that run
            // afterwards neither mark the group Finished nor start the next serial worker.
            Status = p_BackgroundWorkerGroupStatus;
            foreach (BackgroundWorker bgw in m_BackgroundWorkers)
            {
                // CancelAsync only sets CancellationPending; a work function keeps running until
                // it checks FuncCancellationPending and returns.
                bgw.CancelAsync();
            }
        }

    }
}
