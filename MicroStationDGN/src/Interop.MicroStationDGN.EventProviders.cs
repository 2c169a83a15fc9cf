/*
 * Bridges COM connection-point events from a views source and an application source to .NET
 * delegates. Each event provider holds its source's IConnectionPointContainer and, when the first
 * handler is added, looks up the connection point for its event interface and starts a list of
 * sink helpers. Every add builds a new sink helper, advises it on the connection point to get a
 * cookie, and stores the handler on it. Every remove finds the first helper holding an equal
 * handler, unadvises its cookie and drops it. When the last helper goes, the connection point is
 * released and both fields are reset, so a later add looks it up again.
 */
namespace MicroStationDGN
{
    using System.Security.Permissions;
    using System;
    using System.Reflection;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;


    internal sealed partial class __ViewsEvents_EventProvider : __ViewsEvents_Event, IDisposable
    {
        /// <summary>
        /// Lazy setup run by an add accessor whenever no connection point is held. It fills
        /// m_ConnectionPoint and replaces the helper list together, so the two are set and cleared
        /// as a pair.
        /// </summary>
        private void Init()
        {
            IConnectionPoint tmp = null;
            Guid g_IID = new System.Guid(new byte[] { 46, 17, 131, 215, 243, 241, 212, 17, 168, 234, 0, 80, 139, 77, 143, 237 });
            // Asks the container for the connection point of the event interface identified by
            // g_IID. A failure here surfaces as an exception from the COM call, before any helper
            // is created.
            m_ConnectionPointContainer.FindConnectionPoint(ref g_IID, out tmp);
            m_ConnectionPoint = tmp;
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }


