namespace SyneVel
{
    /// <summary>
    /// Each instance is the sink object handed to Advise, so the event source calls its three
    /// methods; one instance carries only the single delegate set by the add_ method that created
    /// it, and its callbacks for the other two events find a null delegate and do nothing.
    /// </summary>
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [global::System.Runtime.InteropServices.ClassInterface(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class _DRalnoLixEvents_SinkHelper : _DRalnoLixEvents
    {
        /// <summary>
        /// Cookie returned by Advise for this sink; remove_ methods and Finalize pass it back to
        /// Unadvise to disconnect exactly this sink.
        /// </summary>
        public int m_dwCookie;
        public SyneVel._DRalnoLixEvents_AnnoDefinedEventHandler m_AnnoDefinedDelegate;
        public SyneVel._DRalnoLixEvents_UserDefinedEventHandler m_UserDefinedDelegate;
        public SyneVel._DRalnoLixEvents_CustomMenuItemClickedEventHandler m_CustomMenuItemClickedDelegate;

        public void AnnoDefined()
        {
            if (m_AnnoDefinedDelegate != null)
            {
                m_AnnoDefinedDelegate();
            }
        }

        public void UserDefined()
        {
            if (m_UserDefinedDelegate != null)
            {
                m_UserDefinedDelegate();
            }
        }

        /// <summary>
        /// Both arguments are forwarded unchanged to the stored handler.
        /// </summary>
        public void CustomMenuItemClicked(short ObjectType, int RetValue)
        {
            if (m_CustomMenuItemClickedDelegate != null)
            {
                m_CustomMenuItemClickedDelegate(ObjectType, RetValue);
            }
        }

        /// <summary>
        /// Starts with no cookie and no delegate; the add_ method fills both in after Advise
        /// succeeds.
        /// </summary>
        internal _DRalnoLixEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_AnnoDefinedDelegate = null;
            m_UserDefinedDelegate = null;
            m_CustomMenuItemClickedDelegate = null;
        }
    }

    internal sealed partial class _DRalnoLixEvents_EventProvider : SyneVel._DRalnoLixEvents_Event, global::System.IDisposable
    {
    /// <summary>
    /// One helper per added handler, in add order; null before the first add and again after the
    /// last remove or Finalize, and the remove_ methods treat null as nothing to remove.
    /// </summary>
    private global::System.Collections.ArrayList m_aEventSinkHelpers;
    /// <summary>
    /// Set once by the constructor and used only by Init to look up the connection point.
    /// </summary>
    private global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
    /// <summary>
    /// Null means not connected, so the add_ methods use it as the flag for lazy initialization.
    /// </summary>
    private global::System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

    /// <summary>
    /// Runs under the caller's lock, asking the container for the connection point that matches the
    /// event interface's GUID and starting an empty helper list alongside it.
    /// </summary>
    private void Init()
    {
        global::System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = null;
        global::System.Guid eventsGuid = typeof(SyneVel._DRalnoLixEvents).GUID;
        m_ConnectionPointContainer.FindConnectionPoint(ref eventsGuid, out connectionPoint);
        m_ConnectionPoint = connectionPoint;
        m_aEventSinkHelpers = new global::System.Collections.ArrayList();
    }

    public void add_AnnoDefined(SyneVel._DRalnoLixEvents_AnnoDefinedEventHandler handler)
    {
        bool lockTaken = default(bool);
        try
        {
            // Locking on this serializes all add, remove and teardown calls; lockTaken makes the
            // finally release the monitor only if Enter actually took it.
            global::System.Threading.Monitor.Enter(this, ref lockTaken);
            // Connects on first use, and again after the last remove has torn the connection down.
            if (m_ConnectionPoint == null)
            {
                Init();
            }
            SyneVel._DRalnoLixEvents_SinkHelper sinkHelper = new SyneVel._DRalnoLixEvents_SinkHelper();
            int cookie;
            // If Advise throws, the helper is never added to the list, so no cookie is left to
            // unadvise; between Advise and the delegate assignment below, a callback on this sink
            // hits the null check and is skipped.
            m_ConnectionPoint.Advise(sinkHelper, out cookie);
            sinkHelper.m_dwCookie = cookie;
            sinkHelper.m_AnnoDefinedDelegate = handler;
            m_aEventSinkHelpers.Add(sinkHelper);
        }
        finally
        {
            if (lockTaken)
            {
                global::System.Threading.Monitor.Exit(this);
            }
        }
    }

    public void remove_AnnoDefined(SyneVel._DRalnoLixEvents_AnnoDefinedEventHandler handler)
    {
        bool lockTaken = default(bool);
        try
        {
            global::System.Threading.Monitor.Enter(this, ref lockTaken);
            // A null list means never connected or already torn down, so the call returns without
            // doing anything.
            if (m_aEventSinkHelpers != null)
            {
                // Count is read before removal, and the loop breaks right after RemoveAt, so
                // indexes never shift under it.
                int count = m_aEventSinkHelpers.Count;
                for (int index = 0; index < count; index++)
                {
                    SyneVel._DRalnoLixEvents_SinkHelper sinkHelper = (SyneVel._DRalnoLixEvents_SinkHelper)m_aEventSinkHelpers[index];
                    // Delegate Equals matches on target and method, and only the first matching
                    // helper is removed; adding the same handler twice creates two sinks with two
                    // cookies, and it takes two removes to disconnect both.
                    if (sinkHelper.m_AnnoDefinedDelegate != null && sinkHelper.m_AnnoDefinedDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        // Count is the size before RemoveAt, so this branch runs only when the
                        // list is now empty; with one AnnoDefined and one UserDefined handler,
                        // count is 2 and removing either keeps the connection point alive for the
                        // other.
                        if (count <= 1)
                        {
                            global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            // Clearing both fields lets the next add call Init again and connect
                            // afresh.
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
        }
        finally
        {
            if (lockTaken)
            {
                global::System.Threading.Monitor.Exit(this);
            }
        }
    }

    /// <summary>
    /// Works exactly as add_AnnoDefined, but stores the handler in the UserDefined slot of the new
    /// sink.
    /// </summary>
    public void add_UserDefined(SyneVel._DRalnoLixEvents_UserDefinedEventHandler handler)
    {
        bool lockTaken = default(bool);
        try
        {
            global::System.Threading.Monitor.Enter(this, ref lockTaken);
            if (m_ConnectionPoint == null)
            {
                Init();
            }
            SyneVel._DRalnoLixEvents_SinkHelper sinkHelper = new SyneVel._DRalnoLixEvents_SinkHelper();
            int cookie;
            m_ConnectionPoint.Advise(sinkHelper, out cookie);
            sinkHelper.m_dwCookie = cookie;
            sinkHelper.m_UserDefinedDelegate = handler;
            m_aEventSinkHelpers.Add(sinkHelper);
        }
        finally
        {
            if (lockTaken)
            {
                global::System.Threading.Monitor.Exit(this);
            }
        }
    }

    /// <summary>
    /// Works exactly as remove_AnnoDefined, but matches on the UserDefined slot; helpers of the
    /// other events still count toward keeping the connection.
    /// </summary>
    public void remove_UserDefined(SyneVel._DRalnoLixEvents_UserDefinedEventHandler handler)
    {
        bool lockTaken = default(bool);
        try
        {
            global::System.Threading.Monitor.Enter(this, ref lockTaken);
            if (m_aEventSinkHelpers != null)
            {
                int count = m_aEventSinkHelpers.Count;
                for (int index = 0; index < count; index++)
                {
                    SyneVel._DRalnoLixEvents_SinkHelper sinkHelper = (SyneVel._DRalnoLixEvents_SinkHelper)m_aEventSinkHelpers[index];
                    if (sinkHelper.m_UserDefinedDelegate != null && sinkHelper.m_UserDefinedDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        if (count <= 1)
                        {
                            global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
        }
        finally
        {
            if (lockTaken)
            {
                global::System.Threading.Monitor.Exit(this);
            }
        }
    }

    /// <summary>
    /// Works exactly as add_AnnoDefined, but stores the handler in the CustomMenuItemClicked slot.
    /// </summary>
    public void add_CustomMenuItemClicked(SyneVel._DRalnoLixEvents_CustomMenuItemClickedEventHandler handler)
    {
        bool lockTaken = default(bool);
        try
        {
            global::System.Threading.Monitor.Enter(this, ref lockTaken);
            if (m_ConnectionPoint == null)
            {
                Init();
            }
            SyneVel._DRalnoLixEvents_SinkHelper sinkHelper = new SyneVel._DRalnoLixEvents_SinkHelper();
            int cookie;
            m_ConnectionPoint.Advise(sinkHelper, out cookie);
            sinkHelper.m_dwCookie = cookie;
            sinkHelper.m_CustomMenuItemClickedDelegate = handler;
            m_aEventSinkHelpers.Add(sinkHelper);
        }
        finally
        {
            if (lockTaken)
            {
                global::System.Threading.Monitor.Exit(this);
            }
        }
    }

    /// <summary>
    /// Works exactly as remove_AnnoDefined, but matches on the CustomMenuItemClicked slot.
    /// </summary>
    public void remove_CustomMenuItemClicked(SyneVel._DRalnoLixEvents_CustomMenuItemClickedEventHandler handler)
    {
        bool lockTaken = default(bool);
        try
        {
            global::System.Threading.Monitor.Enter(this, ref lockTaken);
            if (m_aEventSinkHelpers != null)
            {
                int count = m_aEventSinkHelpers.Count;
                for (int index = 0; index < count; index++)
                {
                    SyneVel._DRalnoLixEvents_SinkHelper sinkHelper = (SyneVel._DRalnoLixEvents_SinkHelper)m_aEventSinkHelpers[index];
                    if (sinkHelper.m_CustomMenuItemClickedDelegate != null && sinkHelper.m_CustomMenuItemClickedDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        if (count <= 1)
                        {
                            global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
        }
        finally
        {
            if (lockTaken)
            {
                global::System.Threading.Monitor.Exit(this);
            }
        }
    }

    /// <summary>
    /// Only stores the container, and the cast fails here if the object lacks
    /// IConnectionPointContainer; nothing is connected until the first handler is added.
    /// </summary>
    public _DRalnoLixEvents_EventProvider(object container)
    {
        m_ConnectionPointContainer = (global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
    }

    /// <summary>
    /// The explicit interface events route += and -= to the add_ and remove_ methods above, which
    /// is the only way callers reach them.
    /// </summary>
    event SyneVel._DRalnoLixEvents_AnnoDefinedEventHandler SyneVel._DRalnoLixEvents_Event.AnnoDefined
    {
        add { add_AnnoDefined(value); }
        remove { remove_AnnoDefined(value); }
    }

    event SyneVel._DRalnoLixEvents_UserDefinedEventHandler SyneVel._DRalnoLixEvents_Event.UserDefined
    {
        add { add_UserDefined(value); }
        remove { remove_UserDefined(value); }
    }

    event SyneVel._DRalnoLixEvents_CustomMenuItemClickedEventHandler SyneVel._DRalnoLixEvents_Event.CustomMenuItemClicked
    {
        add { add_CustomMenuItemClicked(value); }
        remove { remove_CustomMenuItemClicked(value); }
    }

    /// <summary>
    /// Disconnects every sink still advised and releases the connection point.
    /// </summary>
#pragma warning disable 465
    public void Finalize()
#pragma warning restore 465
    {
        bool lockTaken = default(bool);
        try
        {
            // Any exception raised inside the try is swallowed by the empty catch, while the
            // finally still releases the lock.
            global::System.Threading.Monitor.Enter(this, ref lockTaken);
            // When never connected or already torn down, this does nothing, so calling it twice is
            // harmless.
            if (m_ConnectionPoint != null)
            {
                // Every remaining sink is disconnected by its own cookie before the connection
                // point itself is released.
                foreach (SyneVel._DRalnoLixEvents_SinkHelper sinkHelper in m_aEventSinkHelpers)
                {
                    m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                }
                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
        catch (global::System.Exception)
        {
        }
        finally
        {
            if (lockTaken)
            {
                global::System.Threading.Monitor.Exit(this);
            }
        }
    }

    /// <summary>
    /// Runs the same teardown as Finalize, then calls GC.SuppressFinalize on this object.
    /// </summary>
    public void Dispose()
    {
        Finalize();
        global::System.GC.SuppressFinalize(this);
    }
    }
}
