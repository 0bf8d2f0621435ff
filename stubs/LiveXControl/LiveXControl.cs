// Stand-in for the recorder's LiveX ActiveX video control, for development and tests where there is
// no COM (Mono): logs in to the Recorder stand-in (stubs/Recorder, protocol described there) and
// paints the camera's name, number and the time instead of video. Events go to the sinks advised
// through IConnectionPoint, always posted to the UI thread.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;
using System.Net.Sockets;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Text;
using System.Threading;
using System.Windows.Forms;
using LIVEXLib;

namespace LiveXControl
{
    [ComVisible(true), ProgId("LIVEX.LiveXCtrl.1")]
    public class LiveXCtrl : Control, _DLiveX, IConnectionPointContainer, IConnectionPoint
    {
        class Session { public TcpClient Tcp = new TcpClient(); public StreamWriter Out; public bool In; }

        class FullScreen : Form { public FullScreen() { DoubleBuffered = true; } }

        readonly Dictionary<int, _DLiveXEvents> sinks = new Dictionary<int, _DLiveXEvents>();
        readonly Queue<DateTime> frames = new Queue<DateTime>();
        readonly System.Windows.Forms.Timer timer = new System.Windows.Forms.Timer { Interval = 200 };
        // Events are posted through this hidden window, made on the UI thread, so they need no handle of
        // this control (whose host may have none: Mono's AxHost refuses to create one off Windows).
        readonly Control ui = new Control();
        Session session;
        string[] cams = new string[0];
        string folder = "";
        int cookies, cur, left = -255;
        bool playing, directDraw, motion, autoSnap, audio, mic;
        FileStream rec;
        Form full;

        public LiveXCtrl()
        {
            var unused = ui.Handle;
            DoubleBuffered = true;
            BackColor = Color.Black;
            timer.Tick += (o, e) => Tick();
            timer.Start();
        }

        public string IpAddress { get; set; } = "";
        public string UserName { get; set; } = "";
        public string Password { get; set; } = "";
        public short DefaultCam { get; set; }
        public bool FixSize { get; set; }
        public bool DisablePWD { get; set; }
        public bool AutoLogin { get; set; }

        // Connection and recorder messages

        public bool Connect()
        {
            Close();
            string host = IpAddress ?? "";
            int port = 6100, colon = host.LastIndexOf(':');
            if (colon >= 0) { port = int.Parse(host.Substring(colon + 1)); host = host.Substring(0, colon); }
            var s = session = new Session();
            string login = "LOGIN\t" + UserName + "\t" + Password + "\t" + DefaultCam;
            new Thread(() => Run(s, host, port, login)) { IsBackground = true }.Start();
            return true;
        }

        void Run(Session s, string host, int port, string login)
        {
            try { s.Tcp.Connect(host, port); }
            catch (Exception) { Post(s, () => session = null); return; } // unreachable: no event
            try
            {
                var enc = new UTF8Encoding(false);
                var reader = new StreamReader(s.Tcp.GetStream(), enc);
                s.Out = new StreamWriter(s.Tcp.GetStream(), enc) { AutoFlush = true, NewLine = "\n" };
                s.Out.WriteLine(login);
                string line;
                while ((line = reader.ReadLine()) != null) { var p = line.Split('\t'); Post(s, () => Received(p)); }
            }
            catch (Exception) { }
            Post(s, () => { Close(); Raise(k => k.OnServerClose()); Raise(k => k.OnDisconnect()); });
        }

        // Runs a on the UI thread later, unless the session has been replaced or closed meanwhile.
        void Post(Session s, Action a)
        {
            try { ui.BeginInvoke((Action)(() => { if (s == session && !IsDisposed) a(); })); } catch (Exception) { }
        }

        void Raise(Action<_DLiveXEvents> a)
        {
            if (!IsDisposed) ui.BeginInvoke((Action)(() => { if (!IsDisposed) foreach (var k in sinks.Values.ToArray()) a(k); }));
        }