        public event __ViewsEvents_BeforeRedrawEventHandler BeforeRedraw
        {
            // Each added handler gets its own sink helper and its own advise cookie, so
            // subscribing three handlers opens three separate connections on the same connection
            // point.
            add
            {
                // The lock keeps the lazy Init, the Advise call and the list update atomic, so two
                // threads adding at once cannot both initialise or lose a helper.
                lock (this)
                {
                    if (null == m_ConnectionPoint)
                    {
                        Init();
                    }
                    __ViewsEvents_SinkHelper helper = new __ViewsEvents_SinkHelper();
                    int cookie;
                    // Advise registers the helper as a sink and returns a cookie, which is stored
                    // because Unadvise needs that exact value to drop this one connection later.
                    m_ConnectionPoint.Advise(helper, out cookie);
                    helper.m_dwCookie = cookie;
                    helper.m_BeforeRedrawDelegate = value;
                    m_aEventSinkHelpers.Add(helper);
                }
            }
            remove
            {
                lock (this)
                {
                    // A null list means nothing was ever added, or the last handler was already
                    // removed, so removal is a no-op.
                    if (null == m_aEventSinkHelpers)
                    {
                        return;
                    }
                    int count = m_aEventSinkHelpers.Count;
                    for (int pos = 0; pos < count; ++pos)
                    {
                        __ViewsEvents_SinkHelper helper = (__ViewsEvents_SinkHelper)m_aEventSinkHelpers[pos];
                        // Only the first helper whose delegate equals the given one is removed. A
                        // helper created for the other event has a null delegate here and is
                        // skipped, and a handler that was never added matches nothing, so the loop
                        // ends without change.
                        if (null != helper.m_BeforeRedrawDelegate && helper.m_BeforeRedrawDelegate.Equals(value))
                        {
                            m_aEventSinkHelpers.RemoveAt(pos);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // count was read before RemoveAt, so a value of 1 means the helper
                            // just removed was the last one. For example, with one helper, count
                            // is 1, the list becomes empty, and the connection point is released
                            // and nulled so the next add calls Init again.
                            if (1 >= count)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }


        /// <summary>
        /// Same add and remove scheme as BeforeRedraw, but the helper carries the handler in
        /// m_AfterRedrawDelegate. Both events share one helper list and one connection point.
        /// </summary>
        public event __ViewsEvents_AfterRedrawEventHandler AfterRedraw
        {
            add
            {
                lock (this)
                {
                    if (null == m_ConnectionPoint)
                    {
                        Init();
                    }
                    __ViewsEvents_SinkHelper helper = new __ViewsEvents_SinkHelper();
                    int cookie;
                    m_ConnectionPoint.Advise(helper, out cookie);
                    helper.m_dwCookie = cookie;
                    helper.m_AfterRedrawDelegate = value;
                    m_aEventSinkHelpers.Add(helper);
                }
            }
            remove
            {
                lock (this)
                {
                    if (null == m_aEventSinkHelpers)
                    {
                        return;
                    }
                    int count = m_aEventSinkHelpers.Count;
                    for (int pos = 0; pos < count; ++pos)
                    {
                        __ViewsEvents_SinkHelper helper = (__ViewsEvents_SinkHelper)m_aEventSinkHelpers[pos];
                        if (null != helper.m_AfterRedrawDelegate && helper.m_AfterRedrawDelegate.Equals(value))
                        {
                            m_aEventSinkHelpers.RemoveAt(pos);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (1 >= count)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }


        /// <summary>
        /// Only stores the container, cast to IConnectionPointContainer, and throws
        /// InvalidCastException if the object does not implement it. No COM connection is made
        /// until the first handler is added.
        /// </summary>
        public __ViewsEvents_EventProvider(Object container)
        {
            m_ConnectionPointContainer = (IConnectionPointContainer)container;
        }


        /// <summary>
        /// Calls Finalize on this instance through reflection; that call dispatches virtually to
        /// the instance's own finalizer. GC.SuppressFinalize then stops the garbage collector from
        /// running that cleanup a second time.
        /// </summary>
        public void Dispose()
        {
            typeof(object).GetMethod("Finalize", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(this, null);
            GC.SuppressFinalize(this);
        }
    }

    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    public sealed partial class __ApplicationEvents_SinkHelper : __ApplicationEvents
    {
        /// <summary>
        /// Called by the COM source when a design file is opened. The file name is passed straight
        /// to the stored delegate, and when no delegate is set, as on a helper advised for the
        /// closed event, the call is ignored.
        /// </summary>
        public void OnDesignFileOpened(string designFile)
        {
            if (null != m_OnDesignFileOpenedDelegate)
            {
                m_OnDesignFileOpenedDelegate(designFile);
            }
            else
            {
                return;
            }
        }


        /// <summary>
        /// Counterpart of OnDesignFileOpened for the closed event. It does nothing on helpers that
        /// only carry the opened handler.
        /// </summary>
        public void OnDesignFileClosed(string designFile)
        {
            if (null != m_OnDesignFileClosedDelegate)
            {
                m_OnDesignFileClosedDelegate(designFile);
            }
            else
            {
                return;
            }
        }


        /// <summary>
        /// Starts with cookie 0 and no delegates. The provider assigns the real cookie and exactly
        /// one delegate right after Advise succeeds.
        /// </summary>
        internal __ApplicationEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_OnDesignFileOpenedDelegate = null;
            m_OnDesignFileClosedDelegate = null;
        }
    }

    internal sealed partial class __ApplicationEvents_EventProvider : __ApplicationEvents_Event, IDisposable
    {
        /// <summary>
        /// Same lazy lookup as the views provider, but for the application event interface
        /// identified by its own g_IID.
        /// </summary>
        private void Init()
        {
            IConnectionPoint tmp = null;
            Guid g_IID = new System.Guid(new byte[] { 140, 94, 174, 168, 108, 62, 213, 17, 169, 53, 0, 80, 139, 77, 143, 237 });
            m_ConnectionPointContainer.FindConnectionPoint(ref g_IID, out tmp);
            m_ConnectionPoint = tmp;
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }


        /// <summary>
        /// A helper made here is advised for every application event but only forwards file-opened
        /// calls, because only m_OnDesignFileOpenedDelegate is set on it.
        /// </summary>
        public event __ApplicationEvents_OnDesignFileOpenedEventHandler OnDesignFileOpened
        {
            add
            {
                lock (this)
                {
                    if (null == m_ConnectionPoint)
                    {
                        Init();
                    }
                    __ApplicationEvents_SinkHelper helper = new __ApplicationEvents_SinkHelper();
                    int cookie;
                    m_ConnectionPoint.Advise(helper, out cookie);
                    helper.m_dwCookie = cookie;
                    helper.m_OnDesignFileOpenedDelegate = value;
                    m_aEventSinkHelpers.Add(helper);
                }
            }
            // The steps match BeforeRedraw's remove: match on the opened delegate, unadvise its
            // cookie, and release the connection point when the list held only this helper.
            remove
            {
                lock (this)
                {
                    if (null == m_aEventSinkHelpers)
                    {
                        return;
                    }
                    int count = m_aEventSinkHelpers.Count;
                    for (int pos = 0; pos < count; ++pos)
                    {
                        __ApplicationEvents_SinkHelper helper = (__ApplicationEvents_SinkHelper)m_aEventSinkHelpers[pos];
                        if (null != helper.m_OnDesignFileOpenedDelegate && helper.m_OnDesignFileOpenedDelegate.Equals(value))
                        {
                            m_aEventSinkHelpers.RemoveAt(pos);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (1 >= count)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }


        /// <summary>
        /// The closed-event counterpart of OnDesignFileOpened, sharing the same connection point
        /// and helper list, so removing the last handler of either event releases the connection
        /// for both.
        /// </summary>
        public event __ApplicationEvents_OnDesignFileClosedEventHandler OnDesignFileClosed
        {
            add
            {
                lock (this)
                {
                    if (null == m_ConnectionPoint)
                    {
                        Init();
                    }
                    __ApplicationEvents_SinkHelper helper = new __ApplicationEvents_SinkHelper();
                    int cookie;
                    m_ConnectionPoint.Advise(helper, out cookie);
                    helper.m_dwCookie = cookie;
                    helper.m_OnDesignFileClosedDelegate = value;
                    m_aEventSinkHelpers.Add(helper);
                }
            }
            remove
            {
                lock (this)
                {
                    if (null == m_aEventSinkHelpers)
                    {
                        return;
                    }
                    int count = m_aEventSinkHelpers.Count;
                    for (int pos = 0; pos < count; ++pos)
                    {
                        __ApplicationEvents_SinkHelper helper = (__ApplicationEvents_SinkHelper)m_aEventSinkHelpers[pos];
                        if (null != helper.m_OnDesignFileClosedDelegate && helper.m_OnDesignFileClosedDelegate.Equals(value))
                        {
                            m_aEventSinkHelpers.RemoveAt(pos);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (1 >= count)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }


        /// <summary>
        /// Like the views provider, this holds only the container; the connection point is looked
        /// up on the first add.
        /// </summary>
        public __ApplicationEvents_EventProvider(Object container)
        {
            m_ConnectionPointContainer = (IConnectionPointContainer)container;
        }


        /// <summary>
        /// Runs the instance's finalizer through reflection, then suppresses finalization so the
        /// same cleanup does not run again on collection.
        /// </summary>
        public void Dispose()
        {
            typeof(object).GetMethod("Finalize", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(this, null);
            GC.SuppressFinalize(this);
        }
    }

}
