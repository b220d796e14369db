/*
 * Connects .NET event handlers to a COM connection point. Each add_ method advises a new
 * _DZalraLinEvents_SinkHelper on that point and stores the handler on it. Each remove_ method
 * finds the matching helper and unadvises it. The object passed to the constructor is kept as the
 * container, and the connection point is looked up lazily by Init on the first subscription.
 * Helpers of every event kind share one ArrayList, and each helper holds one cookie and one
 * delegate. When the last helper is removed, the point is released and both the point and the list
 * go back to null, so the next add_ call starts over with Init.
 */
namespace ObreRa
{
    using System;
    using System.Collections;
    using System.Diagnostics.CodeAnalysis;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Security;
    using System.Security.Permissions;
    using System.Threading;
    
    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    internal sealed partial class _DZalraLinEvents_EventProvider : _DZalraLinEvents_Event, IDisposable
    {
        /// <summary>
        /// Set once by the constructor from the object it was given; Init asks it for the
        /// connection point whenever m_ConnectionPoint is null.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Every advised helper of any event kind, in the order added. It is null until the first
        /// add_ call runs Init and null again after the last helper is removed, which is why each
        /// remove_ method tests it before use.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Found by Init and released by whichever remove_ method takes out the last helper; the
        /// add_ methods treat null as the signal to call Init again.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Finds the connection point for one fixed outgoing interface id and starts an empty
        /// helper list. It is called only from the add_ methods, under their lock, and only when
        /// m_ConnectionPoint is null. In the shown code that is before the first subscription and
        /// after the last helper has been removed.
        /// </summary>
        private void Init()
        {
            IConnectionPoint pPoint = null;
            // The interface id is built from a fixed 16-byte array; Advise on the point found for
            // it expects sinks that support that interface.
            Guid riid = new Guid(new byte[] { 0xf8, 0x51, 0x35, 0x8e, 0x16, 0xcd, 0x65, 0x4f, 0x9f, 0x67, 0x43, 0x51, 0x56, 0xa1, 0x3e, 0x86 });
            // The id is passed by ref because the COM signature takes a pointer to it. If the
            // container has no such point the call throws before either field is assigned, so the
            // calling add_ method leaves through its finally with the provider unchanged.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref riid, out pPoint);
            this.m_ConnectionPoint = (IConnectionPoint) pPoint;
            // A new, empty list; the add_ method that called Init appends its helper right after
            // this returns.
            this.m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Subscribes a handler by giving it its own sink connection. It takes the lock, calls Init
        /// if there is no connection point yet, advises a new helper, and records the returned
        /// cookie and the handler on it. Adding the same handler twice creates two helpers and two
        /// connections.
        /// </summary>
        public void add_ProcessStarted(_DZalraLinEvents_ProcessStartedEventHandler handler)
        {
            // Locking on the provider itself serializes this with every other add_ and remove_
            // method, so Init runs at most once per cycle and the list is not changed by two
            // threads at once.
            Monitor.Enter(this);
            try
            {
                // Null both before the first subscription and after the last helper was removed;
                // either way Init must run before Advise can be called.
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                // One helper per handler; only its ProcessStarted delegate field is set, so the
                // other remove_ methods pass over it.
                _DZalraLinEvents_SinkHelper helper = new _DZalraLinEvents_SinkHelper();
                int dwCookie = 0;
                // Advise returns the cookie that identifies this connection. If Advise throws, the
                // helper never reaches the list and the finally still releases the lock.
                this.m_ConnectionPoint.Advise(helper, out dwCookie);
                // Kept on the helper because the matching remove_ method needs it for Unadvise.
                helper.m_dwCookie = dwCookie;
                helper.m_ProcessStartedDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                // In finally so that an exception from Init or Advise does not leave the provider
                // locked.
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same steps as add_ProcessStarted, but the handler goes into m_ProcessEndedDelegate, the
        /// field remove_ProcessEnded compares against.
        /// </summary>
        public void add_ProcessEnded(_DZalraLinEvents_ProcessEndedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _DZalraLinEvents_SinkHelper helper = new _DZalraLinEvents_SinkHelper();
                int dwCookie = 0;
                // A second call to this method advises a second helper, so the source sees one
                // sink per attached handler, not one per event kind.
                this.m_ConnectionPoint.Advise(helper, out dwCookie);
                helper.m_dwCookie = dwCookie;
                helper.m_ProcessEndedDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes an OnError handler. The helper is advised before its delegate is stored, and
        /// it then joins the shared list that holds helpers of all event kinds.
        /// </summary>
        public void add_OnError(_DZalraLinEvents_OnErrorEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _DZalraLinEvents_SinkHelper helper = new _DZalraLinEvents_SinkHelper();
                int dwCookie = 0;
                // With n handlers attached across all kinds, the same point holds n advised sinks
                // and the list holds n helpers.
                this.m_ConnectionPoint.Advise(helper, out dwCookie);
                helper.m_dwCookie = dwCookie;
                helper.m_OnErrorDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes a FileCompressed handler in the same lock-Init-advise-record order; only
        /// m_FileCompressedDelegate is set on the new helper.
        /// </summary>
        public void add_FileCompressed(_DZalraLinEvents_FileCompressedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                // Init is called here, inside the lock, so two threads subscribing at once cannot
                // both find the point.
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _DZalraLinEvents_SinkHelper helper = new _DZalraLinEvents_SinkHelper();
                int dwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out dwCookie);
                helper.m_dwCookie = dwCookie;
                helper.m_FileCompressedDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes a FileStartedCompressing handler through its own helper and cookie;
        /// remove_FileStartedCompressing later finds it by that delegate field.
        /// </summary>
        public void add_FileStartedCompressing(_DZalraLinEvents_FileStartedCompressingEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _DZalraLinEvents_SinkHelper helper = new _DZalraLinEvents_SinkHelper();
                int dwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out dwCookie);
                helper.m_dwCookie = dwCookie;
                helper.m_FileStartedCompressingDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes a FilePartCompressed handler. The helper is added to the list only after
        /// Advise succeeds, so every listed helper has a valid cookie.
        /// </summary>
        public void add_FilePartCompressed(_DZalraLinEvents_FilePartCompressedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _DZalraLinEvents_SinkHelper helper = new _DZalraLinEvents_SinkHelper();
                int dwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out dwCookie);
                helper.m_dwCookie = dwCookie;
                helper.m_FilePartCompressedDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes a FileStartedDecompressing handler with its own helper; the list position it
        /// gets does not matter, because removal searches by delegate.
        /// </summary>
        public void add_FileStartedDecompressing(_DZalraLinEvents_FileStartedDecompressingEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _DZalraLinEvents_SinkHelper helper = new _DZalraLinEvents_SinkHelper();
                int dwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out dwCookie);
                helper.m_dwCookie = dwCookie;
                helper.m_FileStartedDecompressingDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes a FileDecompressed handler; the cookie and the delegate are written to the
        /// helper before it is added to the list.
        /// </summary>
        public void add_FileDecompressed(_DZalraLinEvents_FileDecompressedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _DZalraLinEvents_SinkHelper helper = new _DZalraLinEvents_SinkHelper();
                int dwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out dwCookie);
                helper.m_dwCookie = dwCookie;
                helper.m_FileDecompressedDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes a FilePartDecompressed handler through a new advised helper that carries only
        /// m_FilePartDecompressedDelegate.
        /// </summary>
        public void add_FilePartDecompressed(_DZalraLinEvents_FilePartDecompressedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _DZalraLinEvents_SinkHelper helper = new _DZalraLinEvents_SinkHelper();
                int dwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out dwCookie);
                helper.m_dwCookie = dwCookie;
                helper.m_FilePartDecompressedDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes a FileInfo handler; if this is the first helper since the last release, Init
        /// first finds the point again and makes a new list.
        /// </summary>
        public void add_FileInfo(_DZalraLinEvents_FileInfoEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _DZalraLinEvents_SinkHelper helper = new _DZalraLinEvents_SinkHelper();
                int dwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out dwCookie);
                helper.m_dwCookie = dwCookie;
                helper.m_FileInfoDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes a TotalProcessingFileSize handler with the same lock, lazy Init, Advise and
        /// record steps as the other add_ methods.
        /// </summary>
        public void add_TotalProcessingFileSize(_DZalraLinEvents_TotalProcessingFileSizeEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _DZalraLinEvents_SinkHelper helper = new _DZalraLinEvents_SinkHelper();
                int dwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out dwCookie);
                helper.m_dwCookie = dwCookie;
                helper.m_TotalProcessingFileSizeDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes a ProcessMessages handler; the helper created here is the one
        /// remove_ProcessMessages later unadvises by its cookie.
        /// </summary>
        public void add_ProcessMessages(_DZalraLinEvents_ProcessMessagesEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _DZalraLinEvents_SinkHelper helper = new _DZalraLinEvents_SinkHelper();
                int dwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out dwCookie);
                helper.m_dwCookie = dwCookie;
                helper.m_ProcessMessagesDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes a Statistics handler through a separate advised helper stored in the shared
        /// list.
        /// </summary>
        public void add_Statistics(_DZalraLinEvents_StatisticsEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _DZalraLinEvents_SinkHelper helper = new _DZalraLinEvents_SinkHelper();
                int dwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out dwCookie);
                helper.m_dwCookie = dwCookie;
                helper.m_StatisticsDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes an OnMultiDiskMessage handler; only m_OnMultiDiskMessageDelegate is filled in
        /// on its helper.
        /// </summary>
        public void add_OnMultiDiskMessage(_DZalraLinEvents_OnMultiDiskMessageEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _DZalraLinEvents_SinkHelper helper = new _DZalraLinEvents_SinkHelper();
                int dwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out dwCookie);
                helper.m_dwCookie = dwCookie;
                helper.m_OnMultiDiskMessageDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes a MultiDiskProcessStarted handler using the same pattern of one helper and
        /// one cookie per handler.
        /// </summary>
        public void add_MultiDiskProcessStarted(_DZalraLinEvents_MultiDiskProcessStartedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _DZalraLinEvents_SinkHelper helper = new _DZalraLinEvents_SinkHelper();
                int dwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out dwCookie);
                helper.m_dwCookie = dwCookie;
                helper.m_MultiDiskProcessStartedDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes a MultiDiskProcessEnded handler; adding it when the point is null triggers
        /// Init before Advise.
        /// </summary>
        public void add_MultiDiskProcessEnded(_DZalraLinEvents_MultiDiskProcessEndedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _DZalraLinEvents_SinkHelper helper = new _DZalraLinEvents_SinkHelper();
                int dwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out dwCookie);
                helper.m_dwCookie = dwCookie;
                helper.m_MultiDiskProcessEndedDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes a MultiDiskAction handler with its own helper, after which it counts toward
        /// the last-helper check in every remove_ method.
        /// </summary>
        public void add_MultiDiskAction(_DZalraLinEvents_MultiDiskActionEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _DZalraLinEvents_SinkHelper helper = new _DZalraLinEvents_SinkHelper();
                int dwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out dwCookie);
                helper.m_dwCookie = dwCookie;
                helper.m_MultiDiskActionDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Only tells the garbage collector to skip finalization. It does not call Unadvise or
        /// release the connection point, so advised helpers stay connected until their remove_
        /// methods run.
        /// </summary>
        public void Dispose()
        {
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Keeps the container for later without any call through it, so the connection point is
        /// looked up only on the first add_. The cast throws InvalidCastException if the object
        /// does not implement IConnectionPointContainer.
        /// </summary>
        public _DZalraLinEvents_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = (IConnectionPointContainer) container;
        }

        /// <summary>
        /// Unsubscribes by finding the first helper whose ProcessStarted delegate equals the
        /// handler, taking it out of the list and unadvising its cookie. A handler that was never
        /// added, or a call when no helper exists, does nothing. Only one helper is removed per
        /// call, so a handler added twice needs two removals.
        /// </summary>
        public void remove_ProcessStarted(_DZalraLinEvents_ProcessStartedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                // Null means no subscription exists since the last release, so there is nothing to
                // unadvise.
                if (this.m_aEventSinkHelpers != null)
                {
                    // Read once before the loop; the loop returns right after its only RemoveAt,
                    // and this same snapshot tells below whether the removed helper was the last
                    // one.
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        _DZalraLinEvents_SinkHelper helper = (_DZalraLinEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        // Helpers for other event kinds have this field null and are skipped.
                        // Delegate.Equals matches the same target and method, so a new delegate
                        // built from the same method on the same object still finds its helper.
                        if ((helper.m_ProcessStartedDelegate != null) && helper.m_ProcessStartedDelegate.Equals(handler))
                        {
                            // The helper leaves the list before Unadvise runs; if Unadvise throws,
                            // the helper stays out of the list and the finally still releases the
                            // lock.
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // count is the size before removal, so 1 means the list is now empty.
                            // For example, with helpers for ProcessStarted, OnError and
                            // Statistics, removing the ProcessStarted one sees count 3 and keeps
                            // the point. Removing the other two later ends with count 1 and the
                            // release.
                            if (count == 1)
                            {
                                // Drops this wrapper's reference on the connection point; nulling
                                // both fields afterwards makes the next add_ call run Init and
                                // find the point again.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            // Returns at once because the list has shifted and count is stale;
                            // only the first match is removed per call.
                            return;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first helper whose ProcessEnded delegate equals the handler, unadvising it
        /// by its cookie and releasing the point if it was the last helper of any kind.
        /// </summary>
        public void remove_ProcessEnded(_DZalraLinEvents_ProcessEndedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        _DZalraLinEvents_SinkHelper helper = (_DZalraLinEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        // The null test comes first so helpers added by other add_ methods, which
                        // leave this field unset, are passed over without calling Equals.
                        if ((helper.m_ProcessEndedDelegate != null) && helper.m_ProcessEndedDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // The count counts helpers of every kind, so removing the last
                            // ProcessEnded handler keeps the point while any other handler
                            // remains.
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            return;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one OnError subscription. If no helper matches, the loop ends and the method
        /// returns with the list and point unchanged.
        /// </summary>
        public void remove_OnError(_DZalraLinEvents_OnErrorEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        _DZalraLinEvents_SinkHelper helper = (_DZalraLinEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_OnErrorDelegate != null) && helper.m_OnErrorDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // A list holding exactly one helper means this removal empties it; the
                            // point is then released and both fields return to their state before
                            // any subscription.
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            return;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first helper carrying an equal FileCompressed delegate, unadvising it with
        /// the cookie stored by add_FileCompressed.
        /// </summary>
        public void remove_FileCompressed(_DZalraLinEvents_FileCompressedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        _DZalraLinEvents_SinkHelper helper = (_DZalraLinEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_FileCompressedDelegate != null) && helper.m_FileCompressedDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            // The cookie comes from the helper, not from the handler, because the
                            // source knows the connection only by the value Advise returned.
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            return;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one FileStartedCompressing subscription under the lock; calling it after the
        /// point was released returns at the null-list check.
        /// </summary>
        public void remove_FileStartedCompressing(_DZalraLinEvents_FileStartedCompressingEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        _DZalraLinEvents_SinkHelper helper = (_DZalraLinEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_FileStartedCompressingDelegate != null) && helper.m_FileStartedCompressingDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // For example, with a single FileStartedCompressing helper in the
                            // list, count is 1, so after Unadvise the point is released and the
                            // next add_ call must run Init again.
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            return;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first helper with an equal FilePartCompressed delegate; later duplicates of
        /// the same handler stay advised until further calls.
        /// </summary>
        public void remove_FilePartCompressed(_DZalraLinEvents_FilePartCompressedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        _DZalraLinEvents_SinkHelper helper = (_DZalraLinEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        // Equals on a multicast delegate compares the whole invocation list, so
                        // removal needs a delegate built with the same targets and methods in the
                        // same order.
                        if ((helper.m_FilePartCompressedDelegate != null) && helper.m_FilePartCompressedDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            return;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one FileStartedDecompressing subscription by delegate equality and unadvises its
        /// connection.
        /// </summary>
        public void remove_FileStartedDecompressing(_DZalraLinEvents_FileStartedDecompressingEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    // Taken before the search; because the search stops at the first match, each
                    // call makes at most one change to the list.
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        _DZalraLinEvents_SinkHelper helper = (_DZalraLinEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_FileStartedDecompressingDelegate != null) && helper.m_FileStartedDecompressingDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            return;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first helper whose FileDecompressed delegate equals the handler, then
        /// releases the point if that emptied the list.
        /// </summary>
        public void remove_FileDecompressed(_DZalraLinEvents_FileDecompressedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        _DZalraLinEvents_SinkHelper helper = (_DZalraLinEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_FileDecompressedDelegate != null) && helper.m_FileDecompressedDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            // Unadvise ends this connection only; the other helpers on the same
                            // point keep receiving calls.
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            return;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one FilePartDecompressed subscription; helpers of other kinds in the list are
        /// skipped by the null test on this field.
        /// </summary>
        public void remove_FilePartDecompressed(_DZalraLinEvents_FilePartDecompressedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        _DZalraLinEvents_SinkHelper helper = (_DZalraLinEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_FilePartDecompressedDelegate != null) && helper.m_FilePartDecompressedDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count == 1)
                            {
                                // Release happens only together with the final Unadvise, so the
                                // point stays held while any helper is advised through it.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            return;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first helper carrying an equal FileInfo delegate, following the same remove,
        /// unadvise, maybe-release order as the other remove_ methods.
        /// </summary>
        public void remove_FileInfo(_DZalraLinEvents_FileInfoEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        _DZalraLinEvents_SinkHelper helper = (_DZalraLinEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_FileInfoDelegate != null) && helper.m_FileInfoDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // With helpers for FileInfo and Statistics present, removing FileInfo
                            // sees count 2 and keeps the point for the Statistics helper.
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            return;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one TotalProcessingFileSize subscription; calling it with a handler that was
        /// never added leaves everything as it was.
        /// </summary>
        public void remove_TotalProcessingFileSize(_DZalraLinEvents_TotalProcessingFileSizeEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        _DZalraLinEvents_SinkHelper helper = (_DZalraLinEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_TotalProcessingFileSizeDelegate != null) && helper.m_TotalProcessingFileSizeDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            // The helper is already out of the list here, so the loop is not
                            // continued after this call.
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            return;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first helper whose ProcessMessages delegate equals the handler and unadvises
        /// its cookie.
        /// </summary>
        public void remove_ProcessMessages(_DZalraLinEvents_ProcessMessagesEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        _DZalraLinEvents_SinkHelper helper = (_DZalraLinEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_ProcessMessagesDelegate != null) && helper.m_ProcessMessagesDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count == 1)
                            {
                                // After this, m_aEventSinkHelpers is null, so further remove_
                                // calls return at the null check until a new add_ runs Init.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            return;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one Statistics subscription under the provider lock, matching by delegate
        /// equality.
        /// </summary>
        public void remove_Statistics(_DZalraLinEvents_StatisticsEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        _DZalraLinEvents_SinkHelper helper = (_DZalraLinEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        // Only helpers made by add_Statistics have this field set, so the search
                        // cannot remove a helper of another kind.
                        if ((helper.m_StatisticsDelegate != null) && helper.m_StatisticsDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            return;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first helper carrying an equal OnMultiDiskMessage delegate and unadvises it.
        /// </summary>
        public void remove_OnMultiDiskMessage(_DZalraLinEvents_OnMultiDiskMessageEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        _DZalraLinEvents_SinkHelper helper = (_DZalraLinEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_OnMultiDiskMessageDelegate != null) && helper.m_OnMultiDiskMessageDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // The check uses the count taken before RemoveAt, so it tests whether
                            // the list held only this helper.
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            return;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one MultiDiskProcessStarted subscription; duplicates need one call each.
        /// </summary>
        public void remove_MultiDiskProcessStarted(_DZalraLinEvents_MultiDiskProcessStartedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        _DZalraLinEvents_SinkHelper helper = (_DZalraLinEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_MultiDiskProcessStartedDelegate != null) && helper.m_MultiDiskProcessStartedDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            // Unadvise runs under the lock, so no add_ call can run Init or Advise
                            // on the same point at the same time.
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            return;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first helper whose MultiDiskProcessEnded delegate equals the handler,
        /// releasing the point if no helper remains.
        /// </summary>
        public void remove_MultiDiskProcessEnded(_DZalraLinEvents_MultiDiskProcessEndedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        _DZalraLinEvents_SinkHelper helper = (_DZalraLinEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_MultiDiskProcessEndedDelegate != null) && helper.m_MultiDiskProcessEndedDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                // Both fields are reset together, matching the pair of null tests
                                // used by the add_ and remove_ methods.
                                this.m_aEventSinkHelpers = null;
                            }
                            return;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one MultiDiskAction subscription, with the same search, Unadvise and last-helper
        /// release as the other remove_ methods.
        /// </summary>
        public void remove_MultiDiskAction(_DZalraLinEvents_MultiDiskActionEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        _DZalraLinEvents_SinkHelper helper = (_DZalraLinEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_MultiDiskActionDelegate != null) && helper.m_MultiDiskActionDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // For example, if this MultiDiskAction helper is the only entry, count
                            // is 1 and the connection point is released after its Unadvise.
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            return;
                        }
                    }
                }
            }
            finally
            {
                // Runs on every path, including the early return after a match and any exception
                // from Unadvise or the release.
                Monitor.Exit(this);
            }
        }
    }
}
