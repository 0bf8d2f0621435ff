/*
 * Hosts the LiveX ActiveX control in Windows Forms, both on Windows and under Mono, where AxHost
 * makes no control. On Windows, AxHost creates the control from the CLSID and calls
 * AttachInterfaces and CreateSink itself. Under Mono, CreateHandle makes a plain window, creates
 * the control from its ProgId, then calls AttachInterfaces and CreateSink in that order, because
 * the sink is looked up on ocx. Every property and method reaches the control through Ocx, which
 * under Mono first forces that window into being. The Control overrides choose AxHost's or
 * Control's own body by axHostUnsupported.
 */
namespace AxLIVEXLib
{
    using System;
    using System.Drawing;
    using System.Linq;
    using System.Reflection;
    using System.Reflection.Emit;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Windows.Forms;


    /// <summary>
    /// Windows Forms host of the LiveX control (LIVEXLib.LiveXClass). Each member hands the call to
    /// the control's LIVEXLib._DLiveX and throws InvalidActiveXStateException while there is no
    /// control. Events come from the control through AxLiveXEventMulticaster, which calls the
    /// Raise methods below.
    /// </summary>
    [AxHost.Clsid("{dc972e48-0854-49d6-b038-c64d8cafbefe}")]
    public class AxLiveX : AxHost
    {

        /// <summary>
        /// The control as _DLiveX, null until AttachInterfaces succeeds. Ocx and CreateSink both
        /// depend on that call having run first.
        /// </summary>
        private LIVEXLib._DLiveX ocx;

        /// <summary>
        /// The control made by CreateObject where AxHost made none (under Mono there is no COM).
        /// </summary>
        private object madeOcx;

        /// <summary>
        /// Made anew by each CreateSink call and handed to Advise as the sink object.
        /// </summary>
        private AxLiveXEventMulticaster eventMulticaster;

        /// <summary>
        /// Joined through the standard ComTypes connection point and not AxHost.ConnectionPointCookie,
        /// which throws under Mono and whose finalizer then ends the process.
        /// </summary>
        private IConnectionPoint connectionPoint;

        /// <summary>
        /// Returned by Advise and handed back to Unadvise in DetachSink. It pairs with the
        /// connectionPoint stored by the same CreateSink call.
        /// </summary>
        private int cookie;

        /// <summary>
        /// Passes AxHost the same CLSID as the attribute above. On Windows AxHost creates the
        /// control from it, while under Mono CreateHandle below creates it from the ProgId instead.
        /// </summary>
        public AxLiveX() : base("dc972e48-0854-49d6-b038-c64d8cafbefe")
        {
        }

        /// <summary>
        /// Returns the attached control; name and kind only feed the exception. Example: reading
        /// IpAddress under Mono before the form is shown finds ocx null and no handle, so
        /// CreateHandle makes the control first and the read succeeds. On Windows before AxHost has
        /// made the control, or once disposed, the same read throws.
        /// </summary>
        private LIVEXLib._DLiveX Ocx(string name, ActiveXInvokeKind kind)
        {
            // Mono makes no window for a hidden control, and the control comes with the window.
            if (this.ocx == null && axHostUnsupported && !this.IsHandleCreated && !this.IsDisposed)
            {
                // This calls the override below, which also creates, attaches and advises the
                // control. If creation throws, the exception leaves here, and because the window
                // now exists, later calls skip this step and throw InvalidActiveXStateException
                // instead.
                this.CreateHandle();
            }
            if (this.ocx == null)
            {
                // Reached on Windows before AxHost has made the control, after disposal, or when
                // attaching failed. The exception carries the member name and invoke kind.
                throw new InvalidActiveXStateException(name, kind);
            }
            return this.ocx;
        }

        /// <summary>
        /// Every property and method below follows one pattern: fetch the control through Ocx under
        /// the member's own name and invoke kind, then read, write or call the same member of
        /// _DLiveX, passing arguments and results through unchanged.
        /// </summary>
        public virtual string IpAddress
        {
            get
            {
                return this.Ocx("IpAddress", ActiveXInvokeKind.PropertyGet).IpAddress;
            }
            set
            {
                this.Ocx("IpAddress", ActiveXInvokeKind.PropertySet).IpAddress = value;
            }
        }

        public virtual string UserName
        {
            get
            {
                return this.Ocx("UserName", ActiveXInvokeKind.PropertyGet).UserName;
            }
            set
            {
                this.Ocx("UserName", ActiveXInvokeKind.PropertySet).UserName = value;
            }
        }