        void Received(string[] p)
        {
            switch (p[0])
            {
                case "OK":
                    left = int.Parse(p[1]);
                    cams = p.Skip(2).ToArray();
                    cur = DefaultCam >= 1 && DefaultCam <= cams.Length ? DefaultCam - 1 : 0;
                    session.In = playing = true;
                    Invalidate();
                    Raise(k => k.OnLoginOK());
                    break;
                case "FAIL": Close(); Raise(k => k.OnLoginFail()); break;
                case "BUSY": Close(); int max = int.Parse(p[1]); Raise(k => k.TooManyUsers(max)); break;
                case "CAMOK": Raise(k => k.OnChangeCamOK()); break;
                case "CAMERR": Raise(k => k.OnChangeCamErr()); break;
                case "LEFT": left = int.Parse(p[1]); break;
                case "MOTION":
                    if (!motion) break;
                    Raise(k => k.OnMotion());
                    if (autoSnap) SnapShotToFile(Path.Combine(folder, "MOTION " + DateTime.Now.ToString("yyyy-MM-dd HH.mm.ss.fff") + ".jpg"));
                    break;
            }
        }

        bool Send(string line)
        {
            if (!IsLogin()) return false;
            try { session.Out.WriteLine(line); return true; } catch (Exception) { return false; }
        }

        void Close()
        {
            if (session != null)
            {
                try { session.Tcp.Client.Shutdown(SocketShutdown.Both); } catch (Exception) { }
                session.Tcp.Close();
                session = null;
            }
            cams = new string[0];
            playing = false;
            left = -255;
            Invalidate();
        }

        public bool Disconnect()
        {
            bool was = session != null;
            Close();
            if (was) Raise(k => k.OnDisconnect());
            return was;
        }

        public bool IsLogin() => session != null && session.In;
        public int GetCamCount() => (1 << cams.Length) - 1;
        public string GetCamName(short Index) => Index >= 0 && Index < cams.Length ? cams[Index] : "";
        public int GetCurCam() => cur;
        public int GetCountDownTime() { Send("TIME"); return IsLogin() ? left : -255; }

        public bool ChangeCamX(short CamNum)
        {
            if (!IsLogin() || CamNum < 0 || CamNum >= cams.Length) return false;
            cur = CamNum;
            Invalidate();
            return Send("CAM\t" + (CamNum + 1));
        }

        bool Ptz(string command, string arg = null) => Send("PTZ\t" + command + "\t" + (cur + 1) + (arg == null ? "" : "\t" + arg));
        public bool ActivePTZ() => Ptz("active");
        public bool PTZDevice(short CamIndex) => Ptz("device", CamIndex.ToString());
        public bool PTZUp() => Ptz("up");
        public bool PTZDown() => Ptz("down");
        public bool PTZLeft() => Ptz("left");
        public bool PTZRight() => Ptz("right");
        public bool PTZZoomIn() => Ptz("zoomin");
        public bool PTZZoomOut() => Ptz("zoomout");
        public bool PTZStop() => Ptz("stop");

        // Picture

        public bool CreateX() => true;
        public bool DestroyX() { playing = false; Invalidate(); return true; }
        public bool PlayX() { if (!IsLogin()) return false; playing = true; Invalidate(); return true; }
        public bool StopX() { playing = false; Invalidate(); return true; }
        public bool EnableDirectDraw(bool bEnable) { directDraw = bEnable; return true; }
        public float GetFrameRate() { Count(false); return frames.Count; }

        public bool ChangeSizeX(int width, int height)
        {
            (Parent ?? this).Size = new Size(width, height);
            return true;
        }

        void Tick()
        {
            if (playing) { Invalidate(); full?.Invalidate(); }
            if (rec != null) try { AppendFrame(); } catch (Exception) { }
        }

        void Count(bool add)
        {
            if (add) frames.Enqueue(DateTime.Now);
            while (frames.Count > 0 && (DateTime.Now - frames.Peek()).TotalSeconds > 1) frames.Dequeue();
        }

