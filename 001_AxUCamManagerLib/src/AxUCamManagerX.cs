/*
 * Wraps an ActiveX control, identified by the class ID below, so that it can sit on a Windows
 * Forms form through AxHost. AxHost calls AttachInterfaces to fetch the control's IUCamManagerX
 * interface into ocx. After that, each property and method forwards straight to ocx. Until ocx is
 * set, every forwarded member except Enabled throws InvalidActiveXStateException, naming itself
 * and whether it was a get, a set or a call. CreateSink registers a multicaster object against the
 * control's _IUCamManagerXEvents connection point, and the two internal Raise methods invoke
 * whatever handlers were added to OnCamDBClick and OnCamRClick.
 */
using System;
using System.ComponentModel;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace AxUCamManagerLib
{
	/// <summary>
	/// DefaultEvent makes the designer pick OnCamDBClick when the control is double-clicked. The
	/// Clsid attribute and the string passed to the base constructor carry the same class ID.
	/// </summary>
	[DesignTimeVisible(true)]
	[DefaultEvent("OnCamDBClick")]
	[AxHost.ClsidAttribute("{0d215a94-bdda-4382-aaa1-032fb4c4ba3c}")]
	public class AxUCamManagerX : AxHost
	{
		/// <summary>
		/// Holds the interface pointer returned by GetOcx. It stays null until AttachInterfaces
		/// succeeds, and it also stays null if the cast there fails, which is what each guard below
		/// tests.
		/// </summary>
		private UCamManagerLib.IUCamManagerX ocx = null;

		/// <summary>
		/// Sink object handed to the connection point in CreateSink; it receives this wrapper in
		/// its constructor.
		/// </summary>
		private AxUCamManagerXEventMulticaster eventMulticaster = null;

		/// <summary>
		/// Connection returned when the sink is registered; DetachSink disconnects through it.
		/// </summary>
		private AxHost.ConnectionPointCookie cookie = null;

		/// <summary>
		/// Backing delegates for the two custom events. The accessors combine and remove handlers
		/// under the instance lock, and the Raise methods invoke them.
		/// </summary>
		private EventHandler onCamDBClickHandler;

		private EventHandler onCamRClickHandler;

		/// <summary>
		/// AxHost uses this class ID, written without braces, to create the underlying COM control.
		/// </summary>
		public AxUCamManagerX() : base("0d215a94-bdda-4382-aaa1-032fb4c4ba3c")
		{
		}

		/// <summary>
		/// DispId ties each member to the dispatch ID the control uses for it. Browsable(true)
		/// keeps Enabled in the property grid, while Hidden stops the designer from writing its
		/// value into generated code.
		/// </summary>
		[DispId(-514)]
		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public override bool Enabled
		{
			get
			{
				// PropsValid is AxHost's check that the control's properties can be read at this
				// point. If either test fails, the getter reports the base control's flag instead
				// of throwing.
				if ((ocx != null) && this.PropsValid())
				{
					return ocx.Enabled;
				}
				else
				{
					return base.Enabled;
				}
			}
			set
			{
				// The base flag is set first and every time, so the Windows Forms side reflects
				// the change even while ocx is still null; the COM control is only updated once it
				// exists.
				base.Enabled = value;
				if (ocx != null)
				{
					ocx.Enabled = value;
				}
			}
		}

		/// <summary>
		/// Read-only window value of the control, exposed as an int as the ComAliasName states, and
		/// hidden from the property grid.
		/// </summary>
		[DispId(-515)]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[ComAliasName("System.Int32")]
		public virtual int Window
		{
			get
			{
				if (ocx == null)
				{
					// Guard shared by every forwarded member except Enabled. Touching the control
					// before AttachInterfaces has set ocx raises InvalidActiveXStateException with
					// the member name and PropertyGet, PropertySet or MethodInvoke, instead of a
					// NullReferenceException.
					throw new AxHost.InvalidActiveXStateException("Window", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Window;
			}
		}

		/// <summary>
		/// Read-only values such as FrameRate, TimeString, BitRate and longErrCode have no setter,
		/// so assigning them does not compile. Each read goes to the control every time, with no
		/// caching here.
		/// </summary>
		[DispId(3)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual double FrameRate
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("FrameRate", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.FrameRate;
			}
		}

		[DispId(4)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual string RemoteHost
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("RemoteHost", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.RemoteHost;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("RemoteHost", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.RemoteHost = value;
			}
		}

		[DispId(5)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int RemotePort
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("RemotePort", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.RemotePort;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("RemotePort", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.RemotePort = value;
			}
		}

		[DispId(9)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual string TimeString
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("TimeString", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TimeString;
			}
		}

		/// <summary>
		/// AccountCode, Password and UserName have a setter and no getter, so callers can pass
		/// values to the control but cannot read them back through this wrapper. Browsable(false)
		/// also keeps them out of the property grid.
		/// </summary>
		[DispId(14)]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual string AccountCode
		{
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("AccountCode", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.AccountCode = value;
			}
		}

		[DispId(22)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int longErrCode
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("longErrCode", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.longErrCode;
			}
		}

		[DispId(33)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual string SetCGIAPNAME
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("SetCGIAPNAME", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.SetCGIAPNAME;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("SetCGIAPNAME", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.SetCGIAPNAME = value;
			}
		}

		[DispId(49)]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual string Password
		{
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("Password", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.Password = value;
			}
		}

		[DispId(50)]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual string UserName
		{
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("UserName", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.UserName = value;
			}
		}

		[DispId(60)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual string TimeAString
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("TimeAString", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TimeAString;
			}
		}

		/// <summary>
		/// fChgImageSize, ImgWidth and ImgHeight are forwarded one at a time; this wrapper neither
		/// checks their values nor keeps them in step with each other.
		/// </summary>
		[DispId(71)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int fChgImageSize
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("fChgImageSize", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.fChgImageSize;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("fChgImageSize", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.fChgImageSize = value;
			}
		}

		[DispId(72)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int ImgWidth
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("ImgWidth", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.ImgWidth;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("ImgWidth", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.ImgWidth = value;
			}
		}

		[DispId(73)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int ImgHeight
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("ImgHeight", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.ImgHeight;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("ImgHeight", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.ImgHeight = value;
			}
		}

		[DispId(77)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual string SnapFileName
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("SnapFileName", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.SnapFileName;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("SnapFileName", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.SnapFileName = value;
			}
		}

		/// <summary>
		/// TriggerStatus, AVIRecStatus, Event_Frame and Event_Signal are read-write ints passed
		/// through unchanged, and this wrapper checks no range on them.
		/// </summary>
		[DispId(104)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int TriggerStatus
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("TriggerStatus", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TriggerStatus;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("TriggerStatus", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.TriggerStatus = value;
			}
		}

		[DispId(105)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int AVIRecStatus
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("AVIRecStatus", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.AVIRecStatus;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("AVIRecStatus", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.AVIRecStatus = value;
			}
		}

		[DispId(107)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int Event_Frame
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("Event_Frame", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Event_Frame;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("Event_Frame", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.Event_Frame = value;
			}
		}

		[DispId(114)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual double BitRate
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("BitRate", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.BitRate;
			}
		}

		[DispId(118)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int Event_Signal
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("Event_Signal", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Event_Signal;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("Event_Signal", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.Event_Signal = value;
			}
		}

		/// <summary>
		/// The custom accessors store handlers in the private fields, so the Raise methods below
		/// are where these events are invoked.
		/// </summary>
		public event System.EventHandler OnCamDBClick
		{
			// Synchronized takes a lock on this instance, so adds and removes made from different
			// threads do not lose each other's handlers.
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				onCamDBClickHandler += value;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				onCamDBClickHandler -= value;
			}
		}

		public event System.EventHandler OnCamRClick
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				onCamRClickHandler += value;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				onCamRClickHandler -= value;
			}
		}

		/// <summary>
		/// The methods below follow one pattern: guard on ocx, then call the control's method of
		/// the same name with the same arguments and return its result unchanged. Return codes,
		/// such as those from SnapVideo or PlayAudio, are not interpreted here.
		/// </summary>
		public virtual string OpenFolder(string sInitPath)
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("OpenFolder", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.OpenFolder(sInitPath);
		}

		public virtual void MotionDetect()
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("MotionDetect", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.MotionDetect();
		}

		public virtual string OpenFileDlg(string sFilter)
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("OpenFileDlg", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.OpenFileDlg(sFilter);
		}

		public virtual int SnapVideo()
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("SnapVideo", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.SnapVideo();
		}

		public virtual void PlayVideo(int lVal)
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("PlayVideo", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.PlayVideo(lVal);
		}

		public virtual void StopVideo()
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("StopVideo", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.StopVideo();
		}

		public virtual int PlayAudio()
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("PlayAudio", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.PlayAudio();
		}

		public virtual void StopAudio()
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("StopAudio", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.StopAudio();
		}

		public virtual int TalkOn()
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("TalkOn", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.TalkOn();
		}

		public virtual void TalkOff()
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("TalkOff", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.TalkOff();
		}

		public virtual void SetAutoScale(int lVal)
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("SetAutoScale", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.SetAutoScale(lVal);
		}

		public virtual int WavPlay(string sWavFile)
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("WavPlay", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.WavPlay(sWavFile);
		}

		public virtual void WavStop()
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("WavStop", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.WavStop();
		}

		/// <summary>
		/// Group and name are passed as given. The returned string is whatever the control yields,
		/// with no parsing or null handling in this wrapper.
		/// </summary>
		public virtual string CGI_ParamGet(string sGroup, string sName)
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("CGI_ParamGet", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.CGI_ParamGet(sGroup, sName);
		}

		/// <summary>
		/// Returns the control's int result as is; this wrapper neither checks it nor throws on any
		/// value.
		/// </summary>
		public virtual int CGI_ParamSet(string sGroup, string sName, string sVal)
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("CGI_ParamSet", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.CGI_ParamSet(sGroup, sName, sVal);
		}

		public virtual void SetLanguage(int lVal)
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("SetLanguage", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.SetLanguage(lVal);
		}

		public virtual void SetShowRate(int lVal)
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("SetShowRate", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.SetShowRate(lVal);
		}

		/// <summary>
		/// Type, width and height go to the control untouched, and no check is made that width or
		/// height are positive.
		/// </summary>
		public virtual void PlayWindow(int lType, int lWidth, int lHeight)
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("PlayWindow", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.PlayWindow(lType, lWidth, lHeight);
		}

		/// <summary>
		/// Position, colors, font height and message are plain values handed through in order;
		/// nothing is converted here, so the caller must supply the encoding the control expects.
		/// </summary>
		public virtual void SetUnavailableMsg(int lXPos, int lBKColor, int lFontColor, int lFontHeight, string sMsg)
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("SetUnavailableMsg", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.SetUnavailableMsg(lXPos, lBKColor, lFontColor, lFontHeight, sMsg);
		}

		public virtual void AddView(int lVal)
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("AddView", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.AddView(lVal);
		}

		public virtual void DelView(int lVal)
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("DelView", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.DelView(lVal);
		}

		public virtual void putUnavailableMsgCenter(int lPutMsgCenter)
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("putUnavailableMsgCenter", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.putUnavailableMsgCenter(lPutMsgCenter);
		}

		public virtual string GetConfigValue(string sName)
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("GetConfigValue", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.GetConfigValue(sName);
		}

		/// <summary>
		/// newVal is typed object, so any value is handed to the control unchanged, while the
		/// matching GetConfigValue returns a string.
		/// </summary>
		public virtual int SetConfigValue(string sName, object newVal)
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("SetConfigValue", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.SetConfigValue(sName, newVal);
		}

		public virtual int GetCGIConfig()
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("GetCGIConfig", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.GetCGIConfig();
		}

		public virtual int SetCGIConfig()
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("SetCGIConfig", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.SetCGIConfig();
		}

		public virtual void ClearParameter()
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("ClearParameter", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.ClearParameter();
		}

		/// <summary>
		/// AVIRecStart and AVIRecEnd are separate calls. This wrapper keeps no record of whether a
		/// recording is running, so pairing and ordering are left to the caller and the control.
		/// </summary>
		public virtual void AVIRecStart(string sVal)
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("AVIRecStart", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.AVIRecStart(sVal);
		}

		public virtual void AVIRecEnd()
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("AVIRecEnd", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.AVIRecEnd();
		}

		public virtual void SetImgScale(double fScale)
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("SetImgScale", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.SetImgScale(fScale);
		}

		/// <summary>
		/// Internal, so only code in this assembly can raise the event. Sender and e are passed
		/// through as received, and with no handlers attached the call does nothing.
		/// </summary>
		internal void RaiseOnCamDBClick(object sender, EventArgs e)
		{
			if (onCamDBClickHandler != null)
			{
				onCamDBClickHandler(sender, e);
			}
		}

		/// <summary>
		/// Same as RaiseOnCamDBClick, but for the handlers attached to OnCamRClick.
		/// </summary>
		internal void RaiseOnCamRClick(object sender, EventArgs e)
		{
			if (onCamRClickHandler != null)
			{
				onCamRClickHandler(sender, e);
			}
		}

		/// <summary>
		/// Builds the event sink and connects it to the control's _IUCamManagerXEvents connection
		/// point. It passes ocx, so it depends on AttachInterfaces having already run.
		/// </summary>
		protected override void CreateSink()
		{
			// Any failure here is caught and dropped, which can leave eventMulticaster or cookie
			// null. The control's properties and methods still work, but no control events reach
			// the sink.
			try
			{
				eventMulticaster = new AxUCamManagerXEventMulticaster(this);
				cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(UCamManagerLib._IUCamManagerXEvents));
			}
			catch (Exception)
			{
			}
		}

		protected override void DetachSink()
		{
			try
			{
				// If CreateSink never set cookie, this line throws and the empty catch absorbs the
				// exception, so detaching never lets an exception escape.
				cookie.Disconnect();
			}
			catch (Exception)
			{
			}
		}

		/// <summary>
		/// Fetches the control's interface once the COM object exists. A failed cast is caught and
		/// leaves ocx null, so later members throw InvalidActiveXStateException rather than the
		/// cast error.
		/// </summary>
		protected override void AttachInterfaces()
		{
			try
			{
				// GetOcx returns the underlying object; every forwarding member in this class
				// relies on the cast to IUCamManagerX.
				ocx = (UCamManagerLib.IUCamManagerX)GetOcx();
			}
			catch (Exception)
			{
			}
		}
	}
}