        public virtual string Password
        {
            get
            {
                return this.Ocx("Password", ActiveXInvokeKind.PropertyGet).Password;
            }
            set
            {
                this.Ocx("Password", ActiveXInvokeKind.PropertySet).Password = value;
            }
        }

        public virtual short DefaultCam
        {
            get
            {
                return this.Ocx("DefaultCam", ActiveXInvokeKind.PropertyGet).DefaultCam;
            }
            set
            {
                this.Ocx("DefaultCam", ActiveXInvokeKind.PropertySet).DefaultCam = value;
            }
        }

        public virtual bool FixSize
        {
            get
            {
                return this.Ocx("FixSize", ActiveXInvokeKind.PropertyGet).FixSize;
            }
            set
            {
                this.Ocx("FixSize", ActiveXInvokeKind.PropertySet).FixSize = value;
            }
        }

        public virtual bool DisablePWD
        {
            get
            {
                return this.Ocx("DisablePWD", ActiveXInvokeKind.PropertyGet).DisablePWD;
            }
            set
            {
                this.Ocx("DisablePWD", ActiveXInvokeKind.PropertySet).DisablePWD = value;
            }
        }

        public virtual bool AutoLogin
        {
            get
            {
                return this.Ocx("AutoLogin", ActiveXInvokeKind.PropertyGet).AutoLogin;
            }
            set
            {
                this.Ocx("AutoLogin", ActiveXInvokeKind.PropertySet).AutoLogin = value;
            }
        }

        public virtual bool Connect()
        {
            return this.Ocx("Connect", ActiveXInvokeKind.MethodInvoke).Connect();
        }

        public virtual bool Disconnect()
        {
            return this.Ocx("Disconnect", ActiveXInvokeKind.MethodInvoke).Disconnect();
        }

        public virtual bool CreateX()
        {
            return this.Ocx("CreateX", ActiveXInvokeKind.MethodInvoke).CreateX();
        }

        public virtual bool DestroyX()
        {
            return this.Ocx("DestroyX", ActiveXInvokeKind.MethodInvoke).DestroyX();
        }

        public virtual bool PlayX()
        {
            return this.Ocx("PlayX", ActiveXInvokeKind.MethodInvoke).PlayX();
        }

        public virtual bool StopX()
        {
            return this.Ocx("StopX", ActiveXInvokeKind.MethodInvoke).StopX();
        }

        public virtual bool IsLogin()
        {
            return this.Ocx("IsLogin", ActiveXInvokeKind.MethodInvoke).IsLogin();
        }

        public virtual bool ChangeCamX(short camNum)
        {
            return this.Ocx("ChangeCamX", ActiveXInvokeKind.MethodInvoke).ChangeCamX(camNum);
        }

        public virtual int GetCurCam()
        {
            return this.Ocx("GetCurCam", ActiveXInvokeKind.MethodInvoke).GetCurCam();
        }

        public virtual int GetCamCount()
        {
            return this.Ocx("GetCamCount", ActiveXInvokeKind.MethodInvoke).GetCamCount();
        }

        public virtual string GetCamName(short index)
        {
            return this.Ocx("GetCamName", ActiveXInvokeKind.MethodInvoke).GetCamName(index);
        }

        public virtual bool ChangeSizeX(int width, int height)
        {
            return this.Ocx("ChangeSizeX", ActiveXInvokeKind.MethodInvoke).ChangeSizeX(width, height);
        }

        public virtual bool EnableDirectDraw(bool bEnable)
        {
            return this.Ocx("EnableDirectDraw", ActiveXInvokeKind.MethodInvoke).EnableDirectDraw(bEnable);
        }

        public virtual bool FullScreenX()
        {
            return this.Ocx("FullScreenX", ActiveXInvokeKind.MethodInvoke).FullScreenX();
        }

        public virtual bool SnapShotX()
        {
            return this.Ocx("SnapShotX", ActiveXInvokeKind.MethodInvoke).SnapShotX();
        }

        public virtual bool SnapShotToFile(string filePath)
        {
            return this.Ocx("SnapShotToFile", ActiveXInvokeKind.MethodInvoke).SnapShotToFile(filePath);
        }

        public virtual bool SetSnapShotFolder(string sFolderPath)
        {
            return this.Ocx("SetSnapShotFolder", ActiveXInvokeKind.MethodInvoke).SetSnapShotFolder(sFolderPath);
        }