        void Draw(Graphics g, Size size)
        {
            bool on = playing && cur < cams.Length;
            g.Clear(on ? Color.FromArgb(20, 30, 48) : Color.FromArgb(24, 24, 24));
            string text = on ? cams[cur] + "\nCamera " + (cur + 1) + "\n" + DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") : "No video";
            using (var font = new Font(FontFamily.GenericSansSerif, Math.Max(8f, size.Height / 14f)))
            using (var format = new StringFormat { Alignment = StringAlignment.Center, LineAlignment = StringAlignment.Center })
                g.DrawString(text, font, on ? Brushes.White : Brushes.Gray, new RectangleF(0, 0, size.Width, size.Height), format);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            Draw(e.Graphics, ClientSize);
            if (playing && full == null) Count(true);
        }

        protected override void OnDoubleClick(EventArgs e)
        {
            base.OnDoubleClick(e);
            Raise(k => k.OnDBClick());
        }

        public bool FullScreenX()
        {
            if (full != null) { full.Close(); return true; }
            // Bounds rather than WindowState.Maximized: without a window manager (Xvfb) Mono does not maximize.
            var f = full = new FullScreen { FormBorderStyle = FormBorderStyle.None, StartPosition = FormStartPosition.Manual, Bounds = Screen.FromControl(this).Bounds, TopMost = true, KeyPreview = true, BackColor = Color.Black };
            f.Paint += (o, e) => { Draw(e.Graphics, f.ClientSize); if (playing) Count(true); };
            f.DoubleClick += (o, e) => Raise(k => k.OnDBClick());
            f.KeyDown += (o, e) => { if (e.KeyCode == Keys.Escape) f.Close(); };
            f.FormClosed += (o, e) => { if (full == f) full = null; };
            f.Show();
            return true;
        }

        // Snapshots and recording

        void Jpeg(Stream stream)
        {
            var size = ClientSize.Width > 0 && ClientSize.Height > 0 ? ClientSize : new Size(352, 288);
            using (var bitmap = new Bitmap(size.Width, size.Height))
            {
                using (var g = Graphics.FromImage(bitmap)) Draw(g, size);
                bitmap.Save(stream, ImageFormat.Jpeg);
            }
        }

        public bool SnapShotToFile(string FilePath)
        {
            try { using (var stream = new FileStream(FilePath, FileMode.Create)) Jpeg(stream); return true; }
            catch (Exception) { return false; }
        }

        public bool SnapShotX()
        {
            using (var d = new SaveFileDialog { InitialDirectory = folder, Filter = "JPEG (*.jpg)|*.jpg", DefaultExt = "jpg", FileName = DateTime.Now.ToString("yyyy-MM-dd HH.mm.ss") + ".jpg" })
                return d.ShowDialog(this) == DialogResult.OK && SnapShotToFile(d.FileName);
        }

        public bool SetSnapShotFolder(string sFolderPath) { folder = sFolderPath ?? ""; return true; }
        public bool AutoSnapShotToFile(bool bEnable) { autoSnap = bEnable; return true; }
        public bool StartMotionDetect(bool bMotionDetect) { motion = bMotionDetect; return true; }

        // Recording: a multipart file of JPEG frames (as MJPEG over HTTP), one frame per timer tick.
        public bool SaveX()
        {
            if (rec != null) return false;
            try { rec = new FileStream(Path.Combine(folder, DateTime.Now.ToString("yyyy-MM-dd HH.mm.ss") + ".mjpg"), FileMode.Create); return true; }
            catch (Exception) { return false; }
        }

        void AppendFrame()
        {
            var m = new MemoryStream();
            Jpeg(m);
            var head = Encoding.ASCII.GetBytes("--frame\r\nContent-Type: image/jpeg\r\nContent-Length: " + m.Length + "\r\n\r\n");
            rec.Write(head, 0, head.Length);
            m.WriteTo(rec);
            rec.Write(new byte[] { 13, 10 }, 0, 2);
        }

        public bool StopFileSaveX()
        {
            if (rec == null) return false;
            rec.Dispose();
            rec = null;
            return true;
        }

        public bool IsFileSave() => rec != null;

