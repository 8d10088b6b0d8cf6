// Stand-in for the camera viewer ActiveX control (the ocx behind AxUCamManagerLib.AxUCamManagerX).
// It implements UCamManagerLib.IUCamManagerX and paints into its host control: the unavailable message
// until the camera answers over HTTP, then a picture naming host:port and the time. Camera parameters
// go over HTTP GET to /cgi/admin/param.cgi with Basic credentials taken from AccountCode. MotionDetect
// lists the camera's motion windows over the picture, each with its sensitivity to change.
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Net;
using System.Threading;
using System.Windows.Forms;

namespace AxUCamManagerLib
{
	internal sealed class UCamViewer : UCamManagerLib.IUCamManagerX
	{
		private readonly Control host;
		private readonly System.Windows.Forms.Timer timer = new System.Windows.Forms.Timer();
		private volatile bool online;
		private volatile bool playing;
		private int polling;
		private int msgX, msgBack, msgFore = 0xFFFFFF, msgHeight;
		private string msg = "";
		private double scale = 1;
		private int showRate, autoScale, language;
		private bool audio, talk;

		internal UCamManagerLib._IUCamManagerXEvents Sink;

		internal UCamViewer(Control host)
		{
			this.host = host;
			timer.Interval = 1000;
			timer.Tick += (s, e) => { Poll(); host.Invalidate(); };
			host.Paint += (s, e) => { using (Bitmap b = Render()) e.Graphics.DrawImage(b, 0, 0); };
			host.DoubleClick += (s, e) => { if (Sink != null) Sink.OnCamDBClick(); };
			host.MouseUp += (s, e) => { if (e.Button == MouseButtons.Right && Sink != null) Sink.OnCamRClick(); };
		}

