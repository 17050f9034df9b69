namespace SyneVel
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Dispatch-only source interface: the component raises these events through IDispatch::Invoke
    /// using the DispIds below, so the DispIds must match the type library while method order does
    /// not.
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
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        void CustomMenuItemClicked(short ObjectType, int RetValue);
    }

    /// <summary>
    /// Delegate parameters must stay in step with CustomMenuItemClicked so event sinks forward
    /// ObjectType and RetValue unchanged.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DRalnoLixEvents_CustomMenuItemClickedEventHandler(short ObjectType, int RetValue);
    [ComVisible(false)]
    public delegate void _DRalnoLixEvents_AnnoDefinedEventHandler();
    [ComVisible(false)]
    public delegate void _DRalnoLixEvents_UserDefinedEventHandler();
}
