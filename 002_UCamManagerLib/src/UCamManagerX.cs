namespace UCamManagerLib {
    /// <summary>
    /// Coclass interface, as an interop assembly declares it: the default interface plus the event
    /// interface, with the IID of IUCamManagerX. New-ing it creates UCamManagerXClass.
    /// </summary>
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.Guid("51DE660B-E83C-478A-BFCE-F80FC19E8F41")]
    [System.Runtime.InteropServices.CoClass(typeof(UCamManagerXClass))]
    public interface UCamManagerX : IUCamManagerX, _IUCamManagerXEvents_Event {
    }
    /// <summary>
    /// Managed view of the source interface _IUCamManagerXEvents: one .NET event per COM event,
    /// connected through _IUCamManagerXEvents_EventProvider.
    /// </summary>
    [System.Runtime.InteropServices.ComEventInterface(typeof(_IUCamManagerXEvents), typeof(_IUCamManagerXEvents_EventProvider))]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ComVisible(false)]
    public interface _IUCamManagerXEvents_Event {
        event _IUCamManagerXEvents_OnCamDBClickEventHandler OnCamDBClick;
        event _IUCamManagerXEvents_OnCamRClickEventHandler OnCamRClick;
    }
}
