// Stand-in for the media player ActiveX control (AxWMPLib.AxWindowsMediaPlayer) and the part of
// WMPLib its callers use. It does not output sound: play() raises PlayStateChange 3 (playing) and,
// after the file's length (a .wav's length from its RIFF header), 1 (stopped); stop() raises 1.
// It paints the file's name, its play state and its position, redrawn on play and stop.
using System;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Text;
using System.Windows.Forms;

namespace WMPLib
{
	public interface IWMPControls
	{
		void play();
		void stop();
	}
}

namespace AxWMPLib
{
	public delegate void _WMPOCXEvents_PlayStateChangeEventHandler(object sender, _WMPOCXEvents_PlayStateChangeEvent e);

	public class _WMPOCXEvents_PlayStateChangeEvent
	{
		public int newState;

		public _WMPOCXEvents_PlayStateChangeEvent(int newState)
		{
			this.newState = newState;
		}
	}

	public class AxWindowsMediaPlayer : Control, ISupportInitialize, WMPLib.IWMPControls
	{
		// Ends a play on the UI thread.
		private readonly Timer timer = new Timer();
		private int state = 1, length, position;
		private DateTime began;

		public AxWindowsMediaPlayer()
		{
			timer.Tick += (s, e) => { timer.Stop(); Raise(1); };
		}

		public event _WMPOCXEvents_PlayStateChangeEventHandler PlayStateChange;

		public string URL { get; set; } = "";

		public WMPLib.IWMPControls Ctlcontrols
		{
			get { return this; }
		}

		public System.Windows.Forms.AxHost.State OcxState { get; set; }

		public void BeginInit()
		{
		}

		public void EndInit()
		{
		}

		void WMPLib.IWMPControls.play()
		{
			timer.Stop();
			length = LengthMs();
			position = 0;
			began = DateTime.Now;
			Raise(3);
			timer.Interval = Math.Max(1, length);
			timer.Start();
		}

		void WMPLib.IWMPControls.stop()
		{
			timer.Stop();
			Raise(1);
		}

		private void Raise(int state)
		{
			if (state == 1 && this.state == 3)
				position = (int)Math.Min(length, (DateTime.Now - began).TotalMilliseconds);
			this.state = state;
			Invalidate();
			if (PlayStateChange != null)
				PlayStateChange(this, new _WMPOCXEvents_PlayStateChangeEvent(state));
		}

		// Length of the file at URL in ms: a .wav's data size over its byte rate, 3 s for other
		// files, 0 for a missing or unreadable one.
		private int LengthMs()
		{
			string path = URL ?? "";
			if (Path.DirectorySeparatorChar == '/')
				path = path.Replace('\\', '/');
			try
			{
				if (!File.Exists(path))
					return 0;
				if (!path.EndsWith(".wav", StringComparison.OrdinalIgnoreCase))
					return 3000;
				using (BinaryReader r = new BinaryReader(File.OpenRead(path)))
				{
					if (Encoding.ASCII.GetString(r.ReadBytes(4)) != "RIFF")
						return 0;
					r.ReadBytes(8);
					long byteRate = 0;
					while (r.BaseStream.Position + 8 <= r.BaseStream.Length)
					{
						string id = Encoding.ASCII.GetString(r.ReadBytes(4));
						long size = r.ReadUInt32();
						long next = r.BaseStream.Position + size + (size & 1);
						if (id == "fmt ")
						{
							r.ReadBytes(8);
							byteRate = r.ReadUInt32();
						}
						else if (id == "data" && byteRate > 0)
							return (int)Math.Min(int.MaxValue, size * 1000 / byteRate);
						r.BaseStream.Position = next;
					}
					return 0;
				}
			}
			catch (Exception)
			{
				return 0;
			}
		}

		protected override void OnPaint(PaintEventArgs e)
		{
			e.Graphics.Clear(Color.Black);
			if (string.IsNullOrEmpty(URL))
				return;
			string text = Path.GetFileName(URL.Replace('\\', '/')) + "\n" + (state == 3 ? "Playing" : "Stopped") + "  "
				+ TimeSpan.FromMilliseconds(position).ToString(@"m\:ss") + " / " + TimeSpan.FromMilliseconds(length).ToString(@"m\:ss");
			using (StringFormat sf = new StringFormat { Alignment = StringAlignment.Center, LineAlignment = StringAlignment.Center })
				e.Graphics.DrawString(text, Font, Brushes.White, ClientRectangle, sf);
		}

		protected override void Dispose(bool disposing)
		{
			if (disposing)
				timer.Dispose();
			base.Dispose(disposing);
		}
	}
}