        public virtual bool AutoSnapShotToFile(bool bEnable)
        {
            return this.Ocx("AutoSnapShotToFile", ActiveXInvokeKind.MethodInvoke).AutoSnapShotToFile(bEnable);
        }

        public virtual bool StartMotionDetect(bool bMotionDetect)
        {
            return this.Ocx("StartMotionDetect", ActiveXInvokeKind.MethodInvoke).StartMotionDetect(bMotionDetect);
        }

        public virtual bool SaveX()
        {
            return this.Ocx("SaveX", ActiveXInvokeKind.MethodInvoke).SaveX();
        }

        public virtual bool StopFileSaveX()
        {
            return this.Ocx("StopFileSaveX", ActiveXInvokeKind.MethodInvoke).StopFileSaveX();
        }

        public virtual bool IsFileSave()
        {
            return this.Ocx("IsFileSave", ActiveXInvokeKind.MethodInvoke).IsFileSave();
        }

        public virtual bool StartAudio()
        {
            return this.Ocx("StartAudio", ActiveXInvokeKind.MethodInvoke).StartAudio();
        }

        public virtual bool StopAudio()
        {
            return this.Ocx("StopAudio", ActiveXInvokeKind.MethodInvoke).StopAudio();
        }

        public virtual bool IsAudioPlay()
        {
            return this.Ocx("IsAudioPlay", ActiveXInvokeKind.MethodInvoke).IsAudioPlay();
        }

        public virtual bool StartMicrophone()
        {
            return this.Ocx("StartMicrophone", ActiveXInvokeKind.MethodInvoke).StartMicrophone();
        }

        public virtual bool StopMicrophone()
        {
            return this.Ocx("StopMicrophone", ActiveXInvokeKind.MethodInvoke).StopMicrophone();
        }

        public virtual bool IsMicPlay()
        {
            return this.Ocx("IsMicPlay", ActiveXInvokeKind.MethodInvoke).IsMicPlay();
        }

        public virtual bool ActivePTZ()
        {
            return this.Ocx("ActivePTZ", ActiveXInvokeKind.MethodInvoke).ActivePTZ();
        }

        public virtual bool PTZDevice(short camIndex)
        {
            return this.Ocx("PTZDevice", ActiveXInvokeKind.MethodInvoke).PTZDevice(camIndex);
        }

        public virtual bool PTZUp()
        {
            return this.Ocx("PTZUp", ActiveXInvokeKind.MethodInvoke).PTZUp();
        }

        public virtual bool PTZDown()
        {
            return this.Ocx("PTZDown", ActiveXInvokeKind.MethodInvoke).PTZDown();
        }

        public virtual bool PTZLeft()
        {
            return this.Ocx("PTZLeft", ActiveXInvokeKind.MethodInvoke).PTZLeft();
        }

        public virtual bool PTZRight()
        {
            return this.Ocx("PTZRight", ActiveXInvokeKind.MethodInvoke).PTZRight();
        }

        public virtual bool PTZZoomIn()
        {
            return this.Ocx("PTZZoomIn", ActiveXInvokeKind.MethodInvoke).PTZZoomIn();
        }

        public virtual bool PTZZoomOut()
        {
            return this.Ocx("PTZZoomOut", ActiveXInvokeKind.MethodInvoke).PTZZoomOut();
        }

        public virtual bool PTZStop()
        {
            return this.Ocx("PTZStop", ActiveXInvokeKind.MethodInvoke).PTZStop();
        }

        public virtual float GetFrameRate()
        {
            return this.Ocx("GetFrameRate", ActiveXInvokeKind.MethodInvoke).GetFrameRate();
        }

        public virtual int GetCountDownTime()
        {
            return this.Ocx("GetCountDownTime", ActiveXInvokeKind.MethodInvoke).GetCountDownTime();
        }

