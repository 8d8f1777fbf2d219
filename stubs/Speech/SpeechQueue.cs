// Stand-in for the speech output of SAPI 5 (SpeechLib) and of the Microsoft Agent character, which
// compiles it too: not the vendor's code.
// Speech requests run one after another on a worker; each step waits a time proportional to its
// words, then its event is posted to the UI thread. Clear drops every request and event not yet raised.
using System;
using System.Collections.Generic;
using System.Threading;
using System.Threading.Tasks;

namespace SpeechLib
{
    internal sealed class SpeechQueue
    {
        internal const int MsPerWord = 20;

        private readonly SynchronizationContext ui;
        private readonly object gate = new object();
        private Task tail = Task.FromResult(0);
        private int generation;

        public SpeechQueue(SynchronizationContext ui)
        {
            this.ui = ui;
        }

        public void Add(string shown, List<KeyValuePair<int, Action>> steps)
        {
            lock (gate)
            {
                int gen = generation;
                tail = tail.ContinueWith(t => Run(gen, shown, steps), TaskScheduler.Default);
            }
        }

        // A synchronous request: waits for the queue, then raises its events itself, directly when
        // called on the UI thread (that thread is blocked here, so posting to it would deadlock).
        public void RunNow(string shown, List<KeyValuePair<int, Action>> steps, bool onUiThread)
        {
            Task last;
            lock (gate)
            {
                last = tail;
            }
            last.Wait();
            if (shown.Length > 0)
            {
                Console.WriteLine(shown);
            }
            foreach (KeyValuePair<int, Action> step in steps)
            {
                Thread.Sleep(step.Key * MsPerWord);
                Action raise = step.Value;
                if (raise == null)
                {
                    continue;
                }
                if (onUiThread)
                {
                    raise();
                }
                else
                {
                    ui.Send(state => raise(), null);
                }
            }
        }

        public void Clear()
        {
            lock (gate)
            {
                generation++;
                Monitor.PulseAll(gate);
            }
        }

        private bool Current(int gen)
        {
            return gen == Volatile.Read(ref generation);
        }

        private void Run(int gen, string shown, List<KeyValuePair<int, Action>> steps)
        {
            if (!Current(gen))
            {
                return;
            }
            if (shown.Length > 0)
            {
                Console.WriteLine(shown);
            }
            foreach (KeyValuePair<int, Action> step in steps)
            {
                // Clear wakes the wait, so a purge cuts the speech short.
                lock (gate)
                {
                    if (Current(gen))
                    {
                        Monitor.Wait(gate, step.Key * MsPerWord);
                    }
                }
                if (!Current(gen))
                {
                    return;
                }
                Action raise = step.Value;
                if (raise == null)
                {
                    continue;
                }
                ui.Post(state =>
                {
                    if (Current(gen))
                    {
                        raise();
                    }
                }, null);
            }
        }
    }
}
