/*
 * Declares the managed side of a COM control. It has a dual interface whose members are reached by
 * dispatch ID, a creatable class that binds each new instance to the COM object with its class
 * GUID, a dispatch-only event interface with two delegate types, and a sink that turns incoming
 * event calls into delegate calls. Outgoing calls run from managed code through UCamManagerXClass
 * into the COM object, with strings marshaled as BSTRs. Incoming events run the other way: the COM
 * object calls OnCamDBClick or OnCamRClick on the sink, which invokes the delegate stored in the
 * matching field. The sink's three fields are the only state held on the managed side here.
 */
namespace UCamManagerLib {
    /// <summary>
    /// ClassInterfaceType.None stops the runtime from exposing an extra class interface, so COM
    /// sees this object only through _IUCamManagerXEvents. FHidden only hides the type in
    /// type-library browsers. The class is sealed and its constructor is internal, so only code in
    /// this assembly can create a sink.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class _IUCamManagerXEvents_SinkHelper : _IUCamManagerXEvents {
        /// <summary>
        /// Target for OnCamDBClick. It is a public field, not an event, so any code holding the
        /// sink can replace it. Plain assignment drops the earlier handler, while Delegate.Combine
        /// keeps it, and a combined delegate calls its handlers in the order they were added.
        /// </summary>
        public _IUCamManagerXEvents_OnCamDBClickEventHandler m_OnCamDBClickDelegate;
        /// <summary>
        /// Target for OnCamRClick. The two fields are independent, so a null here does not stop the
        /// double-click delegate from running, and the reverse is also true.
        /// </summary>
        public _IUCamManagerXEvents_OnCamRClickEventHandler m_OnCamRClickDelegate;
        /// <summary>
        /// Starts at 0 in the constructor. No method of this class reads or changes it, so any
        /// other value is written from outside the sink.
        /// </summary>
        public int m_dwCookie;
        /// <summary>
        /// Runs when a caller invokes dispatch ID 1 on the sink through _IUCamManagerXEvents. When
        /// no delegate is stored, it returns without doing anything, so an event raised before a
        /// handler is attached is dropped rather than queued.
        /// </summary>
        public void OnCamDBClick() {
            if (m_OnCamDBClickDelegate != null) {
                // The delegate runs synchronously on the thread that delivered the call. If a
                // handler throws, the exception leaves this method and goes back to that caller,
                // and any later handlers in a combined delegate are skipped.
                m_OnCamDBClickDelegate.Invoke();
            }
        }
        /// <summary>
        /// Mirror of OnCamDBClick for dispatch ID 2. It forwards to m_OnCamRClickDelegate and
        /// follows the same rule: it does nothing while the field is null.
        /// </summary>
        public void OnCamRClick() {
            if (m_OnCamRClickDelegate != null) {
                m_OnCamRClickDelegate.Invoke();
            }
        }
        /// <summary>
        /// Internal, so sinks come only from this assembly. The three assignments set the values
        /// the fields would already have by default, so a new sink forwards nothing until a
        /// delegate is stored in it.
        /// </summary>
        internal _IUCamManagerXEvents_SinkHelper() {
            m_dwCookie = 0;
            m_OnCamDBClickDelegate = null;
            m_OnCamRClickDelegate = null;
        }
    }
    /// <summary>
    /// Main interface of the COM object. FDual lets a call go either through the vtable or through
    /// IDispatch by the DispId on each member, and FNonExtensible marks the dispatch set as fixed
    /// to these members. With no InterfaceType attribute, the runtime treats this ComImport
    /// interface as dual and assigns vtable slots in declaration order after the IDispatch methods.
    /// Reordering, inserting or removing a member therefore shifts every later slot and sends
    /// early-bound calls to the wrong native method. The DispIds must also match the server's.
    /// </summary>
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.Guid("51DE660B-E83C-478A-BFCE-F80FC19E8F41")]
    public interface IUCamManagerX {
        /// <summary>
        /// sName goes out as a BSTR. The BSTR that comes back is copied into a managed string and
        /// freed by the marshaler, and a null BSTR arrives as null. What an unknown name yields is
        /// decided by the control.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(31)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetConfigValue([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sName);
        /// <summary>
        /// UnmanagedType.Struct on an object parameter marshals it as a VARIANT. A boxed int,
        /// double, bool or string reaches the control with the matching variant type, and null
        /// arrives as VT_EMPTY. Example: SetConfigValue("x", 5) sends VT_I4 holding 5, while
        /// SetConfigValue("x", "5") sends VT_BSTR.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(32)]
        int SetConfigValue([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sName, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object newVal);
        /// <summary>
        /// No member of this interface uses PreserveSig. The runtime therefore checks each call's
        /// HRESULT: a failure code is thrown as an exception, usually COMException, and the int
        /// returned here is the method's retval, not the HRESULT. Callers that need to handle
        /// failure must both test the value and catch.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(34)]
        int GetCGIConfig();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(35)]
        int SetCGIConfig();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(65)]
        void ClearParameter();
        /// <summary>
        /// sVal is passed through as a BSTR without any check on this side. Its expected format,
        /// and what an empty string does, are up to the control.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(80)]
        void AVIRecStart([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sVal);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(81)]
        void AVIRecEnd();
        /// <summary>
        /// fScale crosses as an 8-byte double, unchanged. No range is enforced here, so 0 or
        /// negative values reach the control exactly as given.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(82)]
        void SetImgScale([System.Runtime.InteropServices.In] double fScale);
        /// <summary>
        /// The returned BSTR becomes a new managed string. If the control returns a null BSTR, the
        /// caller gets null rather than an empty string, so callers should test for both.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(83)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string OpenFolder([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sInitPath);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(99)]
        void MotionDetect();
        /// <summary>
        /// sFilter is sent as one BSTR, so any separators inside it must already be in the string.
        /// The result follows the same null-versus-empty rule as OpenFolder.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(101)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string OpenFileDlg([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sFilter);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(106)]
        int SnapVideo();
        /// <summary>
        /// lVal is a 32-bit int passed by value. The set of values the control accepts is not
        /// encoded in this declaration, and out-of-range values are not rejected here.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(110)]
        void PlayVideo([System.Runtime.InteropServices.In] int lVal);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(111)]
        void StopVideo();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(112)]
        int PlayAudio();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(113)]
        void StopAudio();
        /// <summary>
        /// Like the other int-returning methods, a zero or nonzero result is a value from the
        /// control. A failed call does not return; it surfaces as an exception.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(115)]
        int TalkOn();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(116)]
        void TalkOff();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(117)]
        void SetAutoScale([System.Runtime.InteropServices.In] int lVal);
        /// <summary>
        /// sWavFile is handed over as a BSTR path or name. Whether it must exist, and what the int
        /// result reports, are decided by the control.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(124)]
        int WavPlay([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sWavFile);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(125)]
        void WavStop();
        /// <summary>
        /// The group and name go out as two separate BSTRs. CGI_ParamSet, declared next, takes the
        /// same pair plus a value that is also a string, unlike SetConfigValue, whose value crosses
        /// as a VARIANT.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(126)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string CGI_ParamGet([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sGroup, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sName);
        /// <summary>
        /// All three arguments are BSTRs, so numeric settings must be formatted as text by the
        /// caller before this call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(127)]
        int CGI_ParamSet([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sGroup, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sName, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sVal);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(138)]
        void SetLanguage([System.Runtime.InteropServices.In] int lVal);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(139)]
        void SetShowRate([System.Runtime.InteropServices.In] int lVal);
        /// <summary>
        /// Three independent ints passed by value in this order: type, width, height. Swapping
        /// width and height compiles without complaint, because the types match.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(140)]
        void PlayWindow([System.Runtime.InteropServices.In] int lType, [System.Runtime.InteropServices.In] int lWidth, [System.Runtime.InteropServices.In] int lHeight);
        /// <summary>
        /// Position, colours and font height all cross as plain 32-bit ints. Any packing of colour
        /// components inside lBKColor or lFontColor is up to the control. sMsg goes as a BSTR.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(141)]
        void SetUnavailableMsg([System.Runtime.InteropServices.In] int lXPos, [System.Runtime.InteropServices.In] int lBKColor, [System.Runtime.InteropServices.In] int lFontColor, [System.Runtime.InteropServices.In] int lFontHeight, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sMsg);
        /// <summary>
        /// AddView and DelView, the next method, take the same kind of int argument. Nothing here
        /// checks that a value passed to DelView was earlier passed to AddView.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(142)]
        void AddView([System.Runtime.InteropServices.In] int lVal);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(143)]
        void DelView([System.Runtime.InteropServices.In] int lVal);
        /// <summary>
        /// Declared as a method with its own DispId, not as a property setter. It is called as
        /// putUnavailableMsgCenter(x) and cannot be assigned with property syntax.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(144)]
        void putUnavailableMsgCenter([System.Runtime.InteropServices.In] int lPutMsgCenter);
        /// <summary>
        /// The control's properties, after the methods.
        /// </summary>
        [System.Runtime.InteropServices.DispId(-514)]
        bool Enabled { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// -515 is the standard dispatch ID for a control's window handle, just as -514 on Enabled
        /// is the standard one for the enabled state. The handle is read-only here.
        /// </summary>
        [System.Runtime.InteropServices.DispId(-515)]
        int Window { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Read-only, so assigning to FrameRate does not compile. Each read is a separate call into
        /// the control, so two reads may differ.
        /// </summary>
        [System.Runtime.InteropServices.DispId(3)]
        double FrameRate { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Read and write both cross as BSTRs. Setting a new value only stores it through the
        /// control's property put; nothing here starts or restarts a connection.
        /// </summary>
        [System.Runtime.InteropServices.DispId(4)]
        string RemoteHost { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: System.Runtime.InteropServices.In] [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] set; }
        /// <summary>
        /// A plain int in both directions, so the type alone does not limit the value to a port
        /// range.
        /// </summary>
        [System.Runtime.InteropServices.DispId(5)]
        int RemotePort { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// Read-only string. Each read asks the control again and returns a fresh managed copy.
        /// </summary>
        [System.Runtime.InteropServices.DispId(9)]
        string TimeString { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] get; }
        /// <summary>
        /// Write-only. There is no getter, so the stored value cannot be read back through this
        /// interface. Password and UserName below follow the same rule.
        /// </summary>
        [System.Runtime.InteropServices.DispId(14)]
        string AccountCode { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: System.Runtime.InteropServices.In] [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] set; }
        /// <summary>
        /// Read-only int supplied by the control. It is separate from the HRESULT check, so it can
        /// be read after a call that did not throw.
        /// </summary>
        [System.Runtime.InteropServices.DispId(22)]
        int longErrCode { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Despite its name, this is a readable and writable string property, not a method. Reading
        /// it calls the property get, and assigning to it calls the property put.
        /// </summary>
        [System.Runtime.InteropServices.DispId(33)]
        string SetCGIAPNAME { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: System.Runtime.InteropServices.In] [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] set; }
        /// <summary>
        /// Write-only, like AccountCode. The string is marshaled as a BSTR on each assignment.
        /// </summary>
        [System.Runtime.InteropServices.DispId(49)]
        string Password { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: System.Runtime.InteropServices.In] [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] set; }
        [System.Runtime.InteropServices.DispId(50)]
        string UserName { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: System.Runtime.InteropServices.In] [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] set; }
        /// <summary>
        /// Read-only string, retrieved by a separate dispatch ID from TimeString, so the two may
        /// hold different text.
        /// </summary>
        [System.Runtime.InteropServices.DispId(60)]
        string TimeAString { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] get; }
        /// <summary>
        /// Read/write int, as are ImgWidth and ImgHeight below. Each one is written by its own
        /// call, so setting width and height takes two separate calls into the control.
        /// </summary>
        [System.Runtime.InteropServices.DispId(71)]
        int fChgImageSize { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        [System.Runtime.InteropServices.DispId(72)]
        int ImgWidth { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        [System.Runtime.InteropServices.DispId(73)]
        int ImgHeight { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// Read/write string. A null assignment crosses as a null BSTR.
        /// </summary>
        [System.Runtime.InteropServices.DispId(77)]
        string SnapFileName { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: System.Runtime.InteropServices.In] [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] set; }
        /// <summary>
        /// TriggerStatus, AVIRecStatus, Event_Frame and Event_Signal are all writable ints. A write
        /// sets the control's value directly, without any range check on this side.
        /// </summary>
        [System.Runtime.InteropServices.DispId(104)]
        int TriggerStatus { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        [System.Runtime.InteropServices.DispId(105)]
        int AVIRecStatus { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        [System.Runtime.InteropServices.DispId(107)]
        int Event_Frame { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// Read-only double, returned as an 8-byte value without conversion.
        /// </summary>
        [System.Runtime.InteropServices.DispId(114)]
        double BitRate { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        [System.Runtime.InteropServices.DispId(118)]
        int Event_Signal { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
    }
    /// <summary>
    /// ComImport with FCanCreate makes new UCamManagerXClass() create the COM object whose CLSID is
    /// this Guid. If that class is not registered, the constructor throws a COMException.
    /// ComSourceInterfaces takes a list of source-interface names separated by '\0' and ended by a
    /// double '\0'; here it names only _IUCamManagerXEvents, which is where OnCamDBClick and
    /// OnCamRClick come from.
    /// </summary>
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.ComSourceInterfaces("UCamManagerLib._IUCamManagerXEvents\0\0")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.Guid("0D215A94-BDDA-4382-AAA1-032FB4C4BA3C")]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class UCamManagerXClass : IUCamManagerX, UCamManagerX, _IUCamManagerXEvents_Event {
        /// <summary>
        /// Members are extern with InternalCall, so the runtime supplies their bodies and routes
        /// each call to the matching interface on the COM object. Because the class implements
        /// IUCamManagerX implicitly, a signature that differs from the interface fails to compile.
        /// A differing DispId, however, still compiles, so the two lists must be kept equal by
        /// hand.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(31)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetConfigValue([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sName);
        /// <summary>
        /// Same VARIANT marshaling for newVal as on the interface. Passing an unboxed value type
        /// boxes it first.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(32)]
        public virtual extern int SetConfigValue([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sName, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object newVal);
        /// <summary>
        /// The int result is the retval, as on the interface. A failing HRESULT surfaces as an
        /// exception before any value is returned.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(34)]
        public virtual extern int GetCGIConfig();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(35)]
        public virtual extern int SetCGIConfig();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(65)]
        public virtual extern void ClearParameter();
        /// <summary>
        /// Called on the class, this reaches the same native method as calling it through an
        /// IUCamManagerX reference to the same instance.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(80)]
        public virtual extern void AVIRecStart([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sVal);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(81)]
        public virtual extern void AVIRecEnd();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(82)]
        public virtual extern void SetImgScale([System.Runtime.InteropServices.In] double fScale);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(83)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string OpenFolder([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sInitPath);
        /// <summary>
        /// Takes no arguments and returns nothing, so the only way to see its effect from here is
        /// through properties such as TriggerStatus or Event_Signal.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(99)]
        public virtual extern void MotionDetect();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(101)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string OpenFileDlg([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sFilter);
        /// <summary>
        /// Returns the int retval of the control's method, under the same exception rule as the
        /// other int-returning members.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(106)]
        public virtual extern int SnapVideo();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(110)]
        public virtual extern void PlayVideo([System.Runtime.InteropServices.In] int lVal);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(111)]
        public virtual extern void StopVideo();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(112)]
        public virtual extern int PlayAudio();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(113)]
        public virtual extern void StopAudio();
        /// <summary>
        /// A TalkOn result that is not a failure HRESULT arrives as an ordinary int. TalkOff, next,
        /// returns nothing.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(115)]
        public virtual extern int TalkOn();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(116)]
        public virtual extern void TalkOff();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(117)]
        public virtual extern void SetAutoScale([System.Runtime.InteropServices.In] int lVal);
        /// <summary>
        /// sWavFile is marshaled per call, so the caller keeps ownership of its string.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(124)]
        public virtual extern int WavPlay([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sWavFile);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(125)]
        public virtual extern void WavStop();
        /// <summary>
        /// Two string keys in, and one freshly allocated managed string out.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(126)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string CGI_ParamGet([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sGroup, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sName);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(127)]
        public virtual extern int CGI_ParamSet([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sGroup, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sName, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sVal);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(138)]
        public virtual extern void SetLanguage([System.Runtime.InteropServices.In] int lVal);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(139)]
        public virtual extern void SetShowRate([System.Runtime.InteropServices.In] int lVal);
        /// <summary>
        /// Argument order must match the interface declaration, because slot position and parameter
        /// order both come from there.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(140)]
        public virtual extern void PlayWindow([System.Runtime.InteropServices.In] int lType, [System.Runtime.InteropServices.In] int lWidth, [System.Runtime.InteropServices.In] int lHeight);
        /// <summary>
        /// A long argument list of plain ints. The compiler cannot catch a mix-up between the
        /// colour and size arguments.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(141)]
        public virtual extern void SetUnavailableMsg([System.Runtime.InteropServices.In] int lXPos, [System.Runtime.InteropServices.In] int lBKColor, [System.Runtime.InteropServices.In] int lFontColor, [System.Runtime.InteropServices.In] int lFontHeight, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sMsg);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(142)]
        public virtual extern void AddView([System.Runtime.InteropServices.In] int lVal);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(143)]
        public virtual extern void DelView([System.Runtime.InteropServices.In] int lVal);
        /// <summary>
        /// Kept as a method on the class too, matching DispId 144 on the interface.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(144)]
        public virtual extern void putUnavailableMsgCenter([System.Runtime.InteropServices.In] int lPutMsgCenter);
        /// <summary>
        /// bool on a COM interface crosses as VARIANT_BOOL. Any nonzero value from the control
        /// reads as true, and writing true sends -1.
        /// </summary>
        [System.Runtime.InteropServices.DispId(-514)]
        public virtual extern bool Enabled { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// Read-only, with the same standard dispatch ID as the interface. It cannot be assigned
        /// through the class either.
        /// </summary>
        [System.Runtime.InteropServices.DispId(-515)]
        public virtual extern int Window { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        [System.Runtime.InteropServices.DispId(3)]
        public virtual extern double FrameRate { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Mirrors the interface property, with BSTR marshaling in both directions.
        /// </summary>
        [System.Runtime.InteropServices.DispId(4)]
        public virtual extern string RemoteHost { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: System.Runtime.InteropServices.In] [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] set; }
        [System.Runtime.InteropServices.DispId(5)]
        public virtual extern int RemotePort { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        [System.Runtime.InteropServices.DispId(9)]
        public virtual extern string TimeString { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] get; }
        /// <summary>
        /// Setter only, as on the interface. Password and UserName below cannot be read back
        /// either.
        /// </summary>
        [System.Runtime.InteropServices.DispId(14)]
        public virtual extern string AccountCode { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: System.Runtime.InteropServices.In] [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] set; }
        /// <summary>
        /// Read-only int, supplied on each read by the control.
        /// </summary>
        [System.Runtime.InteropServices.DispId(22)]
        public virtual extern int longErrCode { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        [System.Runtime.InteropServices.DispId(33)]
        public virtual extern string SetCGIAPNAME { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: System.Runtime.InteropServices.In] [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] set; }
        [System.Runtime.InteropServices.DispId(49)]
        public virtual extern string Password { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: System.Runtime.InteropServices.In] [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] set; }
        [System.Runtime.InteropServices.DispId(50)]
        public virtual extern string UserName { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: System.Runtime.InteropServices.In] [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] set; }
        [System.Runtime.InteropServices.DispId(60)]
        public virtual extern string TimeAString { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] get; }
        /// <summary>
        /// Read/write ints. Each get or set is one separate call into the control.
        /// </summary>
        [System.Runtime.InteropServices.DispId(71)]
        public virtual extern int fChgImageSize { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        [System.Runtime.InteropServices.DispId(72)]
        public virtual extern int ImgWidth { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        [System.Runtime.InteropServices.DispId(73)]
        public virtual extern int ImgHeight { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        [System.Runtime.InteropServices.DispId(77)]
        public virtual extern string SnapFileName { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: System.Runtime.InteropServices.In] [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] set; }
        /// <summary>
        /// Writable status ints. Setting one from managed code and then reading it back returns
        /// whatever the control keeps, which may not be the value just written.
        /// </summary>
        [System.Runtime.InteropServices.DispId(104)]
        public virtual extern int TriggerStatus { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        [System.Runtime.InteropServices.DispId(105)]
        public virtual extern int AVIRecStatus { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        [System.Runtime.InteropServices.DispId(107)]
        public virtual extern int Event_Frame { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        [System.Runtime.InteropServices.DispId(114)]
        public virtual extern double BitRate { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Last property declared; it mirrors DispId 118 on the interface.
        /// </summary>
        [System.Runtime.InteropServices.DispId(118)]
        public virtual extern int Event_Signal { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// Events of the source interface, as the coclass declares them; adding a handler goes
        /// through _IUCamManagerXEvents_EventProvider.
        /// </summary>
        public virtual extern event _IUCamManagerXEvents_OnCamDBClickEventHandler OnCamDBClick;
        /// <summary>
        /// Both handler types take no arguments, so a handler learns nothing from the call except
        /// that the event fired. Removing a handler that was never added leaves the others in
        /// place.
        /// </summary>
        public virtual extern event _IUCamManagerXEvents_OnCamRClickEventHandler OnCamRClick;
    }
    /// <summary>
    /// Dispatch-only event interface. InterfaceIsIDispatch means the source calls these members
    /// through IDispatch::Invoke by DispId, so member order does not matter, but DispIds 1 and 2
    /// must match what the control raises. The sink implements this interface.
    /// </summary>
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.Guid("B8044121-07F7-4E9A-AA3F-6B4B6E8F1874")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface _IUCamManagerXEvents {
        /// <summary>
        /// PreserveSig keeps the signature exactly as written, instead of treating it as an
        /// HRESULT-returning call with a hidden retval.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1)]
        void OnCamDBClick();
        /// <summary>
        /// Same shape as OnCamDBClick: no arguments, no return value, dispatch ID 2.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(2)]
        void OnCamRClick();
    }
    /// <summary>
    /// ComVisible(false) keeps the delegate type out of COM's view, so it is used only by managed
    /// handlers and by the sink's field of this type.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _IUCamManagerXEvents_OnCamDBClickEventHandler();
    /// <summary>
    /// Same shape as the double-click delegate but a distinct type. A variable of one delegate type
    /// cannot be assigned to the other without wrapping, although a method group converts to
    /// either.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _IUCamManagerXEvents_OnCamRClickEventHandler();
}