		public bool Enabled { get; set; } = true;
		public int Window { get { return host.IsHandleCreated ? host.Handle.ToInt32() : 0; } }
		public double FrameRate { get { return online ? showRate : 0; } }
		public string RemoteHost { get; set; } = "";
		public int RemotePort { get; set; } = 80;
		public string TimeString { get { return DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss"); } }
		public string AccountCode { get; set; } = "";
		public int longErrCode { get; set; }
		public string SetCGIAPNAME { get; set; } = "";
		public string Password { get; set; } = "";
		public string UserName { get; set; } = "";
		public string TimeAString { get { return TimeString; } }
		public int fChgImageSize { get; set; }
		public int ImgWidth { get; set; }
		public int ImgHeight { get; set; }
		public string SnapFileName { get; set; } = "";
		public int TriggerStatus { get; set; }
		public int AVIRecStatus { get; set; }
		public int Event_Frame { get; set; }
		public double BitRate { get { return 0; } }
		public int Event_Signal { get; set; }

		// Starts the stream: the camera is asked once a second whether it answers.
		public void PlayWindow(int lType, int lWidth, int lHeight)
		{
			playing = true;
			Poll();
			timer.Start();
			host.Invalidate();
		}

		public void PlayVideo(int lVal)
		{
			PlayWindow(lVal, host.Width, host.Height);
		}

		public void StopVideo()
		{
			timer.Stop();
			playing = false;
			online = false;
			host.Invalidate();
		}

		public void SetUnavailableMsg(int lXPos, int lBKColor, int lFontColor, int lFontHeight, string sMsg)
		{
			msgX = lXPos;
			msgBack = lBKColor;
			msgFore = lFontColor;
			msgHeight = lFontHeight;
			msg = sMsg ?? "";
			host.Invalidate();
		}

		public void SetImgScale(double fScale)
		{
			scale = fScale > 0 ? fScale : 1;
			host.Invalidate();
		}

		public string CGI_ParamGet(string sGroup, string sName)
		{
			string body = Get("/cgi/admin/param.cgi?action=list&group=" + Uri.EscapeDataString(sGroup ?? "") + "&name=" + Uri.EscapeDataString(sName ?? ""));
			if (body == null)
				return "";
			foreach (string line in body.Split('\r', '\n'))
			{
				string l = line.Trim();
				foreach (string key in new[] { sName + "=", sGroup + "." + sName + "=" })
					if (l.StartsWith(key, StringComparison.OrdinalIgnoreCase))
						return l.Substring(key.Length);
			}
			return "";
		}

		public int CGI_ParamSet(string sGroup, string sName, string sVal)
		{
			return Get("/cgi/admin/param.cgi?action=update&group=" + Uri.EscapeDataString(sGroup ?? "") + "&" + Uri.EscapeDataString(sName ?? "") + "=" + Uri.EscapeDataString(sVal ?? "")) != null ? 1 : 0;
		}

		// SnapFileName names a folder; the current picture goes into it as snapshot.jpg.
		public int SnapVideo()
		{
			try
			{
				string dir = SnapFileName ?? "";
				if (Path.DirectorySeparatorChar == '/')
					dir = dir.Replace('\\', '/');
				Directory.CreateDirectory(dir);
				using (Bitmap b = Render())
				using (FileStream fs = File.Create(Path.Combine(dir, "snapshot.jpg")))
					b.Save(fs, ImageFormat.Jpeg);
				return 1;
			}
			catch (Exception)
			{
				return 0;
			}
		}

		public int PlayAudio() { audio = true; return 1; }
		public void StopAudio() { audio = false; }
		public int TalkOn() { talk = true; return 1; }
		public void TalkOff() { talk = false; }
		public void SetAutoScale(int lVal) { autoScale = lVal; }
		public void SetShowRate(int lVal) { showRate = lVal; }
		public void SetLanguage(int lVal) { language = lVal; }
		// Motion setup: a row per motion window of the camera (md.cgi listall) over the picture, with
		// its sensitivity; a changed sensitivity is written to the camera at once.
		public void MotionDetect()
		{
			string body = Get("/cgi/motion/md.cgi?action=listall");
			if (body == null)
				return;
			string id = null;
			int row = 0;
			foreach (string line in body.Split(new[] { '\r', '\n' }, StringSplitOptions.RemoveEmptyEntries))
			{
				int value;
				if (line.StartsWith("id="))
					id = line.Substring(3);
				else if (id != null && line.StartsWith("sensitivity=") && int.TryParse(line.Substring(12), out value))
				{
					string group = "Motion." + id;
					int y = 4 + row++ * 26;
					NumericUpDown n = new NumericUpDown { Name = group, Maximum = 100, Value = Math.Max(0, Math.Min(100, value)), Location = new Point(110, y), Width = 60 };
					n.ValueChanged += (s, e) => CGI_ParamSet(group, "sensitivity", n.Value.ToString());
					host.Controls.Add(new Label { Text = "Window " + id, Location = new Point(4, y + 2), AutoSize = true, BackColor = Color.Black, ForeColor = Color.White });
					host.Controls.Add(n);
				}
			}
		}
		public void AVIRecStart(string sVal) { AVIRecStatus = 1; }
		public void AVIRecEnd() { AVIRecStatus = 0; }
		public string GetConfigValue(string sName) { return ""; }
		public int SetConfigValue(string sName, object newVal) { return 0; }
		public int GetCGIConfig() { return 0; }
		public int SetCGIConfig() { return 0; }
		public void ClearParameter() { }
		public string OpenFolder(string sInitPath) { return ""; }
		public string OpenFileDlg(string sFilter) { return ""; }
		public int WavPlay(string sWavFile) { return 0; }
		public void WavStop() { }
		public void AddView(int lVal) { }
		public void DelView(int lVal) { }
		public void putUnavailableMsgCenter(int lPutMsgCenter) { }

		// One request at a time, off the UI thread; a 200 answer means the camera is online.
		private void Poll()
		{
			if (!playing || Interlocked.CompareExchange(ref polling, 1, 0) != 0)
				return;
			ThreadPool.QueueUserWorkItem(_ =>
			{
				bool ok = Get("/cgi/admin/param.cgi?action=list") != null;
				if (playing)
					online = ok;
				Interlocked.Exchange(ref polling, 0);
			});
		}

		// HTTP GET to the camera; the body of a 200 answer, null on any failure.
		private string Get(string pathAndQuery)
		{
			try
			{
				HttpWebRequest req = (HttpWebRequest)WebRequest.Create("http://" + RemoteHost + ":" + RemotePort + pathAndQuery);
				req.Proxy = null;
				req.Timeout = 2000;
				req.ReadWriteTimeout = 2000;
				req.Headers[HttpRequestHeader.Authorization] = "Basic " + AccountCode;
				using (HttpWebResponse resp = (HttpWebResponse)req.GetResponse())
				using (StreamReader r = new StreamReader(resp.GetResponseStream()))
					return resp.StatusCode == HttpStatusCode.OK ? r.ReadToEnd() : null;
			}
			catch (Exception)
			{
				return null;
			}
		}

		// VB RGB values are 0x00BBGGRR.
		private static Color VbColor(int c)
		{
			return Color.FromArgb(c & 0xFF, (c >> 8) & 0xFF, (c >> 16) & 0xFF);
		}

		// The current picture at the host's size.
		private Bitmap Render()
		{
			int w = Math.Max(host.Width, 1), h = Math.Max(host.Height, 1);
			Bitmap b = new Bitmap(w, h);
			using (Graphics g = Graphics.FromImage(b))
			{
				if (!online)
				{
					g.Clear(VbColor(msgBack));
					using (Font f = new Font(FontFamily.GenericSansSerif, Math.Max(msgHeight, 8), GraphicsUnit.Pixel))
					using (Brush br = new SolidBrush(VbColor(msgFore)))
						g.DrawString(msg, f, br, msgX, (h - f.Height) / 2f);
					return b;
				}
				// Digital zoom: the scene is scaled about the picture's centre.
				g.TranslateTransform(w / 2f, h / 2f);
				g.ScaleTransform((float)scale, (float)scale);
				g.TranslateTransform(-w / 2f, -h / 2f);
				Color[] bars = { Color.Silver, Color.Gold, Color.Teal, Color.Green, Color.Purple, Color.Firebrick, Color.Navy };
				for (int i = 0; i < bars.Length; i++)
					using (Brush br = new SolidBrush(bars[i]))
						g.FillRectangle(br, i * w / bars.Length, 0, w / bars.Length + 1, h);
				string text = RemoteHost + ":" + RemotePort + "\n" + TimeString + (audio ? "\nlisten" : "") + (talk ? "\ntalk" : "");
				using (Font f = new Font(FontFamily.GenericSansSerif, Math.Max(h / 12, 8), FontStyle.Bold, GraphicsUnit.Pixel))
				using (StringFormat sf = new StringFormat { Alignment = StringAlignment.Center, LineAlignment = StringAlignment.Center })
				{
					float band = f.Height * 1.2f * text.Split('\n').Length;
					g.FillRectangle(Brushes.Black, 0, (h - band) / 2f, w, band);
					g.DrawString(text, f, Brushes.White, new RectangleF(0, 0, w, h), sf);
				}
			}
			return b;
		}
	}
}
