/*
 * Declares a managed COM wrapper for an ActiveX component. LiveXClass exposes seven properties
 * with DispIds 1 through 7, methods numbered without gaps from 20 through 166, and a list of
 * events. Every member has an extern body, and the runtime routes each call to the registered
 * component. On the way in, strings are marshaled as BSTRs and object arguments as VARIANTs.
 * Results return as declared values, while events flow the other way from the component's
 * _DLiveXEvents source into the delegates added here. Values set through the properties are kept
 * by the component, not by any managed field.
 */
namespace LIVEXLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The class is a COM import, so `new LiveXClass()` activates the component registered under
    /// this Guid rather than running managed code. Its members are reached only through the
    /// interfaces it implements, because ClassInterfaceType.None generates no class interface. The
    /// ComSourceInterfaces string is a null-separated list of event interfaces, so the doubled
    /// terminator must stay. FControl marks the type as a control, so it is normally sited in a
    /// host window before calls that paint or show menus.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl), ComSourceInterfaces("LIVEXLib._DLiveXEvents\0\0"), Guid("DC972E48-0854-49D6-B038-C64D8CAFBEFE"), ClassInterface(ClassInterfaceType.None), ComImport]
    public class LiveXClass : _DLiveX, LiveX, _DLiveXEvents_Event
    {
        /// <summary>
        /// Properties read by Connect; the accessors are supplied by the component like the
        /// methods below.
        /// </summary>
        [DispId(1)]
        public virtual extern string IpAddress { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] get; [param: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// Marshaled as a BSTR in both directions. DispId 2 sits between IpAddress (1) and Password
        /// (3).
        /// </summary>
        [DispId(2)]
        public virtual extern string UserName { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] get; [param: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// The password is handed to the component as a plain BSTR, and the managed side applies no
        /// transformation before the setter passes it on.
        /// </summary>
        [DispId(3)]
        public virtual extern string Password { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] get; [param: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// DefaultCam is a 16-bit short, so assigning an int needs a cast. For example,
        /// (short)40000 wraps to -25536, because 40000 - 65536 = -25536.
        /// </summary>
        [DispId(4)]
        public virtual extern short DefaultCam { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// A bool property with no MarshalAs attribute, so the interop layer's default bool
        /// conversion for COM interfaces applies to both get and set.
        /// </summary>
        [DispId(5)]
        public virtual extern bool FixSize { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// Late-bound callers reach this property through DispId 6, whatever the managed name says.
        /// </summary>
        [DispId(6)]
        public virtual extern bool DisablePWD { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// DispId 7 is the last property number. The methods start at 20, so 8 through 19 are not
        /// used by any member of this class.
        /// </summary>
        [DispId(7)]
        public virtual extern bool AutoLogin { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// Each member is virtual extern with no body, and the runtime forwards the call to the
        /// component. The DispId must match the component's type library, because late-bound
        /// callers select the member by this number. Renumbering a DispId would send those calls to
        /// a different member. PreserveSig keeps the declared return value as the native result and
        /// does not rethrow it as an exception, so callers must check the returned bool themselves.
        /// </summary>
        [DispId(20), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool ChangeCamX(short CamNum);
        /// <summary>
        /// Qual is a 16-bit short, so values outside -32768..32767 cannot be passed without an
        /// explicit cast that wraps.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x15)]
        public virtual extern bool ChangeQualityX(short Qual);
        /// <summary>
        /// Width and height are 32-bit ints, unlike the short camera and quality arguments above,
        /// so any int value reaches the component unchanged.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x16)]
        public virtual extern bool ChangeSizeX(int width, int height);
        /// <summary>
        /// 0x17 is 23, continuing the run 20, 21, 22. The hexadecimal and decimal forms used across
        /// these attributes name the same numbers.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x17)]
        public virtual extern bool CreateX();
        /// <summary>
        /// 0x18 is 24. Neither CreateX nor DestroyX takes arguments, so the bool is the only
        /// information returned.
        /// </summary>
        [DispId(0x18), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool DestroyX();
        /// <summary>
        /// 0x19 is 25. This is a parameterless call whose only output is the bool result.
        /// </summary>
        [DispId(0x19), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool OptionX();
        /// <summary>
        /// PauseX (0x1a = 26) and ResumeX (0x1d = 29) have distinct DispIds, so using the wrong
        /// number in a late-bound call would invoke the other member.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x1a)]
        public virtual extern bool PauseX();
        /// <summary>
        /// 0x1b is 27. PlayX takes no arguments.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x1b)]
        public virtual extern bool PlayX();
        /// <summary>
        /// 0x1c is 28.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x1c)]
        public virtual extern bool ReConnectX();
        [DispId(0x1d), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool ResumeX();
        /// <summary>
        /// Written in decimal as 30, directly after 0x1d (29). The path is copied into a BSTR for
        /// the call, and a null string marshals as a null BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(30)]
        public virtual extern bool SaveFileX([MarshalAs(UnmanagedType.BStr)] string path);
        /// <summary>
        /// 0x1f is 31. SaveX takes no path, while SaveFileX just above takes one as a BSTR.
        /// </summary>
        [DispId(0x1f), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool SaveX();
        /// <summary>
        /// The tooltip text travels as a BSTR, which is a UTF-16 string like a managed string, so
        /// its characters pass without code-page conversion.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x20)]
        public virtual extern bool SetToolTipX([MarshalAs(UnmanagedType.BStr)] string ToolTip);
        /// <summary>
        /// 0x21 is 33. This member and ShowQulMenuX at 34 both take no arguments and return bool.
        /// </summary>
        [DispId(0x21), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool ShowCamMenuX();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x22)]
        public virtual extern bool ShowQulMenuX();
        /// <summary>
        /// 0x23 is 35. SnapShotToFile at 0x5c (92) is a separate member that takes a file path as a
        /// BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x23)]
        public virtual extern bool SnapShotX();
        /// <summary>
        /// 0x24 is 36, separate from StopX at 0x25 (37). The two are not aliases on the managed
        /// side.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x24)]
        public virtual extern bool StopFileSaveX();
        [DispId(0x25), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool StopX();
        /// <summary>
        /// 0x26 is 38.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x26)]
        public virtual extern bool FullScreenX();
        /// <summary>
        /// Returns bool at 0x27 (39), while GetLoginCount at 0x4d (77) returns an int.
        /// </summary>
        [DispId(0x27), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool IsLogin();
        /// <summary>
        /// DispId 40 in decimal. The returned BSTR is converted to a managed string, and a null
        /// BSTR comes back as null, so callers should allow for a null result.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(40)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetCamName(short Index);
        /// <summary>
        /// Marshaled as a raw IUnknown, so any COM-visible object can be passed. A managed object
        /// is exposed through its COM callable wrapper.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x29)]
        public virtual extern bool Initialize([MarshalAs(UnmanagedType.IUnknown)] object init);
        /// <summary>
        /// Returns an int, while GetCamName takes a short index. A count above 32767 therefore
        /// cannot be fully indexed through GetCamName: index 32768 cast to short becomes -32768.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x2a)]
        public virtual extern int GetCamCount();
        /// <summary>
        /// 0x2b is 43. PTZControlX takes no camera index, unlike PTZDevice at 44.
        /// </summary>
        [DispId(0x2b), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool PTZControlX();
        /// <summary>
        /// CamIndex is a short, matching the camera arguments of ChangeCamX and GetCamName.
        /// </summary>
        [DispId(0x2c), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool PTZDevice(short CamIndex);
        /// <summary>
        /// ActivePTZ (45) and InActivePTZ (46) are separate parameterless calls with bool results.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x2d)]
        public virtual extern bool ActivePTZ();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x2e)]
        public virtual extern bool InActivePTZ();
        /// <summary>
        /// The calls from PTZLeft through PTZFocusFar occupy DispIds 47 through 54 and take no
        /// arguments, so nothing in the call itself selects a camera or a speed.
        /// </summary>
        [DispId(0x2f), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool PTZLeft();
        [DispId(0x30), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool PTZRight();
        [DispId(0x31), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool PTZUp();
        /// <summary>
        /// Written as decimal 50, between 0x31 (49) and 0x33 (51).
        /// </summary>
        [DispId(50), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool PTZDown();
        [DispId(0x33), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool PTZZoomIn();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x34)]
        public virtual extern bool PTZZoomOut();
        /// <summary>
        /// 0x35 is 53.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x35)]
        public virtual extern bool PTZFocusNear();
        [DispId(0x36), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool PTZFocusFar();
        /// <summary>
        /// GetPresetName takes only a preset number. GetPresetName2 at DispId 0x56 also takes a
        /// camera index.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x37)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetPresetName(short PresetNum);
        /// <summary>
        /// PresetNum is a short, the same type that GetPresetName and GetPresetName2 take for the
        /// preset number.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x38)]
        public virtual extern bool PTZPreset(short PresetNum);
        /// <summary>
        /// color is one int, while SetBackColor at 0x87 takes three separate component ints.
        /// </summary>
        [DispId(0x39), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool DrawRectX(int color);
        /// <summary>
        /// 0x3a is 58.
        /// </summary>
        [DispId(0x3a), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool IOControlX();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x3b)]
        public virtual extern bool InputDevice();
        /// <summary>
        /// DispId 60 in decimal. The bool argument uses the interop default, like every other bool
        /// parameter here that has no MarshalAs.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(60)]
        public virtual extern bool QueryInputStates(bool Enable);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x3d)]
        public virtual extern bool OutputDevice();
        /// <summary>
        /// Returns a short, and GetPinCnt takes a short module number, so a value read here can be
        /// passed on without a cast.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x3e)]
        public virtual extern short GetModuleCnt();
        /// <summary>
        /// Module is a short here, whereas IOGetModuleCnt at 0x67 returns an int, so its values
        /// need a cast before they can be used in this member.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x3f)]
        public virtual extern short GetPinCnt(short Module);
        /// <summary>
        /// Module and PinNum are both shorts here, while the IO* variants further down take ints.
        /// </summary>
        [DispId(0x40), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetOutPinName(short Module, short PinNum);
        /// <summary>
        /// Takes the same (short Module, short PinNum) pair as GetOutPinName, so the same two
        /// values address the same pin in both calls.
        /// </summary>
        [DispId(0x41), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool TriggerOutPin(short Module, short PinNum);
        /// <summary>
        /// ActiveOUT (66) and InActiveOUT (67) have the same shape as ActivePTZ and InActivePTZ: no
        /// arguments and a bool result.
        /// </summary>
        [DispId(0x42), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool ActiveOUT();
        [DispId(0x43), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool InActiveOUT();
        /// <summary>
        /// 0x44 is 68. The members named for audio and the microphone occupy 68 through 75.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x44)]
        public virtual extern bool AudioControlX();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x45)]
        public virtual extern bool MicControlX();
        /// <summary>
        /// Decimal 70, directly after 0x45 (69).
        /// </summary>
        [DispId(70), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool StartAudio();
        [DispId(0x47), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool StopAudio();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x48)]
        public virtual extern bool StartMicrophone();
        [DispId(0x49), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool StopMicrophone();
        /// <summary>
        /// IsAudioPlay (74) and IsMicPlay (75) take no arguments and return bool. They are separate
        /// members from the start and stop calls above them.
        /// </summary>
        [DispId(0x4a), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool IsAudioPlay();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x4b)]
        public virtual extern bool IsMicPlay();
        /// <summary>
        /// 0x4c is 76.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x4c)]
        public virtual extern bool ClearPTZflag();
        /// <summary>
        /// Returns an int. GetUserCount at 0x83 (131) is a separate member with the same return
        /// type.
        /// </summary>
        [DispId(0x4d), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int GetLoginCount();
        /// <summary>
        /// Index is a short, like Module in GetOutPinName, so the same 16-bit range applies.
        /// </summary>
        [DispId(0x4e), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetOutModuleName(short Index);
        /// <summary>
        /// 0x4f is 79. This member returns an int rather than a bool.
        /// </summary>
        [DispId(0x4f), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int GetValidAudio();
        /// <summary>
        /// DispId 80. Returns a 32-bit float, as GetFrameRate does. Converting the result to double
        /// widens it without loss, but formatting it directly shows single precision.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(80)]
        public virtual extern float GetDataRate();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x51)]
        public virtual extern float GetFrameRate();
        /// <summary>
        /// IsPlay at 0x52 (82) is a separate query from IsAudioPlay at 74.
        /// </summary>
        [DispId(0x52), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool IsPlay();
        /// <summary>
        /// Returns an int. GetSVRVersion at 0x72 and IOGetSVRVersion at 0xa1 are separate members
        /// that also return ints.
        /// </summary>
        [DispId(0x53), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int GetVersion();
        /// <summary>
        /// This member returns void, so the caller gets no result and can see no failure.
        /// </summary>
        [DispId(0x54), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void SetMagicNum([MarshalAs(UnmanagedType.BStr)] string MagNum);
        /// <summary>
        /// RePaint shares the void shape of SetMagicNum, so no value comes back to report how the
        /// call went.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x55)]
        public virtual extern void RePaint();
        /// <summary>
        /// CamIndex and PresetNum are both shorts. GetPresetCnt below takes the same short CamIndex
        /// and returns a short, the same type as PresetNum.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x56), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern string GetPresetName2(short CamIndex, short PresetNum);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x57)]
        public virtual extern short GetPresetCnt(short CamIndex);
        /// <summary>
        /// 0x58 is 88, numbered well after the direction calls at 47 through 54.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x58)]
        public virtual extern bool PTZStop();
        /// <summary>
        /// 0x59 is 89. Connect takes no arguments, unlike IOConnect at 0x5f, which takes the
        /// address, both ports and the credentials directly.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x59)]
        public virtual extern bool Connect();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(90)]
        public virtual extern bool Disconnect();
        /// <summary>
        /// The same member is called with true or false, and this class has no separate stop member
        /// for it.
        /// </summary>
        [DispId(0x5b), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool StartMotionDetect(bool bMotionDetect);
        /// <summary>
        /// FilePath is copied into a BSTR, and no path check happens on the managed side.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x5c)]
        public virtual extern bool SnapShotToFile([MarshalAs(UnmanagedType.BStr)] string FilePath);
        /// <summary>
        /// 0x5d is 93. This member returns a short.
        /// </summary>
        [DispId(0x5d), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern short DebugTest();
        /// <summary>
        /// 0x5e is 94.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x5e)]
        public virtual extern bool IOMonitor(bool bStart);
        /// <summary>
        /// IOConnect takes both ports as int and passes the user name and password as BSTRs. The
        /// int result is the only thing that reports the outcome.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x5f)]
        public virtual extern int IOConnect([MarshalAs(UnmanagedType.BStr)] string IP, int CmmdPort, int DataPort, [MarshalAs(UnmanagedType.BStr)] string UserName, [MarshalAs(UnmanagedType.BStr)] string Password);
        /// <summary>
        /// The IO* members below identify a connection by an int ClientIndex. IODisconnectALL takes
        /// no index.
        /// </summary>
        [DispId(0x60), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int IODisconnect(int ClientIndex);
        /// <summary>
        /// Both indices are ints here, unlike the short index that GetCamName takes.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x61)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string IOGetCamName(int ClientIndex, int CamIndex);
        /// <summary>
        /// Returns bool, whereas IODisconnect returns an int.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x62)]
        public virtual extern bool IODisconnectALL();
        /// <summary>
        /// 0x63 is 99, the last number before decimal 100.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x63)]
        public virtual extern bool IOCamPTZ(int ClientIndex, int CamIndex);
        /// <summary>
        /// CamIndex is a short here although the neighbouring IO* members take an int camera index,
        /// so values above 32767 cannot be passed.
        /// </summary>
        [DispId(100), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int IOGetPTZPresetCNT(int ClientIndex, short CamIndex);
        /// <summary>
        /// All three indices are ints. Late binding reaches this member by DispId 0x65 (101),
        /// whatever the managed name says.
        /// </summary>
        [DispId(0x65), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string IOGetPrsetName(int ClientIndex, int CamIndex, int PrsetIndex);
        /// <summary>
        /// Returns an int for one ClientIndex.
        /// </summary>
        [DispId(0x66), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int IOGetVaildCam(int ClientIndex);
        /// <summary>
        /// Returns an int, whereas GetModuleCnt returns a short.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x67)]
        public virtual extern int IOGetModuleCnt(int ClientIndex);
        /// <summary>
        /// PinNum is a short here, while IOGetOutPinName takes an int pin number.
        /// </summary>
        [DispId(0x68), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string IOGetINPinName(int ClientIndex, int Module, short PinNum);
        /// <summary>
        /// All three arguments are ints here.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x69)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string IOGetOutPinName(int ClientIndex, int Module, int PinNum);
        /// <summary>
        /// IOGetOutPinCnt (106) and IOGetInPinCnt (107) take the same (ClientIndex, Module) pair
        /// and both return ints.
        /// </summary>
        [DispId(0x6a), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int IOGetOutPinCnt(int ClientIndex, int Module);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x6b)]
        public virtual extern int IOGetInPinCnt(int ClientIndex, int Module);
        /// <summary>
        /// 0x6c is 108.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x6c)]
        public virtual extern bool ShowDetectRect(bool bShow);
        /// <summary>
        /// x, y, width and height are four separate 32-bit ints, and no managed check relates them
        /// to one another.
        /// </summary>
        [DispId(0x6d), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool SetMotionRect(int x, int y, int width, int height);
        /// <summary>
        /// Decimal 110.
        /// </summary>
        [DispId(110), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int GetCountDownTime();
        /// <summary>
        /// Returns an int and takes ints, while TriggerOutPin returns bool and takes shorts.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x6f)]
        public virtual extern int IOSetOutPin(int ClientIndex, int Module, int PinNum);
        /// <summary>
        /// iSetSize is a single short, not a width and height pair as in ChangeSizeX.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x70)]
        public virtual extern bool SetReceiveImageSize(short iSetSize);
        /// <summary>
        /// 0x71 is 113.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x71)]
        public virtual extern bool IsFileSave();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x72)]
        public virtual extern int GetSVRVersion();
        /// <summary>
        /// Takes no arguments and returns a BSTR, which is converted to a managed string.
        /// </summary>
        [DispId(0x73), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetDNSName();
        /// <summary>
        /// 0x74 is 116.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x74)]
        public virtual extern bool CheckEmapClient(bool bCheck);
        [DispId(0x75), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool ShowSYSMenu();
        /// <summary>
        /// 0x76 is 118. Like GetDNSName, this member returns a string.
        /// </summary>
        [DispId(0x76), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetAlarmCaption();
        /// <summary>
        /// sTitle is marshaled as a BSTR. 0x77 is 119.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x77)]
        public virtual extern bool PopupCurrentWindow([MarshalAs(UnmanagedType.BStr)] string sTitle);
        /// <summary>
        /// Decimal 120. iSensitive is a short, so (short)70000 wraps to 4464, because 70000 - 65536
        /// = 4464.
        /// </summary>
        [DispId(120), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool SetMotionSensitive(short iSensitive);
        /// <summary>
        /// Returns an int, while the members here that accept a camera index take shorts, so a
        /// value above 32767 would need a cast that wraps.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x79)]
        public virtual extern int GetCurCam();
        /// <summary>
        /// iPostTime is a short and is subject to the same 16-bit range.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x7a)]
        public virtual extern bool SetMotionPostTime(short iPostTime);
        /// <summary>
        /// 0x7b is 123.
        /// </summary>
        [DispId(0x7b), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool StartIODetect(bool bDetect);
        /// <summary>
        /// 0x7c is 124.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x7c)]
        public virtual extern bool EnableAlertSound(bool bEnable);
        /// <summary>
        /// Takes only a bool. SetSnapShotFolder at 0x7e (126) is the member in this class that
        /// takes a folder path.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x7d)]
        public virtual extern bool AutoSnapShotToFile(bool bEnable);
        /// <summary>
        /// sFolderPath is marshaled as a BSTR, and a null string arrives as a null BSTR.
        /// </summary>
        [DispId(0x7e), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool SetSnapShotFolder([MarshalAs(UnmanagedType.BStr)] string sFolderPath);
        /// <summary>
        /// speed is a short, and GetPTZSpeed at 0x81 returns a short, so a value read from one
        /// member has the type the other accepts.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x7f)]
        public virtual extern bool PTZSpeed(short speed);
        /// <summary>
        /// All five arguments are plain ints. The same signature carries both the PTZ command and
        /// the preset number, so both are always passed.
        /// </summary>
        [DispId(0x80), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int IOPTZControl(int iClientIndex, int iCamNum, int iSpeed, int iPTZCmd, int iPresetNum);
        /// <summary>
        /// 0x81 is 129.
        /// </summary>
        [DispId(0x81), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern short GetPTZSpeed();
        /// <summary>
        /// Returns a string, the same BSTR type as the IpAddress property.
        /// </summary>
        [DispId(0x82), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetConnectIP();
        /// <summary>
        /// 0x83 is 131.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x83)]
        public virtual extern int GetUserCount();
        /// <summary>
        /// iSkip is a short.
        /// </summary>
        [DispId(0x84), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool SkipVideoFrame(short iSkip);
        /// <summary>
        /// 0x85 is 133.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x85)]
        public virtual extern bool StartGrapImage(bool bEnable);
        /// <summary>
        /// Takes an int index and a bool, and returns an int rather than a bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x86)]
        public virtual extern int StartMonitor(int iIndex, bool bEnable);
        /// <summary>
        /// Each colour component is passed as a separate int, and no range check is applied on the
        /// managed side.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x87)]
        public virtual extern bool SetBackColor(int iRed, int iGreen, int iBlue);
        /// <summary>
        /// 0x88 is 136. SetTipFormat follows at 137.
        /// </summary>
        [DispId(0x88), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool ShowTipMessage(bool bShow);
        /// <summary>
        /// Both TextColor and BackColor are packed ints, while iFormat is a short.
        /// </summary>
        [DispId(0x89), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool SetTipFormat(short iFormat, int TextColor, int BackColor);
        /// <summary>
        /// The client index is a short here, unlike the int ClientIndex of the other IO* members.
        /// An index above 32767 cannot be passed to this member or to IOOutputEnable.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x8a)]
        public virtual extern bool IOInputEnable(short iClientIndex);
        /// <summary>
        /// 0x8b is 139.
        /// </summary>
        [DispId(0x8b), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool IOOutputEnable(short iClientIndex);
        /// <summary>
        /// Decimal 140.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(140)]
        public virtual extern bool EnableDirectDraw(bool bEnable);
        /// <summary>
        /// 0x8d is 141.
        /// </summary>
        [DispId(0x8d), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool EnableRSAEncrypt(bool bEnable);
        /// <summary>
        /// UnmanagedType.Struct marshals the object parameter and the return value as VARIANTs.
        /// Only types that map to a VARIANT can be passed in Resver5, and the result arrives as the
        /// matching boxed managed type.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x8e)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object SetInfo(int Resver1, int Resver2, int Resver3, [MarshalAs(UnmanagedType.BStr)] string Resver4, [MarshalAs(UnmanagedType.Struct)] object Resver5);
        /// <summary>
        /// As with SetInfo, Resver4 and the return value travel as VARIANTs, and Resver3 travels as
        /// a BSTR.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(0x8f), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern object GetInfo(int Resver1, int Resver2, [MarshalAs(UnmanagedType.BStr)] string Resver3, [MarshalAs(UnmanagedType.Struct)] object Resver4);
        /// <summary>
        /// 0x90 is 144.
        /// </summary>
        [DispId(0x90), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int GetSVRImageID();
        /// <summary>
        /// iType is a short.
        /// </summary>
        [DispId(0x91), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool SetCntDeviceType(short iType);
        /// <summary>
        /// iCmd is a short while the value is an int. GetCamAttribute below takes both of its
        /// arguments as shorts.
        /// </summary>
        [DispId(0x92), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool AdjustCamAttribute(short iCmd, int iValue, int iReserve);
        /// <summary>
        /// 0x93 is 147. This member returns an int.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x93)]
        public virtual extern int GetCamAttribute(short iCmd, short iReserve);
        /// <summary>
        /// iCamIndex is a short. GetSVRRecordStatus at decimal 150 takes the same short and returns
        /// an int.
        /// </summary>
        [DispId(0x94), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool StartSVRRecord(short iCamIndex, bool bEnable);
        /// <summary>
        /// 0x95 is 149.
        /// </summary>
        [DispId(0x95), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool EnableAutoScreenSize(bool bEnable);
        /// <summary>
        /// Decimal 150.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(150)]
        public virtual extern int GetSVRRecordStatus(short iCamIndex);
        /// <summary>
        /// StartSVRSchedule (151) pairs by name with GetSVRScheduleStatus (152), and
        /// StartSVRIOMonitor (153) pairs with GetSVRIOMonitorStatus (154). Each setter takes a bool
        /// and each getter returns an int.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x97)]
        public virtual extern bool StartSVRSchedule(bool bEnable);
        [DispId(0x98), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int GetSVRScheduleStatus();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x99)]
        public virtual extern bool StartSVRIOMonitor(bool bEnable);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x9a)]
        public virtual extern int GetSVRIOMonitorStatus();
        /// <summary>
        /// Takes a short iTick and returns an int.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x9b)]
        public virtual extern int SetDelayTick(short iTick);
        /// <summary>
        /// Takes a short and an int and returns bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x9c)]
        public virtual extern bool GetRemotControlPrev(short iCamd, int iReserve);
        /// <summary>
        /// Reserve is a plain int here, while Reserve in SetVSPtzMode travels as a VARIANT.
        /// </summary>
        [DispId(0x9d), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool SetVSMotionMode(bool bEnable, int Reserve);
        /// <summary>
        /// Reserve is marshaled as a VARIANT, so it must be a value that the interop layer can
        /// convert to one.
        /// </summary>
        [DispId(0x9e), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool SetVSPtzMode(int Mode, [MarshalAs(UnmanagedType.Struct)] object Reserve);
        /// <summary>
        /// 0x9f is 159.
        /// </summary>
        [DispId(0x9f), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool GetVidCompressData(bool bEnable);
        /// <summary>
        /// Decimal 160.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(160)]
        public virtual extern bool EnableVidDecoder(bool bEnable);
        /// <summary>
        /// Index is an int.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0xa1)]
        public virtual extern int IOGetSVRVersion(int Index);
        /// <summary>
        /// The pInfo arguments are declared as 32-bit ints, so anything passed through them is
        /// limited to 32 bits on this managed side. IOSetDataInfo has the same shape.
        /// </summary>
        [DispId(0xa2), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int IOGetDataInfo(int Type, int pInfo1, int pInfo2, int pInfo3);
        /// <summary>
        /// 0xa3 is 163.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0xa3)]
        public virtual extern int IOSetDataInfo(int Type, int pInfo1, int pInfo2, int pInfo3);
        /// <summary>
        /// 0xa4 is 164.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0xa4)]
        public virtual extern int GetSVRType();
        /// <summary>
        /// InputMask is passed as a single int, so at most 32 bits can be expressed per call.
        /// SetDVROutputActive has the same limit for OutMask.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0xa5)]
        public virtual extern int SetDVRInputActive(short Module, int InputMask, int Reserve1, int Reserve2);
        /// <summary>
        /// 0xa6 is 166, the highest DispId in this class.
        /// </summary>
        [DispId(0xa6), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int SetDVROutputActive(short Module, int OutMask, int Reserve1, int Reserve2);
        /// <summary>
        /// Events of the _DLiveXEvents source, added and removed through the component.
        /// </summary>
        public virtual extern event _DLiveXEvents_OnChangeCamErrEventHandler OnChangeCamErr;
        /// <summary>
        /// A handler added with += stays registered until it is removed with -=.
        /// </summary>
        public virtual extern event _DLiveXEvents_OnConnectEventHandler OnConnect;
        /// <summary>
        /// The parameters a handler receives are set by the delegate type named in each
        /// declaration.
        /// </summary>
        public virtual extern event _DLiveXEvents_OnDisconnectEventHandler OnDisconnect;
        public virtual extern event _DLiveXEvents_OnLButtonDownEventHandler OnLButtonDown;
        public virtual extern event _DLiveXEvents_OnLoginOKEventHandler OnLoginOK;
        public virtual extern event _DLiveXEvents_OnPlayEventHandler OnPlay;
        public virtual extern event _DLiveXEvents_OnPlayErrorEventHandler OnPlayError;
        public virtual extern event _DLiveXEvents_OnStopErrorEventHandler OnStopError;
        public virtual extern event _DLiveXEvents_OnThreadExitEventHandler OnThreadExit;
        public virtual extern event _DLiveXEvents_OnRButtonDownEventHandler OnRButtonDown;
        public virtual extern event _DLiveXEvents_OnVideoLostEventHandler OnVideoLost;
        public virtual extern event _DLiveXEvents_OnCameraNotReadyEventHandler OnCameraNotReady;
        public virtual extern event _DLiveXEvents_OnDBClickEventHandler OnDBClick;
        /// <summary>
        /// Not every event name starts with On. OutControlTime, CountDown, TooManyUsers, and every
        /// event from UpdateHTMLTitle onward still belong to the same event source.
        /// </summary>
        public virtual extern event _DLiveXEvents_OutControlTimeEventHandler OutControlTime;
        public virtual extern event _DLiveXEvents_OnPTZTimeEventHandler OnPTZTime;
        public virtual extern event _DLiveXEvents_OnSensorAlarmEventHandler OnSensorAlarm;
        public virtual extern event _DLiveXEvents_OnReleasePTZEventHandler OnReleasePTZ;
        public virtual extern event _DLiveXEvents_OnAudioErrorEventHandler OnAudioError;
        public virtual extern event _DLiveXEvents_OnCntConnectEventHandler OnCntConnect;
        public virtual extern event _DLiveXEvents_OnServerCloseEventHandler OnServerClose;
        public virtual extern event _DLiveXEvents_OnLoginFailEventHandler OnLoginFail;
        public virtual extern event _DLiveXEvents_OnChangeCamOKEventHandler OnChangeCamOK;
        public virtual extern event _DLiveXEvents_OnMotionEventHandler OnMotion;
        public virtual extern event _DLiveXEvents_OnGetPictureEventHandler OnGetPicture;
        public virtual extern event _DLiveXEvents_OnSvrCamMotionEventHandler OnSvrCamMotion;
        public virtual extern event _DLiveXEvents_OnIOEventEventHandler OnIOEvent;
        public virtual extern event _DLiveXEvents_CountDownEventHandler CountDown;
        public virtual extern event _DLiveXEvents_TooManyUsersEventHandler TooManyUsers;
        public virtual extern event _DLiveXEvents_OnGuestTimeOutEventHandler OnGuestTimeOut;
        public virtual extern event _DLiveXEvents_OnInvalidVersionEventHandler OnInvalidVersion;
        public virtual extern event _DLiveXEvents_UpdateHTMLTitleEventHandler UpdateHTMLTitle;
        /// <summary>
        /// DataCallback and CompressDataCallback are separate events, and a handler for each must
        /// match that event's own delegate type.
        /// </summary>
        public virtual extern event _DLiveXEvents_DataCallbackEventHandler DataCallback;
        public virtual extern event _DLiveXEvents_NetworkSettingChangeEventHandler NetworkSettingChange;
        public virtual extern event _DLiveXEvents_CFDiskFullEventHandler CFDiskFull;
        public virtual extern event _DLiveXEvents_CompressDataCallbackEventHandler CompressDataCallback;
        /// <summary>
        /// SvrType is an event, distinct from the GetSVRType method at 0xa4.
        /// </summary>
        public virtual extern event _DLiveXEvents_SvrTypeEventHandler SvrType;
        public virtual extern event _DLiveXEvents_SvrNotSupportEventHandler SvrNotSupport;
        public virtual extern event _DLiveXEvents_OutputPinStatusChangeEventHandler OutputPinStatusChange;
        public virtual extern event _DLiveXEvents_InputPinActiveChangeEventHandler InputPinActiveChange;
        public virtual extern event _DLiveXEvents_OutputPinActiveChangeEventHandler OutputPinActiveChange;
        public virtual extern event _DLiveXEvents_CamRecordStatusChangeEventHandler CamRecordStatusChange;
        public virtual extern event _DLiveXEvents_IOMonitorActiveChangeEventHandler IOMonitorActiveChange;
        /// <summary>
        /// Remove a handler with -= using a delegate equal to the one that was added, or the
        /// handler stays registered.
        /// </summary>
        public virtual extern event _DLiveXEvents_ScheduleActiveChangeEventHandler ScheduleActiveChange;
    }
}
