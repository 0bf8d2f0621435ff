/*
 * Declares the managed face of a COM control. _DLiveX is a dispatch-only interface: every property
 * and method is reached through IDispatch by its DispId. LiveX combines _DLiveX with the event
 * interface under the same GUID, and its CoClass attribute lets C# write new LiveX() to create a
 * LiveXClass object. _DLiveXEvents_Event lists the events that handlers attach to through that
 * same reference. These interfaces hold no state of their own, so every member call and every +=
 * goes to the object behind the reference.
 */
namespace LIVEXLib {
    using System;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// ComImport makes the runtime take the GUID as the existing COM identity instead of generating
    /// one, so it must match the control's dispinterface. InterfaceIsIDispatch turns each call into
    /// IDispatch::Invoke with the member's DispId, so the DispId alone picks the control member.
    /// Changing a DispId silently redirects a call to a different member, while reordering or
    /// renaming members here changes nothing on the wire. FHidden hides the interface from type
    /// browsers, and callers normally go through LiveX.
    /// </summary>
    [GuidAttribute("0B9F12D3-C1CF-4B82-88E5-931370F4E22E")]
    [ComImport()]
    [InterfaceTypeAttribute(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    public interface _DLiveX {
        
        /// <summary>
        /// Connection settings of the control, read by Connect. Strings cross as BStr like the
        /// method arguments below; DefaultCam is the one-based camera shown after login.
        /// </summary>
        [DispIdAttribute(1)]
        string IpAddress { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }
        
        /// <summary>
        /// For the set, BStr marshaling copies the managed string into a newly allocated BSTR. On
        /// the get, the marshaler turns the returned BSTR into a managed string and frees it, so
        /// the caller owns no native memory in either direction.
        /// </summary>
        [DispIdAttribute(2)]
        string UserName { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }
        
        [DispIdAttribute(3)]
        string Password { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }
        
        /// <summary>
        /// A short crosses as a 16-bit integer, so only -32768 through 32767 fit. An int variable
        /// must be cast, and an unchecked cast wraps: (short)40000 becomes -25536 before it reaches
        /// the control.
        /// </summary>
        [DispIdAttribute(4)]
        short DefaultCam { get; set; }
        
        /// <summary>
        /// In dispatch calls a bool maps to VARIANT_BOOL, with true sent as -1 and false as 0. The
        /// same conversion runs back for the getter.
        /// </summary>
        [DispIdAttribute(5)]
        bool FixSize { get; set; }
        
        [DispIdAttribute(6)]
        bool DisablePWD { get; set; }
        
        [DispIdAttribute(7)]
        bool AutoLogin { get; set; }
        
        /// <summary>
        /// Methods take DispIds from 20 upward, apart from the property range 1 to 7. A bool result
        /// is only the value the control reports. A failing HRESULT from Invoke surfaces as an
        /// exception rather than as a false return, so callers that need to survive failures must
        /// handle both.
        /// </summary>
        [DispIdAttribute(20)]
        bool ChangeCamX(short CamNum);
        
        [DispIdAttribute(21)]
        bool ChangeQualityX(short Qual);
        
        [DispIdAttribute(22)]
        bool ChangeSizeX(int width, int height);
        
        [DispIdAttribute(23)]
        bool CreateX();
        
        [DispIdAttribute(24)]
        bool DestroyX();
        
        [DispIdAttribute(25)]
        bool OptionX();
        
        [DispIdAttribute(26)]
        bool PauseX();
        
        [DispIdAttribute(27)]
        bool PlayX();
        
        [DispIdAttribute(28)]
        bool ReConnectX();
        
        [DispIdAttribute(29)]
        bool ResumeX();
        
        /// <summary>
        /// The path is copied into a BSTR for the duration of the call, and a null string is passed
        /// as a null BSTR.
        /// </summary>
        [DispIdAttribute(30)]
        bool SaveFileX([MarshalAs(UnmanagedType.BStr)] string path);
        
        [DispIdAttribute(31)]
        bool SaveX();
        
        [DispIdAttribute(32)]
        bool SetToolTipX([MarshalAs(UnmanagedType.BStr)] string ToolTip);
        
        [DispIdAttribute(33)]
        bool ShowCamMenuX();
        
        [DispIdAttribute(34)]
        bool ShowQulMenuX();
        
        [DispIdAttribute(35)]
        bool SnapShotX();
        
        [DispIdAttribute(36)]
        bool StopFileSaveX();
        
        [DispIdAttribute(37)]
        bool StopX();
        
        [DispIdAttribute(38)]
        bool FullScreenX();
        
        [DispIdAttribute(39)]
        bool IsLogin();
        
        /// <summary>
        /// The returned BSTR becomes a managed string. A null BSTR from the control arrives as
        /// null, so callers should test the name before using it.
        /// </summary>
        [DispIdAttribute(40)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetCamName(short Index);
        
        /// <summary>
        /// MarshalAs IUnknown passes a bare IUnknown pointer rather than a VARIANT. A managed
        /// object given here is exposed to the control through a COM-callable wrapper.
        /// </summary>
        [DispIdAttribute(41)]
        bool Initialize([MarshalAs(UnmanagedType.IUnknown)] object init);
        
        /// <summary>
        /// The count comes back as int while GetCamName takes a short index. A loop such as for
        /// (int i = 0; i &lt; count; i++) therefore needs (short)i at each call.
        /// </summary>
        [DispIdAttribute(42)]
        int GetCamCount();
        
        [DispIdAttribute(43)]
        bool PTZControlX();
        
        [DispIdAttribute(44)]
        bool PTZDevice(short CamIndex);
        
        [DispIdAttribute(45)]
        bool ActivePTZ();
        
        [DispIdAttribute(46)]
        bool InActivePTZ();
        
        [DispIdAttribute(47)]
        bool PTZLeft();
        
        [DispIdAttribute(48)]
        bool PTZRight();
        
        [DispIdAttribute(49)]
        bool PTZUp();
        
        [DispIdAttribute(50)]
        bool PTZDown();
        
        [DispIdAttribute(51)]
        bool PTZZoomIn();
        
        [DispIdAttribute(52)]
        bool PTZZoomOut();
        
        [DispIdAttribute(53)]
        bool PTZFocusNear();
        
        [DispIdAttribute(54)]
        bool PTZFocusFar();
        
        [DispIdAttribute(55)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetPresetName(short PresetNum);
        
        [DispIdAttribute(56)]
        bool PTZPreset(short PresetNum);
        
        [DispIdAttribute(57)]
        bool DrawRectX(int color);
        
        [DispIdAttribute(58)]
        bool IOControlX();
        
        [DispIdAttribute(59)]
        bool InputDevice();
        
        [DispIdAttribute(60)]
        bool QueryInputStates(bool Enable);
        
        [DispIdAttribute(61)]
        bool OutputDevice();
        
        /// <summary>
        /// The module count, the module argument of GetPinCnt, GetOutPinName and TriggerOutPin, and
        /// their pin arguments are all short. Values read from one call therefore pass straight
        /// into the next without casts.
        /// </summary>
        [DispIdAttribute(62)]
        short GetModuleCnt();
        
        [DispIdAttribute(63)]
        short GetPinCnt(short Module);
        
        [DispIdAttribute(64)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetOutPinName(short Module, short PinNum);
        
        [DispIdAttribute(65)]
        bool TriggerOutPin(short Module, short PinNum);
        
        [DispIdAttribute(66)]
        bool ActiveOUT();
        
        [DispIdAttribute(67)]
        bool InActiveOUT();
        
        [DispIdAttribute(68)]
        bool AudioControlX();
        
        [DispIdAttribute(69)]
        bool MicControlX();
        
        [DispIdAttribute(70)]
        bool StartAudio();
        
        [DispIdAttribute(71)]
        bool StopAudio();
        
        [DispIdAttribute(72)]
        bool StartMicrophone();
        
        [DispIdAttribute(73)]
        bool StopMicrophone();
        
        [DispIdAttribute(74)]
        bool IsAudioPlay();
        
        [DispIdAttribute(75)]
        bool IsMicPlay();
        
        [DispIdAttribute(76)]
        bool ClearPTZflag();
        
        [DispIdAttribute(77)]
        int GetLoginCount();
        
        [DispIdAttribute(78)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetOutModuleName(short Index);
        
        [DispIdAttribute(79)]
        int GetValidAudio();
        
        [DispIdAttribute(80)]
        float GetDataRate();
        
        [DispIdAttribute(81)]
        float GetFrameRate();
        
        [DispIdAttribute(82)]
        bool IsPlay();
        
        [DispIdAttribute(83)]
        int GetVersion();
        
        /// <summary>
        /// A void member returns nothing to check. A failure reported through Invoke still raises
        /// an exception at the call site.
        /// </summary>
        [DispIdAttribute(84)]
        void SetMagicNum([MarshalAs(UnmanagedType.BStr)] string MagNum);
        
        [DispIdAttribute(85)]
        void RePaint();
        
        /// <summary>
        /// The camera index is passed explicitly alongside the preset number. GetPresetCnt below
        /// takes the same short CamIndex, so one variable can feed both calls.
        /// </summary>
        [DispIdAttribute(86)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetPresetName2(short CamIndex, short PresetNum);
        
        [DispIdAttribute(87)]
        short GetPresetCnt(short CamIndex);
        
        [DispIdAttribute(88)]
        bool PTZStop();
        
        [DispIdAttribute(89)]
        bool Connect();
        
        [DispIdAttribute(90)]
        bool Disconnect();
        
        [DispIdAttribute(91)]
        bool StartMotionDetect(bool bMotionDetect);
        
        [DispIdAttribute(92)]
        bool SnapShotToFile([MarshalAs(UnmanagedType.BStr)] string FilePath);
        
        [DispIdAttribute(93)]
        short DebugTest();
        
        [DispIdAttribute(94)]
        bool IOMonitor(bool bStart);
        
        /// <summary>
        /// The address and both credentials cross as BSTRs and the two ports as 32-bit ints. The
        /// int result is passed back unchanged from the control.
        /// </summary>
        [DispIdAttribute(95)]
        int IOConnect([MarshalAs(UnmanagedType.BStr)] string IP, int CmmdPort, int DataPort, [MarshalAs(UnmanagedType.BStr)] string UserName, [MarshalAs(UnmanagedType.BStr)] string Password);
        
        [DispIdAttribute(96)]
        int IODisconnect(int ClientIndex);
        
        [DispIdAttribute(97)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string IOGetCamName(int ClientIndex, int CamIndex);
        
        [DispIdAttribute(98)]
        bool IODisconnectALL();
        
        [DispIdAttribute(99)]
        bool IOCamPTZ(int ClientIndex, int CamIndex);
        
        /// <summary>
        /// CamIndex is short here but int in IOGetPrsetName and IOCamPTZ. An int camera variable
        /// therefore needs an explicit cast for this call only, for example (short)cam, and values
        /// above 32767 would wrap.
        /// </summary>
        [DispIdAttribute(100)]
        int IOGetPTZPresetCNT(int ClientIndex, short CamIndex);
        
        [DispIdAttribute(101)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string IOGetPrsetName(int ClientIndex, int CamIndex, int PrsetIndex);
        
        [DispIdAttribute(102)]
        int IOGetVaildCam(int ClientIndex);
        
        [DispIdAttribute(103)]
        int IOGetModuleCnt(int ClientIndex);
        
        /// <summary>
        /// PinNum is short here, while IOGetOutPinName and IOSetOutPin take it as int. A shared int
        /// pin counter must be cast just for this member.
        /// </summary>
        [DispIdAttribute(104)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string IOGetINPinName(int ClientIndex, int Module, short PinNum);
        
        [DispIdAttribute(105)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string IOGetOutPinName(int ClientIndex, int Module, int PinNum);
        
        [DispIdAttribute(106)]
        int IOGetOutPinCnt(int ClientIndex, int Module);
        
        [DispIdAttribute(107)]
        int IOGetInPinCnt(int ClientIndex, int Module);
        
        [DispIdAttribute(108)]
        bool ShowDetectRect(bool bShow);
        
        [DispIdAttribute(109)]
        bool SetMotionRect(int x, int y, int width, int height);
        
        [DispIdAttribute(110)]
        int GetCountDownTime();
        
        [DispIdAttribute(111)]
        int IOSetOutPin(int ClientIndex, int Module, int PinNum);
        
        [DispIdAttribute(112)]
        bool SetReceiveImageSize(short iSetSize);
        
        [DispIdAttribute(113)]
        bool IsFileSave();
        
        [DispIdAttribute(114)]
        int GetSVRVersion();
        
        [DispIdAttribute(115)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetDNSName();
        
        [DispIdAttribute(116)]
        bool CheckEmapClient(bool bCheck);
        
        [DispIdAttribute(117)]
        bool ShowSYSMenu();
        
        [DispIdAttribute(118)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetAlarmCaption();
        
        [DispIdAttribute(119)]
        bool PopupCurrentWindow([MarshalAs(UnmanagedType.BStr)] string sTitle);
        
        [DispIdAttribute(120)]
        bool SetMotionSensitive(short iSensitive);
        
        [DispIdAttribute(121)]
        int GetCurCam();
        
        [DispIdAttribute(122)]
        bool SetMotionPostTime(short iPostTime);
        
        [DispIdAttribute(123)]
        bool StartIODetect(bool bDetect);
        
        [DispIdAttribute(124)]
        bool EnableAlertSound(bool bEnable);
        
        [DispIdAttribute(125)]
        bool AutoSnapShotToFile(bool bEnable);
        
        [DispIdAttribute(126)]
        bool SetSnapShotFolder([MarshalAs(UnmanagedType.BStr)] string sFolderPath);
        
        [DispIdAttribute(127)]
        bool PTZSpeed(short speed);
        
        [DispIdAttribute(128)]
        int IOPTZControl(int iClientIndex, int iCamNum, int iSpeed, int iPTZCmd, int iPresetNum);
        
        [DispIdAttribute(129)]
        short GetPTZSpeed();
        
        [DispIdAttribute(130)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetConnectIP();
        
        [DispIdAttribute(131)]
        int GetUserCount();
        
        [DispIdAttribute(132)]
        bool SkipVideoFrame(short iSkip);
        
        [DispIdAttribute(133)]
        bool StartGrapImage(bool bEnable);
        
        /// <summary>
        /// The result is an int, not a VARIANT_BOOL flag like most members, so true/false tests do
        /// not apply. The number is whatever the control returns, as with SetDelayTick and the IO
        /// members.
        /// </summary>
        [DispIdAttribute(134)]
        int StartMonitor(int iIndex, bool bEnable);
        
        [DispIdAttribute(135)]
        bool SetBackColor(int iRed, int iGreen, int iBlue);
        
        [DispIdAttribute(136)]
        bool ShowTipMessage(bool bShow);
        
        [DispIdAttribute(137)]
        bool SetTipFormat(short iFormat, int TextColor, int BackColor);
        
        [DispIdAttribute(138)]
        bool IOInputEnable(short iClientIndex);
        
        [DispIdAttribute(139)]
        bool IOOutputEnable(short iClientIndex);
        
        [DispIdAttribute(140)]
        bool EnableDirectDraw(bool bEnable);
        
        [DispIdAttribute(141)]
        bool EnableRSAEncrypt(bool bEnable);
        
        /// <summary>
        /// UnmanagedType.Struct sends Resver5 as a VARIANT whose type follows the boxed value: a
        /// boxed int becomes VT_I4, a string VT_BSTR and null VT_EMPTY. The returned VARIANT is
        /// unpacked back into a boxed managed value the same way, so callers should check its
        /// runtime type before casting.
        /// </summary>
        [DispIdAttribute(142)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object SetInfo(int Resver1, int Resver2, int Resver3, [MarshalAs(UnmanagedType.BStr)] string Resver4, [MarshalAs(UnmanagedType.Struct)] object Resver5);
        
        /// <summary>
        /// Resver4 and the result use the same VARIANT conversion as SetInfo. A VT_EMPTY result
        /// arrives as null, so an unchecked (int)result would throw at the unboxing step instead of
        /// yielding zero.
        /// </summary>
        [DispIdAttribute(143)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetInfo(int Resver1, int Resver2, [MarshalAs(UnmanagedType.BStr)] string Resver3, [MarshalAs(UnmanagedType.Struct)] object Resver4);
        
        [DispIdAttribute(144)]
        int GetSVRImageID();
        
        [DispIdAttribute(145)]
        bool SetCntDeviceType(short iType);
        
        [DispIdAttribute(146)]
        bool AdjustCamAttribute(short iCmd, int iValue, int iReserve);
        
        /// <summary>
        /// Here iReserve is short, whereas AdjustCamAttribute takes it as int. The iCmd values are
        /// short in both, so one command variable serves both calls.
        /// </summary>
        [DispIdAttribute(147)]
        int GetCamAttribute(short iCmd, short iReserve);
        
        [DispIdAttribute(148)]
        bool StartSVRRecord(short iCamIndex, bool bEnable);
        
        [DispIdAttribute(149)]
        bool EnableAutoScreenSize(bool bEnable);
        
        [DispIdAttribute(150)]
        int GetSVRRecordStatus(short iCamIndex);
        
        [DispIdAttribute(151)]
        bool StartSVRSchedule(bool bEnable);
        
        [DispIdAttribute(152)]
        int GetSVRScheduleStatus();
        
        [DispIdAttribute(153)]
        bool StartSVRIOMonitor(bool bEnable);
        
        [DispIdAttribute(154)]
        int GetSVRIOMonitorStatus();
        
        [DispIdAttribute(155)]
        int SetDelayTick(short iTick);
        
        [DispIdAttribute(156)]
        bool GetRemotControlPrev(short iCamd, int iReserve);
        
        [DispIdAttribute(157)]
        bool SetVSMotionMode(bool bEnable, int Reserve);
        
        /// <summary>
        /// Reserve is sent as a VARIANT, so null passes as VT_EMPTY and any boxed value carries its
        /// own variant type.
        /// </summary>
        [DispIdAttribute(158)]
        bool SetVSPtzMode(int Mode, [MarshalAs(UnmanagedType.Struct)] object Reserve);
        
        [DispIdAttribute(159)]
        bool GetVidCompressData(bool bEnable);
        
        [DispIdAttribute(160)]
        bool EnableVidDecoder(bool bEnable);
        
        [DispIdAttribute(161)]
        int IOGetSVRVersion(int Index);
        
        [DispIdAttribute(162)]
        int IOGetDataInfo(int Type, int pInfo1, int pInfo2, int pInfo3);
        
        [DispIdAttribute(163)]
        int IOSetDataInfo(int Type, int pInfo1, int pInfo2, int pInfo3);
        
        [DispIdAttribute(164)]
        int GetSVRType();
        
        /// <summary>
        /// InputMask, and OutMask in the next member, are plain 32-bit ints. A value with bit 31
        /// set, such as 1 &lt;&lt; 31, is -2147483648 in C# and crosses as that same bit pattern.
        /// </summary>
        [DispIdAttribute(165)]
        int SetDVRInputActive(short Module, int InputMask, int Reserve1, int Reserve2);
        
        [DispIdAttribute(166)]
        int SetDVROutputActive(short Module, int OutMask, int Reserve1, int Reserve2);
    }
    
    /// <summary>
    /// Coclass interface of LiveXClass: the control's methods and properties joined with its
    /// events, so a single reference reaches both.
    /// </summary>
    [GuidAttribute("0B9F12D3-C1CF-4B82-88E5-931370F4E22E")]
    [CoClass(typeof(LiveXClass))]
    [ComImport()]
    public interface LiveX : _DLiveX, _DLiveXEvents_Event {
    }
    
    /// <summary>
    /// Managed view of the _DLiveXEvents source: one .NET event per event method, typed with the
    /// delegates of _DLiveXEvents_EventHandlers.cs.
    /// </summary>
    [ComVisible(false)]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FHidden)]
    public interface _DLiveXEvents_Event {
        
        /// <summary>
        /// Because LiveX inherits this interface, handlers attach with += on a LiveX reference.
        /// Each delegate type fixes the parameters a handler must accept, so a handler with a wrong
        /// signature fails at compile time.
        /// </summary>
        event _DLiveXEvents_OnChangeCamErrEventHandler OnChangeCamErr;
        
        event _DLiveXEvents_OnConnectEventHandler OnConnect;
        
        event _DLiveXEvents_OnDisconnectEventHandler OnDisconnect;
        
        event _DLiveXEvents_OnLButtonDownEventHandler OnLButtonDown;
        
        event _DLiveXEvents_OnLoginOKEventHandler OnLoginOK;
        
        event _DLiveXEvents_OnPlayEventHandler OnPlay;
        
        event _DLiveXEvents_OnPlayErrorEventHandler OnPlayError;
        
        event _DLiveXEvents_OnStopErrorEventHandler OnStopError;
        
        event _DLiveXEvents_OnThreadExitEventHandler OnThreadExit;
        
        event _DLiveXEvents_OnRButtonDownEventHandler OnRButtonDown;
        
        event _DLiveXEvents_OnVideoLostEventHandler OnVideoLost;
        
        event _DLiveXEvents_OnCameraNotReadyEventHandler OnCameraNotReady;
        
        event _DLiveXEvents_OnDBClickEventHandler OnDBClick;
        
        event _DLiveXEvents_OutControlTimeEventHandler OutControlTime;
        
        event _DLiveXEvents_OnPTZTimeEventHandler OnPTZTime;
        
        event _DLiveXEvents_OnSensorAlarmEventHandler OnSensorAlarm;
        
        event _DLiveXEvents_OnReleasePTZEventHandler OnReleasePTZ;
        
        event _DLiveXEvents_OnAudioErrorEventHandler OnAudioError;
        
        event _DLiveXEvents_OnCntConnectEventHandler OnCntConnect;
        
        event _DLiveXEvents_OnServerCloseEventHandler OnServerClose;
        
        event _DLiveXEvents_OnLoginFailEventHandler OnLoginFail;
        
        event _DLiveXEvents_OnChangeCamOKEventHandler OnChangeCamOK;
        
        event _DLiveXEvents_OnMotionEventHandler OnMotion;
        
        event _DLiveXEvents_OnGetPictureEventHandler OnGetPicture;
        
        event _DLiveXEvents_OnSvrCamMotionEventHandler OnSvrCamMotion;
        
        event _DLiveXEvents_OnIOEventEventHandler OnIOEvent;
        
        event _DLiveXEvents_CountDownEventHandler CountDown;
        
        event _DLiveXEvents_TooManyUsersEventHandler TooManyUsers;
        
        event _DLiveXEvents_OnGuestTimeOutEventHandler OnGuestTimeOut;
        
        event _DLiveXEvents_OnInvalidVersionEventHandler OnInvalidVersion;
        
        event _DLiveXEvents_UpdateHTMLTitleEventHandler UpdateHTMLTitle;
        
        event _DLiveXEvents_DataCallbackEventHandler DataCallback;
        
        event _DLiveXEvents_NetworkSettingChangeEventHandler NetworkSettingChange;
        
        event _DLiveXEvents_CFDiskFullEventHandler CFDiskFull;
        
        event _DLiveXEvents_CompressDataCallbackEventHandler CompressDataCallback;
        
        event _DLiveXEvents_SvrTypeEventHandler SvrType;
        
        event _DLiveXEvents_SvrNotSupportEventHandler SvrNotSupport;
        
        event _DLiveXEvents_OutputPinStatusChangeEventHandler OutputPinStatusChange;
        
        event _DLiveXEvents_InputPinActiveChangeEventHandler InputPinActiveChange;
        
        event _DLiveXEvents_OutputPinActiveChangeEventHandler OutputPinActiveChange;
        
        event _DLiveXEvents_CamRecordStatusChangeEventHandler CamRecordStatusChange;
        
        event _DLiveXEvents_IOMonitorActiveChangeEventHandler IOMonitorActiveChange;
        
        /// <summary>
        /// Every member here is an event with its own delegate type, so each event can be
        /// subscribed or unsubscribed independently of the rest.
        /// </summary>
        event _DLiveXEvents_ScheduleActiveChangeEventHandler ScheduleActiveChange;
    }
}