        /// <summary>
        /// Subscribers are called only through the Raise methods. Events typed System.EventHandler
        /// receive whatever EventArgs the caller of Raise passes; the others receive the matching
        /// _DLiveXEvents_*Event argument.
        /// </summary>
        public event System.EventHandler OnChangeCamErr;
        public event System.EventHandler OnConnect;
        public event System.EventHandler OnDisconnect;
        public event System.EventHandler OnLButtonDown;
        public event System.EventHandler OnLoginOK;
        public event System.EventHandler OnPlay;
        public event System.EventHandler OnPlayError;
        public event System.EventHandler OnStopError;
        public event System.EventHandler OnThreadExit;
        public event System.EventHandler OnRButtonDown;
        public event System.EventHandler OnVideoLost;
        public event System.EventHandler OnCameraNotReady;
        public event System.EventHandler OnDBClick;
        public event _DLiveXEvents_OutControlTimeEventHandler OutControlTime;
        public event _DLiveXEvents_OnPTZTimeEventHandler OnPTZTime;
        public event _DLiveXEvents_OnSensorAlarmEventHandler OnSensorAlarm;
        public event _DLiveXEvents_OnReleasePTZEventHandler OnReleasePTZ;
        public event _DLiveXEvents_OnAudioErrorEventHandler OnAudioError;
        public event System.EventHandler OnCntConnect;
        public event System.EventHandler OnServerClose;
        public event System.EventHandler OnLoginFail;
        public event System.EventHandler OnChangeCamOK;
        public event System.EventHandler OnMotion;
        public event _DLiveXEvents_OnGetPictureEventHandler OnGetPicture;
        public event _DLiveXEvents_OnSvrCamMotionEventHandler OnSvrCamMotion;
        public event _DLiveXEvents_OnIOEventEventHandler OnIOEvent;
        public event _DLiveXEvents_CountDownEventHandler CountDown;
        public event _DLiveXEvents_TooManyUsersEventHandler TooManyUsers;
        public event System.EventHandler OnGuestTimeOut;
        public event _DLiveXEvents_OnInvalidVersionEventHandler OnInvalidVersion;
        public event System.EventHandler UpdateHTMLTitle;
        public event _DLiveXEvents_DataCallbackEventHandler DataCallback;
        public event System.EventHandler NetworkSettingChange;
        public event System.EventHandler CFDiskFull;
        public event _DLiveXEvents_CompressDataCallbackEventHandler CompressDataCallback;
        public event _DLiveXEvents_SvrTypeEventHandler SvrTypeEvent;
        public event _DLiveXEvents_SvrNotSupportEventHandler SvrNotSupport;
        public event _DLiveXEvents_OutputPinStatusChangeEventHandler OutputPinStatusChange;
        public event _DLiveXEvents_InputPinActiveChangeEventHandler InputPinActiveChange;
        public event _DLiveXEvents_OutputPinActiveChangeEventHandler OutputPinActiveChange;
        public event _DLiveXEvents_CamRecordStatusChangeEventHandler CamRecordStatusChange;
        public event _DLiveXEvents_IOMonitorActiveChangeEventHandler IOMonitorActiveChange;
        public event _DLiveXEvents_ScheduleActiveChangeEventHandler ScheduleActiveChange;

