// Stand-in for the imaging library's threading control: events that threads signal and wait for.
using System;
using System.Collections.Generic;
using System.Threading;
using Matrox.ActiveMIL;

namespace AxMatrox.ActiveMIL
{
    public class AxMThreading : AxMControl
    {
        private const int Infinite = 0x10000000;

        public ThreadingEvents Events { get; } = new ThreadingEvents();

        /// <summary>The settings of the library's threads, by number.</summary>
        public ThreadList Threads { get; } = new ThreadList();

        /// <summary>A software trigger: nothing here waits for one, so it returns at once.</summary>
        public void Wait(ThrWaitOptionConstants Operation) { }

        /// <summary>Waits until the event of that number is signalled, or the timeout (ms; 0x10000000: none) passes.</summary>
        public void Wait(ThrWaitOptionConstants Operation, int EventIndex, int Timeout)
        {
            var signal = ((ThreadingEvent)Events.Item(EventIndex)).Signal;
            signal.WaitOne(Timeout == Infinite ? System.Threading.Timeout.Infinite : Timeout);
        }
    }
}

namespace Matrox.ActiveMIL
{
    /// <summary>The threading control's events, each known by the number Add returns (from 1).</summary>
    public class ThreadingEvents
    {
        private readonly Dictionary<int, ThreadingEvent> events = new Dictionary<int, ThreadingEvent>();
        private int last;

        /// <summary>Adds an event in the state given; an automatic one is reset by the wait it ends.</summary>
        public int Add(ThrStateConstants State, bool AutoReset)
        {
            var added = new ThreadingEvent(AutoReset ? (EventWaitHandle)new AutoResetEvent(false) : new ManualResetEvent(false));
            added.SetState(State);
            lock (events) { events[++last] = added; return last; }
        }

        public IThreadingEvent Item(int Index) { lock (events) return events[Index]; }

        /// <summary>Removes the event of that number, or all of them for -1.</summary>
        public void Remove(int Index)
        {
            lock (events) { if (Index == -1) events.Clear(); else events.Remove(Index); }
        }
    }

    public class ThreadList
    {
        private readonly Dictionary<int, ThreadSettings> threads = new Dictionary<int, ThreadSettings>();

        public ThreadSettings this[int Index]
        {
            get { lock (threads) return threads.TryGetValue(Index, out var settings) ? settings : threads[Index] = new ThreadSettings(); }
        }
    }

    public class ThreadSettings
    {
        public ThrBusMasterCopyModeConstants BusMasterCopyMode { get; set; }
    }

    public class ThreadingEvent : IThreadingEvent
    {
        internal readonly EventWaitHandle Signal;

        internal ThreadingEvent(EventWaitHandle signal) { Signal = signal; }

        public void SetState(ThrStateConstants State)
        {
            if (State == ThrStateConstants.M_SIGNALED) Signal.Set(); else Signal.Reset();
        }
    }
}