        public bool StartAudio() => audio = true;
        public bool StopAudio() => !(audio = false);
        public bool IsAudioPlay() => audio;
        public bool StartMicrophone() => mic = true;
        public bool StopMicrophone() => !(mic = false);
        public bool IsMicPlay() => mic;

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                timer.Dispose();
                sinks.Clear();
                Close();
                StopFileSaveX();
                full?.Dispose();
                ui.Dispose();
            }
            base.Dispose(disposing);
        }

        // Connection point for _DLiveXEvents

        void IConnectionPointContainer.FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP)
        {
            ppCP = riid == typeof(_DLiveXEvents).GUID ? this : null;
            if (ppCP == null) throw new COMException("No such connection point", unchecked((int)0x80040200));
        }

        /// <summary>
        /// Advise casts the sink to _DLiveXEvents, so in this stub a sink of another type throws
        /// InvalidCastException. A COM connection point instead reports CONNECT_E_CANNOTCONNECT for
        /// a sink that lacks the interface.
        /// </summary>
        void IConnectionPoint.Advise(object pUnkSink, out int pdwCookie) => sinks[pdwCookie = ++cookies] = (_DLiveXEvents)pUnkSink;
        /// <summary>
        /// An unknown cookie is silently ignored in this stub, whereas the COM contract has
        /// Unadvise report CONNECT_E_NOCONNECTION.
        /// </summary>
        void IConnectionPoint.Unadvise(int dwCookie) => sinks.Remove(dwCookie);
        void IConnectionPoint.GetConnectionInterface(out Guid pIID) => pIID = typeof(_DLiveXEvents).GUID;
        void IConnectionPoint.GetConnectionPointContainer(out IConnectionPointContainer ppCPC) => ppCPC = this;
        void IConnectionPoint.EnumConnections(out IEnumConnections ppEnum) => throw new NotSupportedException();
        void IConnectionPointContainer.EnumConnectionPoints(out IEnumConnectionPoints ppEnum) => throw new NotSupportedException();

        // Members the program does not use

        bool _DLiveX.ChangeQualityX(short Qual) => throw new NotSupportedException();
        /// <summary>
        /// ChangeQualityX above and every member from here to the end throw NotSupportedException
        /// in this stub, rather than acting as the control's own members do. Code that starts
        /// calling any of them fails against this stub.
        /// </summary>
        bool _DLiveX.OptionX() => throw new NotSupportedException();
        bool _DLiveX.PauseX() => throw new NotSupportedException();
        bool _DLiveX.ReConnectX() => throw new NotSupportedException();
        bool _DLiveX.ResumeX() => throw new NotSupportedException();
        bool _DLiveX.SaveFileX(string path) => throw new NotSupportedException();
        bool _DLiveX.SetToolTipX(string ToolTip) => throw new NotSupportedException();
        bool _DLiveX.ShowCamMenuX() => throw new NotSupportedException();
        bool _DLiveX.ShowQulMenuX() => throw new NotSupportedException();
        bool _DLiveX.Initialize(object init) => throw new NotSupportedException();
        bool _DLiveX.PTZControlX() => throw new NotSupportedException();
        bool _DLiveX.InActivePTZ() => throw new NotSupportedException();
        bool _DLiveX.PTZFocusNear() => throw new NotSupportedException();
        bool _DLiveX.PTZFocusFar() => throw new NotSupportedException();
        string _DLiveX.GetPresetName(short PresetNum) => throw new NotSupportedException();
        bool _DLiveX.PTZPreset(short PresetNum) => throw new NotSupportedException();
        bool _DLiveX.DrawRectX(int color) => throw new NotSupportedException();
        bool _DLiveX.IOControlX() => throw new NotSupportedException();
        bool _DLiveX.InputDevice() => throw new NotSupportedException();
        bool _DLiveX.QueryInputStates(bool Enable) => throw new NotSupportedException();
        bool _DLiveX.OutputDevice() => throw new NotSupportedException();
        short _DLiveX.GetModuleCnt() => throw new NotSupportedException();
        short _DLiveX.GetPinCnt(short Module) => throw new NotSupportedException();
        string _DLiveX.GetOutPinName(short Module, short PinNum) => throw new NotSupportedException();
        bool _DLiveX.TriggerOutPin(short Module, short PinNum) => throw new NotSupportedException();
        bool _DLiveX.ActiveOUT() => throw new NotSupportedException();
        bool _DLiveX.InActiveOUT() => throw new NotSupportedException();
        bool _DLiveX.AudioControlX() => throw new NotSupportedException();
        bool _DLiveX.MicControlX() => throw new NotSupportedException();
        bool _DLiveX.ClearPTZflag() => throw new NotSupportedException();
        int _DLiveX.GetLoginCount() => throw new NotSupportedException();
        string _DLiveX.GetOutModuleName(short Index) => throw new NotSupportedException();
        int _DLiveX.GetValidAudio() => throw new NotSupportedException();
        float _DLiveX.GetDataRate() => throw new NotSupportedException();
        bool _DLiveX.IsPlay() => throw new NotSupportedException();
        int _DLiveX.GetVersion() => throw new NotSupportedException();
        void _DLiveX.SetMagicNum(string MagNum) => throw new NotSupportedException();
        void _DLiveX.RePaint() => throw new NotSupportedException();
        string _DLiveX.GetPresetName2(short CamIndex, short PresetNum) => throw new NotSupportedException();
        short _DLiveX.GetPresetCnt(short CamIndex) => throw new NotSupportedException();
        short _DLiveX.DebugTest() => throw new NotSupportedException();
        bool _DLiveX.IOMonitor(bool bStart) => throw new NotSupportedException();
        int _DLiveX.IOConnect(string IP, int CmmdPort, int DataPort, string UserName, string Password) => throw new NotSupportedException();
        int _DLiveX.IODisconnect(int ClientIndex) => throw new NotSupportedException();
        string _DLiveX.IOGetCamName(int ClientIndex, int CamIndex) => throw new NotSupportedException();
        bool _DLiveX.IODisconnectALL() => throw new NotSupportedException();
        bool _DLiveX.IOCamPTZ(int ClientIndex, int CamIndex) => throw new NotSupportedException();
        int _DLiveX.IOGetPTZPresetCNT(int ClientIndex, short CamIndex) => throw new NotSupportedException();
        string _DLiveX.IOGetPrsetName(int ClientIndex, int CamIndex, int PrsetIndex) => throw new NotSupportedException();
        int _DLiveX.IOGetVaildCam(int ClientIndex) => throw new NotSupportedException();
        int _DLiveX.IOGetModuleCnt(int ClientIndex) => throw new NotSupportedException();
        string _DLiveX.IOGetINPinName(int ClientIndex, int Module, short PinNum) => throw new NotSupportedException();
        string _DLiveX.IOGetOutPinName(int ClientIndex, int Module, int PinNum) => throw new NotSupportedException();
        int _DLiveX.IOGetOutPinCnt(int ClientIndex, int Module) => throw new NotSupportedException();
        int _DLiveX.IOGetInPinCnt(int ClientIndex, int Module) => throw new NotSupportedException();
        bool _DLiveX.ShowDetectRect(bool bShow) => throw new NotSupportedException();
        bool _DLiveX.SetMotionRect(int x, int y, int width, int height) => throw new NotSupportedException();
        int _DLiveX.IOSetOutPin(int ClientIndex, int Module, int PinNum) => throw new NotSupportedException();
        bool _DLiveX.SetReceiveImageSize(short iSetSize) => throw new NotSupportedException();
        int _DLiveX.GetSVRVersion() => throw new NotSupportedException();
        string _DLiveX.GetDNSName() => throw new NotSupportedException();
        bool _DLiveX.CheckEmapClient(bool bCheck) => throw new NotSupportedException();
        bool _DLiveX.ShowSYSMenu() => throw new NotSupportedException();
        string _DLiveX.GetAlarmCaption() => throw new NotSupportedException();
        bool _DLiveX.PopupCurrentWindow(string sTitle) => throw new NotSupportedException();
        bool _DLiveX.SetMotionSensitive(short iSensitive) => throw new NotSupportedException();
        bool _DLiveX.SetMotionPostTime(short iPostTime) => throw new NotSupportedException();
        bool _DLiveX.StartIODetect(bool bDetect) => throw new NotSupportedException();
        bool _DLiveX.EnableAlertSound(bool bEnable) => throw new NotSupportedException();
        bool _DLiveX.PTZSpeed(short speed) => throw new NotSupportedException();
        int _DLiveX.IOPTZControl(int iClientIndex, int iCamNum, int iSpeed, int iPTZCmd, int iPresetNum) => throw new NotSupportedException();
        short _DLiveX.GetPTZSpeed() => throw new NotSupportedException();
        string _DLiveX.GetConnectIP() => throw new NotSupportedException();
        int _DLiveX.GetUserCount() => throw new NotSupportedException();
        bool _DLiveX.SkipVideoFrame(short iSkip) => throw new NotSupportedException();
        bool _DLiveX.StartGrapImage(bool bEnable) => throw new NotSupportedException();
        int _DLiveX.StartMonitor(int iIndex, bool bEnable) => throw new NotSupportedException();
        bool _DLiveX.SetBackColor(int iRed, int iGreen, int iBlue) => throw new NotSupportedException();
        bool _DLiveX.ShowTipMessage(bool bShow) => throw new NotSupportedException();
        bool _DLiveX.SetTipFormat(short iFormat, int TextColor, int BackColor) => throw new NotSupportedException();
        bool _DLiveX.IOInputEnable(short iClientIndex) => throw new NotSupportedException();
        bool _DLiveX.IOOutputEnable(short iClientIndex) => throw new NotSupportedException();
        bool _DLiveX.EnableRSAEncrypt(bool bEnable) => throw new NotSupportedException();
        object _DLiveX.SetInfo(int Resver1, int Resver2, int Resver3, string Resver4, object Resver5) => throw new NotSupportedException();
        object _DLiveX.GetInfo(int Resver1, int Resver2, string Resver3, object Resver4) => throw new NotSupportedException();
        int _DLiveX.GetSVRImageID() => throw new NotSupportedException();
        bool _DLiveX.SetCntDeviceType(short iType) => throw new NotSupportedException();
        bool _DLiveX.AdjustCamAttribute(short iCmd, int iValue, int iReserve) => throw new NotSupportedException();
        int _DLiveX.GetCamAttribute(short iCmd, short iReserve) => throw new NotSupportedException();
        bool _DLiveX.StartSVRRecord(short iCamIndex, bool bEnable) => throw new NotSupportedException();
        bool _DLiveX.EnableAutoScreenSize(bool bEnable) => throw new NotSupportedException();
        int _DLiveX.GetSVRRecordStatus(short iCamIndex) => throw new NotSupportedException();
        bool _DLiveX.StartSVRSchedule(bool bEnable) => throw new NotSupportedException();
        int _DLiveX.GetSVRScheduleStatus() => throw new NotSupportedException();
        bool _DLiveX.StartSVRIOMonitor(bool bEnable) => throw new NotSupportedException();
        int _DLiveX.GetSVRIOMonitorStatus() => throw new NotSupportedException();
        int _DLiveX.SetDelayTick(short iTick) => throw new NotSupportedException();
        bool _DLiveX.GetRemotControlPrev(short iCamd, int iReserve) => throw new NotSupportedException();
        bool _DLiveX.SetVSMotionMode(bool bEnable, int Reserve) => throw new NotSupportedException();
        bool _DLiveX.SetVSPtzMode(int Mode, object Reserve) => throw new NotSupportedException();
        bool _DLiveX.GetVidCompressData(bool bEnable) => throw new NotSupportedException();
        bool _DLiveX.EnableVidDecoder(bool bEnable) => throw new NotSupportedException();
        int _DLiveX.IOGetSVRVersion(int Index) => throw new NotSupportedException();
        int _DLiveX.IOGetDataInfo(int Type, int pInfo1, int pInfo2, int pInfo3) => throw new NotSupportedException();
        int _DLiveX.IOSetDataInfo(int Type, int pInfo1, int pInfo2, int pInfo3) => throw new NotSupportedException();
        int _DLiveX.GetSVRType() => throw new NotSupportedException();
        int _DLiveX.SetDVRInputActive(short Module, int InputMask, int Reserve1, int Reserve2) => throw new NotSupportedException();
        int _DLiveX.SetDVROutputActive(short Module, int OutMask, int Reserve1, int Reserve2) => throw new NotSupportedException();
    }
}
