/*
 * Declares the dispatch interface a COM control fires its events on, one delegate per event, and
 * the event-style interface .NET code subscribes through, then joins that with _DRalnoLix on the
 * coclass interface so one reference both calls and listens.
 */
namespace SyneVel
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Calls on this interface go through IDispatch::Invoke by DispId, so each DispId must equal
    /// the number the control's source uses.
    /// </summary>
    [ComImportAttribute()]
    [GuidAttribute("22A4790C-68F7-413A-9AF0-696005A1BB53")]
    [InterfaceTypeAttribute(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FDispatchable)]
    public interface _DRalnoLixEvents
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(1)]
        void AnnoDefined();
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        void UserDefined();
        
        /// <summary>
        /// Arguments arrive in declared order; short and int must match the source signature or
        /// dispatch fails.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        void CustomMenuItemClicked(short ObjectType, int RetValue);
    }

    /// <summary>
    /// ComVisible(false) keeps these delegates out of any exported type library.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DRalnoLixEvents_CustomMenuItemClickedEventHandler(short ObjectType, int RetValue);
    [ComVisible(false)]
    public delegate void _DRalnoLixEvents_AnnoDefinedEventHandler();
    [ComVisible(false)]
    public delegate void _DRalnoLixEvents_UserDefinedEventHandler();

    /// <summary>
    /// Event side of the coclass: the provider named in ComEventInterface connects each handler to
    /// the control's _DRalnoLixEvents source.
    /// </summary>
    [ComEventInterface(typeof(_DRalnoLixEvents), typeof(_DRalnoLixEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface _DRalnoLixEvents_Event
    {
        event _DRalnoLixEvents_AnnoDefinedEventHandler AnnoDefined;
        event _DRalnoLixEvents_UserDefinedEventHandler UserDefined;
        event _DRalnoLixEvents_CustomMenuItemClickedEventHandler CustomMenuItemClicked;
    }

    /// <summary>
    /// Coclass interface: new RalnoLix() creates RalnoLixClass.
    /// </summary>
    [ComImport]
    [Guid("2D987966-FF41-49C8-8D81-34D58DCF56C7")]
    [CoClass(typeof(RalnoLixClass))]
    public interface RalnoLix : _DRalnoLix, _DRalnoLixEvents_Event
    {
    }
}
