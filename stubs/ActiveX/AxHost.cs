// Stand-in for System.Windows.Forms.AxHost as the camera viewer wrapper AxUCamManagerLib.AxUCamManagerX
// (001) uses it. There is no ActiveX here: this is a plain Control that hosts the viewer stand-in
// (UCamViewer) as its ocx. Being in namespace AxUCamManagerLib, it is the AxHost that AxUCamManagerX
// derives from, so 001 runs unchanged.
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace AxUCamManagerLib
{
	public class AxHost : Control, ISupportInitialize
	{
		private UCamViewer ocx;

		// The viewer is created and attached at once, so every member works right after New,
		// before the control has a handle or is shown.
		public AxHost(string clsid)
		{
			SetStyle(ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw, true);
			ocx = new UCamViewer(this);
			AttachInterfaces();
			CreateSink();
		}

		public System.Windows.Forms.AxHost.State OcxState { get; set; }

		public new virtual bool Enabled
		{
			get { return base.Enabled; }
			set { base.Enabled = value; }
		}

		protected bool PropsValid()
		{
			return ocx != null;
		}

		protected object GetOcx()
		{
			return ocx;
		}

		protected virtual void AttachInterfaces()
		{
		}

		protected virtual void CreateSink()
		{
		}

		protected virtual void DetachSink()
		{
		}

		public void BeginInit()
		{
		}

		public void EndInit()
		{
		}

		protected override void Dispose(bool disposing)
		{
			if (disposing && ocx != null)
			{
				DetachSink();
				ocx.StopVideo();
				ocx = null;
			}
			base.Dispose(disposing);
		}

		[AttributeUsage(AttributeTargets.Class, Inherited = false)]
		public sealed class ClsidAttribute : Attribute
		{
			private readonly string val;

			public ClsidAttribute(string clsid)
			{
				val = clsid;
			}

			public string Value
			{
				get { return val; }
			}
		}

		public enum ActiveXInvokeKind
		{
			MethodInvoke,
			PropertyGet,
			PropertySet
		}

		public class InvalidActiveXStateException : Exception
		{
			public InvalidActiveXStateException(string name, ActiveXInvokeKind kind)
				: base("The control is not in a valid state for " + kind + " of " + name + ".")
			{
			}
		}

		// Connects an event sink to the viewer, which raises the events through it.
		public class ConnectionPointCookie
		{
			private UCamViewer source;

			public ConnectionPointCookie(object source, object sink, Type eventInterface)
			{
				this.source = (UCamViewer)source;
				this.source.Sink = (UCamManagerLib._IUCamManagerXEvents)sink;
			}

			public void Disconnect()
			{
				if (source != null)
				{
					source.Sink = null;
					source = null;
				}
			}
		}
	}
}