        /// <summary>
        /// Builds a new multicaster, asks the control for its _DLiveXEvents connection point by
        /// that interface's GUID, and advises the multicaster on it, keeping point and cookie for
        /// DetachSink. Any exception, such as a null ocx or a control that is not a connection
        /// point container, is swallowed, and the host then runs without events.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                this.eventMulticaster = new AxLiveXEventMulticaster(this);
                // The IID is read from the interop interface type, and the control looks up its
                // connection point by this same value.
                Guid iid = typeof(LIVEXLib._DLiveXEvents).GUID;
                ((IConnectionPointContainer)this.ocx).FindConnectionPoint(ref iid, out this.connectionPoint);
                // A second CreateSink call overwrites connectionPoint and cookie, so DetachSink
                // can undo only the latest advise.
                this.connectionPoint.Advise(this.eventMulticaster, out this.cookie);
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Unadvises the cookie from CreateSink so the control stops calling the multicaster. Any
        /// failure is swallowed, including a call made when CreateSink got no connection point and
        /// connectionPoint is still null.
        /// </summary>
        protected override void DetachSink()
        {
            try
            {
                this.connectionPoint.Unadvise(this.cookie);
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Takes AxHost's object where it has one and otherwise the control CreateHandle made. If
        /// GetOcx or the cast to _DLiveX throws, ocx is left as it was, and later calls fail
        /// through Ocx.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try
            {
                this.ocx = (LIVEXLib._DLiveX)(this.GetOcx() ?? this.madeOcx);
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Mono's AxHost has no ActiveX support: it refuses a window and throws from the Control
        /// members below. There the wrapper uses Control's own implementation of them.
        /// </summary>
        private static readonly bool axHostUnsupported = Type.GetType("Mono.Runtime") != null;

        /// <summary>
        /// Func and Action cannot declare ref parameters, so these two delegate types carry the ref
        /// Message of PreProcessMessage and WndProc through ControlImplementation.
        /// </summary>
        private delegate bool MessageFunc(Control control, ref Message m);

        private delegate void MessageAction(Control control, ref Message m);

        /// <summary>
        /// Each delegate is built the first time the type is used, on every platform, though only
        /// the Mono branches call them. The type arguments after Control must match the Control
        /// method's parameter list, because that list is how ControlImplementation picks the
        /// overload.
        /// </summary>
        private static readonly Action<Control> controlCreateHandle = ControlImplementation<Action<Control>>("CreateHandle");
        private static readonly Action<Control, EventArgs> controlOnHandleCreated = ControlImplementation<Action<Control, EventArgs>>("OnHandleCreated");
        private static readonly Action<Control, EventArgs> controlOnLostFocus = ControlImplementation<Action<Control, EventArgs>>("OnLostFocus");
        private static readonly Action<Control, bool> controlSetVisibleCore = ControlImplementation<Action<Control, bool>>("SetVisibleCore");
        private static readonly Func<Control, char, bool> controlIsInputChar = ControlImplementation<Func<Control, char, bool>>("IsInputChar");
        private static readonly Func<Control, char, bool> controlProcessMnemonic = ControlImplementation<Func<Control, char, bool>>("ProcessMnemonic");
        private static readonly MessageFunc controlPreProcessMessage = ControlImplementation<MessageFunc>("PreProcessMessage");
        private static readonly MessageAction controlWndProc = ControlImplementation<MessageAction>("WndProc");
        private static readonly Func<Control, Rectangle, SizeF, BoundsSpecified, Rectangle> controlGetScaledBounds = ControlImplementation<Func<Control, Rectangle, SizeF, BoundsSpecified, Rectangle>>("GetScaledBounds");

        /// <summary>
        /// A delegate that calls Control's implementation of the named method without virtual
        /// dispatch, as base.base would; the delegate's first parameter is the control.
        /// </summary>
        private static T ControlImplementation<T>(string name)
        {
            // The delegate's Invoke supplies the signature: its first parameter is the control,
            // and the rest are the target method's parameters.
            MethodInfo invoke = typeof(T).GetMethod("Invoke");
            Type[] parameters = invoke.GetParameters().Select(p => p.ParameterType).ToArray();
            // Searching typeof(Control) with the parameter types after the first yields Control's
            // own declaration, and NonPublic lets it find the protected members. Example: for
            // WndProc the delegate is (Control, Message&), so the search is for WndProc(Message&).
            // For CreateHandle the remaining list is empty, which selects the parameterless
            // method.
            MethodInfo method = typeof(Control).GetMethod(name, BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic, null, parameters.Skip(1).ToArray(), null);
            // The AxLiveX owner and skipVisibility true let the dynamic method call Control's
            // protected members on any Control passed in.
            DynamicMethod call = new DynamicMethod(name, invoke.ReturnType, parameters, typeof(AxLiveX), true);
            ILGenerator il = call.GetILGenerator();
            // Loads every delegate argument in order, the control first. The short loop variable
            // selects the Emit overload with the 16-bit operand that Ldarg takes.
            for (short i = 0; i < parameters.Length; i++)
            {
                il.Emit(OpCodes.Ldarg, i);
            }
            // Call, not Callvirt, binds to Control's body directly, skipping both AxHost's
            // override and this class's; that is what gives the base.base effect. For WndProc the
            // emitted body is ldarg 0, ldarg 1, call Control.WndProc, ret.
            il.Emit(OpCodes.Call, method);
            il.Emit(OpCodes.Ret);
            // CreateDelegate returns Delegate, which converts to an unconstrained T only through
            // object.
            return (T)(object)call.CreateDelegate(typeof(T));
        }

        /// <summary>
        /// Where AxHost made no control, makes it from its ProgId when the window is created,
        /// attaches it and its sink, and, where the control is itself a window, fills the client
        /// area with it as in-place activation would.
        /// </summary>
        protected override void CreateHandle()
        {
            // On Windows AxHost makes both the window and the control, and nothing else here runs.
            if (!axHostUnsupported)
            {
                base.CreateHandle();
                return;
            }
            // Runs Control's body, since AxHost's refuses under Mono. The window then exists
            // before the control is made, so the control can be added to it as a child below.
            controlCreateHandle(this);
            // Skipped when the handle is created again, for instance after RecreateHandle, so a
            // later handle keeps the same control and sink rather than making a second.
            if (this.ocx == null)
            {
                // Late-bound creation from the ProgId. The result is kept in madeOcx, which
                // AttachInterfaces falls back to when GetOcx gives null.
                this.madeOcx = Microsoft.VisualBasic.Interaction.CreateObject("LIVEX.LiveXCtrl.1");
                this.AttachInterfaces();
                // Must come after AttachInterfaces, because CreateSink looks up the connection
                // point on ocx.
                this.CreateSink();
                // A control that is not a Control gets no window here, but its members still work
                // through ocx.
                Control window = this.madeOcx as Control;
                if (window != null)
                {
                    window.Dock = DockStyle.Fill;
                    // As a child it belongs to this host's control tree, so it is shown, laid out
                    // and disposed along with the host.
                    this.Controls.Add(window);
                }
            }
        }

        /// <summary>
        /// This override and those below take Control's body through the delegates when
        /// axHostUnsupported, and AxHost's otherwise. A plain base call would still enter AxHost's
        /// override, which is the path the delegates avoid.
        /// </summary>
        protected override void OnHandleCreated(EventArgs e)
        {
            if (axHostUnsupported) controlOnHandleCreated(this, e); else base.OnHandleCreated(e);
        }

        protected override void OnLostFocus(EventArgs e)
        {
            if (axHostUnsupported) controlOnLostFocus(this, e); else base.OnLostFocus(e);
        }

        protected override void SetVisibleCore(bool value)
        {
            if (axHostUnsupported) controlSetVisibleCore(this, value); else base.SetVisibleCore(value);
        }

        protected override bool IsInputChar(char charCode)
        {
            return axHostUnsupported ? controlIsInputChar(this, charCode) : base.IsInputChar(charCode);
        }

        protected override bool ProcessMnemonic(char charCode)
        {
            return axHostUnsupported ? controlProcessMnemonic(this, charCode) : base.ProcessMnemonic(charCode);
        }

        /// <summary>
        /// msg is passed by reference to Control's body as well, so changes it makes reach the
        /// caller in both branches.
        /// </summary>
        public override bool PreProcessMessage(ref Message msg)
        {
            return axHostUnsupported ? controlPreProcessMessage(this, ref msg) : base.PreProcessMessage(ref msg);
        }

        protected override void WndProc(ref Message m)
        {
            if (axHostUnsupported) controlWndProc(this, ref m); else base.WndProc(ref m);
        }

        /// <summary>
        /// Bounds, factor and result pass straight through, so scaling follows Control's rules
        /// under Mono and AxHost's elsewhere.
        /// </summary>
        protected override Rectangle GetScaledBounds(Rectangle bounds, SizeF factor, BoundsSpecified specified)
        {
            return axHostUnsupported ? controlGetScaledBounds(this, bounds, factor, specified) : base.GetScaledBounds(bounds, factor, specified);
        }

        /// <summary>
        /// Only a control made by CreateHandle is released here. Its sink is detached first, while
        /// the control is still alive to accept Unadvise, and then it is disposed. On Windows
        /// madeOcx is null and this block is skipped.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && this.madeOcx != null)
            {
                this.DetachSink();
                ((IDisposable)this.madeOcx).Dispose();
            }
            // Runs in every case, including disposing false, where the made control is left
            // untouched.
            base.Dispose(disposing);
        }

        /// <summary>
        /// Each Raise method calls its event's handlers only when some are attached, passes sender
        /// and argument on unchanged, and runs them on the calling thread. Because it is internal,
        /// only this assembly can raise these events.
        /// </summary>
        internal void RaiseOnOnChangeCamErr(object sender, System.EventArgs e)
        {
            if (this.OnChangeCamErr != null)
            {
                this.OnChangeCamErr(sender, e);
            }
        }

        internal void RaiseOnOnConnect(object sender, System.EventArgs e)
        {
            if (this.OnConnect != null)
            {
                this.OnConnect(sender, e);
            }
        }

        internal void RaiseOnOnDisconnect(object sender, System.EventArgs e)
        {
            if (this.OnDisconnect != null)
            {
                this.OnDisconnect(sender, e);
            }
        }

        internal void RaiseOnOnLButtonDown(object sender, System.EventArgs e)
        {
            if (this.OnLButtonDown != null)
            {
                this.OnLButtonDown(sender, e);
            }
        }

        internal void RaiseOnOnLoginOK(object sender, System.EventArgs e)
        {
            if (this.OnLoginOK != null)
            {
                this.OnLoginOK(sender, e);
            }
        }

        internal void RaiseOnOnPlay(object sender, System.EventArgs e)
        {
            if (this.OnPlay != null)
            {
                this.OnPlay(sender, e);
            }
        }

        internal void RaiseOnOnPlayError(object sender, System.EventArgs e)
        {
            if (this.OnPlayError != null)
            {
                this.OnPlayError(sender, e);
            }
        }

        internal void RaiseOnOnStopError(object sender, System.EventArgs e)
        {
            if (this.OnStopError != null)
            {
                this.OnStopError(sender, e);
            }
        }

        internal void RaiseOnOnThreadExit(object sender, System.EventArgs e)
        {
            if (this.OnThreadExit != null)
            {
                this.OnThreadExit(sender, e);
            }
        }

        internal void RaiseOnOnRButtonDown(object sender, System.EventArgs e)
        {
            if (this.OnRButtonDown != null)
            {
                this.OnRButtonDown(sender, e);
            }
        }

        internal void RaiseOnOnVideoLost(object sender, System.EventArgs e)
        {
            if (this.OnVideoLost != null)
            {
                this.OnVideoLost(sender, e);
            }
        }

        internal void RaiseOnOnCameraNotReady(object sender, System.EventArgs e)
        {
            if (this.OnCameraNotReady != null)
            {
                this.OnCameraNotReady(sender, e);
            }
        }

        internal void RaiseOnOnDBClick(object sender, System.EventArgs e)
        {
            if (this.OnDBClick != null)
            {
                this.OnDBClick(sender, e);
            }
        }

        internal void RaiseOnOutControlTime(object sender, _DLiveXEvents_OutControlTimeEvent e)
        {
            if (this.OutControlTime != null)
            {
                this.OutControlTime(sender, e);
            }
        }

        internal void RaiseOnOnPTZTime(object sender, _DLiveXEvents_OnPTZTimeEvent e)
        {
            if (this.OnPTZTime != null)
            {
                this.OnPTZTime(sender, e);
            }
        }

        internal void RaiseOnOnSensorAlarm(object sender, _DLiveXEvents_OnSensorAlarmEvent e)
        {
            if (this.OnSensorAlarm != null)
            {
                this.OnSensorAlarm(sender, e);
            }
        }

        internal void RaiseOnOnReleasePTZ(object sender, _DLiveXEvents_OnReleasePTZEvent e)
        {
            if (this.OnReleasePTZ != null)
            {
                this.OnReleasePTZ(sender, e);
            }
        }

        internal void RaiseOnOnAudioError(object sender, _DLiveXEvents_OnAudioErrorEvent e)
        {
            if (this.OnAudioError != null)
            {
                this.OnAudioError(sender, e);
            }
        }

        internal void RaiseOnOnCntConnect(object sender, System.EventArgs e)
        {
            if (this.OnCntConnect != null)
            {
                this.OnCntConnect(sender, e);
            }
        }

        internal void RaiseOnOnServerClose(object sender, System.EventArgs e)
        {
            if (this.OnServerClose != null)
            {
                this.OnServerClose(sender, e);
            }
        }

        internal void RaiseOnOnLoginFail(object sender, System.EventArgs e)
        {
            if (this.OnLoginFail != null)
            {
                this.OnLoginFail(sender, e);
            }
        }

        internal void RaiseOnOnChangeCamOK(object sender, System.EventArgs e)
        {
            if (this.OnChangeCamOK != null)
            {
                this.OnChangeCamOK(sender, e);
            }
        }

        internal void RaiseOnOnMotion(object sender, System.EventArgs e)
        {
            if (this.OnMotion != null)
            {
                this.OnMotion(sender, e);
            }
        }

        internal void RaiseOnOnGetPicture(object sender, _DLiveXEvents_OnGetPictureEvent e)
        {
            if (this.OnGetPicture != null)
            {
                this.OnGetPicture(sender, e);
            }
        }

        internal void RaiseOnOnSvrCamMotion(object sender, _DLiveXEvents_OnSvrCamMotionEvent e)
        {
            if (this.OnSvrCamMotion != null)
            {
                this.OnSvrCamMotion(sender, e);
            }
        }

        internal void RaiseOnOnIOEvent(object sender, _DLiveXEvents_OnIOEventEvent e)
        {
            if (this.OnIOEvent != null)
            {
                this.OnIOEvent(sender, e);
            }
        }

        internal void RaiseOnCountDown(object sender, _DLiveXEvents_CountDownEvent e)
        {
            if (this.CountDown != null)
            {
                this.CountDown(sender, e);
            }
        }

        internal void RaiseOnTooManyUsers(object sender, _DLiveXEvents_TooManyUsersEvent e)
        {
            if (this.TooManyUsers != null)
            {
                this.TooManyUsers(sender, e);
            }
        }

        internal void RaiseOnOnGuestTimeOut(object sender, System.EventArgs e)
        {
            if (this.OnGuestTimeOut != null)
            {
                this.OnGuestTimeOut(sender, e);
            }
        }

        internal void RaiseOnOnInvalidVersion(object sender, _DLiveXEvents_OnInvalidVersionEvent e)
        {
            if (this.OnInvalidVersion != null)
            {
                this.OnInvalidVersion(sender, e);
            }
        }

        internal void RaiseOnUpdateHTMLTitle(object sender, System.EventArgs e)
        {
            if (this.UpdateHTMLTitle != null)
            {
                this.UpdateHTMLTitle(sender, e);
            }
        }

        internal void RaiseOnDataCallback(object sender, _DLiveXEvents_DataCallbackEvent e)
        {
            if (this.DataCallback != null)
            {
                this.DataCallback(sender, e);
            }
        }

        internal void RaiseOnNetworkSettingChange(object sender, System.EventArgs e)
        {
            if (this.NetworkSettingChange != null)
            {
                this.NetworkSettingChange(sender, e);
            }
        }

        internal void RaiseOnCFDiskFull(object sender, System.EventArgs e)
        {
            if (this.CFDiskFull != null)
            {
                this.CFDiskFull(sender, e);
            }
        }

        internal void RaiseOnCompressDataCallback(object sender, _DLiveXEvents_CompressDataCallbackEvent e)
        {
            if (this.CompressDataCallback != null)
            {
                this.CompressDataCallback(sender, e);
            }
        }

        internal void RaiseOnSvrTypeEvent(object sender, _DLiveXEvents_SvrTypeEvent e)
        {
            if (this.SvrTypeEvent != null)
            {
                this.SvrTypeEvent(sender, e);
            }
        }

        internal void RaiseOnSvrNotSupport(object sender, _DLiveXEvents_SvrNotSupportEvent e)
        {
            if (this.SvrNotSupport != null)
            {
                this.SvrNotSupport(sender, e);
            }
        }

        internal void RaiseOnOutputPinStatusChange(object sender, _DLiveXEvents_OutputPinStatusChangeEvent e)
        {
            if (this.OutputPinStatusChange != null)
            {
                this.OutputPinStatusChange(sender, e);
            }
        }

        internal void RaiseOnInputPinActiveChange(object sender, _DLiveXEvents_InputPinActiveChangeEvent e)
        {
            if (this.InputPinActiveChange != null)
            {
                this.InputPinActiveChange(sender, e);
            }
        }

        internal void RaiseOnOutputPinActiveChange(object sender, _DLiveXEvents_OutputPinActiveChangeEvent e)
        {
            if (this.OutputPinActiveChange != null)
            {
                this.OutputPinActiveChange(sender, e);
            }
        }

        internal void RaiseOnCamRecordStatusChange(object sender, _DLiveXEvents_CamRecordStatusChangeEvent e)
        {
            if (this.CamRecordStatusChange != null)
            {
                this.CamRecordStatusChange(sender, e);
            }
        }

        internal void RaiseOnIOMonitorActiveChange(object sender, _DLiveXEvents_IOMonitorActiveChangeEvent e)
        {
            if (this.IOMonitorActiveChange != null)
            {
                this.IOMonitorActiveChange(sender, e);
            }
        }

        internal void RaiseOnScheduleActiveChange(object sender, _DLiveXEvents_ScheduleActiveChangeEvent e)
        {
            if (this.ScheduleActiveChange != null)
            {
                this.ScheduleActiveChange(sender, e);
            }
        }
    }
}
