/*
 * Tests BackgroundWorkerGroup, which runs DelegateDoWork delegates with one shared argument,
 * either side by side or, with a leading true, one after another. It reports Status, IsBusy and
 * the exceptions the workers threw. Worker builds a delegate that logs its start with the
 * argument, sleeps, and logs its end into a queue shared by the worker threads. WaitWhileBusy
 * polls the group until it is idle. Further tests cover the time limit given as the last
 * constructor argument and Stopp, which workers notice through FuncCancellationPending.
 */
using System;
using System.Collections.Concurrent;
using System.Diagnostics;
using System.Linq;
using System.Threading;
using Galnelio.Practices.asynch;
using Xunit;

namespace Galnelio.Practices.Tests
{
    public class BackgroundWorkerGroupTests
    {
        private static void WaitWhileBusy(BackgroundWorkerGroup p_Group)
        {
            var stopwatch = Stopwatch.StartNew();
            // The loop ends once the group is neither busy nor Running, or after 10 s, so a group
            // that never finishes fails the asserts that follow.
            while ((p_Group.IsBusy || p_Group.Status == BackgroundWorkerGroupStatus.Running) && stopwatch.ElapsedMilliseconds < 10000)
            {
                Thread.Sleep(20);
            }
        }

        private static BackgroundWorkerGroup.DelegateDoWork Worker(ConcurrentQueue<string> p_Log, string p_Name, int p_Millisekunden)
        {
            return p_Argument =>
            {
                p_Log.Enqueue(p_Name + " start " + p_Argument.Data);
                Thread.Sleep(p_Millisekunden);
                p_Log.Enqueue(p_Name + " end");
            };
        }

        [Fact]
        public void Parallel_AllWorkersRunSideBySide()
        {
            var log = new ConcurrentQueue<string>();
            var group = new BackgroundWorkerGroup(new[] { Worker(log, "a", 300), Worker(log, "b", 300) });

            group.Start(7);
            // After 150 ms both 300 ms workers still sleep, so the group must be busy. Only the
            // first two entries are compared, sorted, because parallel starts may log in either
            // order.
            Thread.Sleep(150);
            Assert.True(group.IsBusy);
            WaitWhileBusy(group);

            Assert.Equal(BackgroundWorkerGroupStatus.Finished, group.Status);
            Assert.Equal(new[] { "a start 7", "b start 7" }, log.Take(2).OrderBy(s => s));
            Assert.Empty(group.Exceptions);
        }

        [Fact]
        public void Seriell_WorkersRunOneAfterAnother_AndAnExceptionIsCollected()
        {
            var log = new ConcurrentQueue<string>();
            BackgroundWorkerGroup.DelegateDoWork throwing = p_Argument => { throw new InvalidOperationException("kaputt"); };
            // The throwing worker sits between a and b. The test expects a to finish before b
            // starts, b to run despite the exception, and the exception to be collected rather
            // than rethrown.
            var group = new BackgroundWorkerGroup(true, new[] { Worker(log, "a", 100), throwing, Worker(log, "b", 50) });

            group.Start("x");
            WaitWhileBusy(group);

            Assert.Equal(BackgroundWorkerGroupStatus.Finished, group.Status);
            Assert.Equal(new[] { "a start x", "a end", "b start x", "b end" }, log);
            Assert.Equal("kaputt", Assert.Single(group.Exceptions).Message);
        }

        [Fact]
        public void TimeLimit_StopsAWorkerThatRunsTooLong()
        {
            BackgroundWorkerGroup.DelegateDoWork endless = p_Argument =>
            {
                while (!p_Argument.FuncCancellationPending())
                {
                    Thread.Sleep(10);
                }
            };
            // The endless worker stops only when cancellation is requested, so StoppedByTimer
            // shows that the time limit of 200 made that request.
            var group = new BackgroundWorkerGroup(new[] { endless }, 200);

            group.Start(null);
            WaitWhileBusy(group);

            Assert.Equal(BackgroundWorkerGroupStatus.StoppedByTimer, group.Status);
            Assert.False(group.IsBusy);
        }

        [Fact]
        public void TimeLimit_LeavesAFinishedGroupFinished()
        {
            var log = new ConcurrentQueue<string>();
            var group = new BackgroundWorkerGroup(new[] { Worker(log, "a", 10) }, 300);

            group.Start(null);
            WaitWhileBusy(group);
            // Waiting past the limit of 300 checks that the timer, when it fires after the group
            // has ended, leaves Finished as it is.
            Thread.Sleep(500);

            Assert.Equal(BackgroundWorkerGroupStatus.Finished, group.Status);
        }

        [Fact]
        public void Stopp_SeriellDoesNotStartTheNextWorker()
        {
            var log = new ConcurrentQueue<string>();
            BackgroundWorkerGroup.DelegateDoWork waiting = p_Argument =>
            {
                while (!p_Argument.FuncCancellationPending())
                {
                    Thread.Sleep(10);
                }
            };
            var group = new BackgroundWorkerGroup(true, new[] { waiting, Worker(log, "b", 10) });

            group.Start(null);
            // The 100 ms sleep lets the first worker start before Stopp. The 200 ms sleep
            // afterwards gives b time to appear in the log if the group still started it.
            Thread.Sleep(100);
            group.Stopp();
            WaitWhileBusy(group);
            Thread.Sleep(200);

            Assert.Equal(BackgroundWorkerGroupStatus.AbortByUser, group.Status);
            Assert.Empty(log);
            Assert.False(group.IsBusy);
        }
    }
}
