/*
 * Defines one delegate type for each of the 43 methods of _DLiveXEvents, listed alphabetically
 * rather than in DispId order. Each delegate's name adds an EventHandler suffix to the interface
 * method's name, and its parameter list repeats that method's types, order and MarshalAs
 * attributes. That lets a handler take exactly the arguments of the matching callback. If an
 * interface signature changes, the delegate of the same name has to change with it, or the two no
 * longer line up.
 */
namespace LIVEXLib
{
	using System;
	using System.Runtime.InteropServices;
	using stdole;

	/// <summary>
	/// ComVisible(false) keeps the delegate type out of COM type export and registration, so only
	/// managed code sees it. Every delegate in this namespace carries the attribute.
	/// </summary>
	[ComVisible(false)]
	public delegate void _DLiveXEvents_CFDiskFullEventHandler();

	[ComVisible(false)]
	public delegate void _DLiveXEvents_CamRecordStatusChangeEventHandler(short CamIndex, short Value, int Reserve1, int Reserve2);

	[ComVisible(false)]
	public delegate void _DLiveXEvents_CompressDataCallbackEventHandler(int DataType, int pInfo1, int pInfo2);

	[ComVisible(false)]
	public delegate void _DLiveXEvents_CountDownEventHandler(int time);

	[ComVisible(false)]
	public delegate void _DLiveXEvents_DataCallbackEventHandler(int DataType, int pInfo1, int pInfo2, int pInfo3);

	[ComVisible(false)]
	public delegate void _DLiveXEvents_IOMonitorActiveChangeEventHandler(short Value, int Reserve1, int Reserve2, int Reserve3);

	[ComVisible(false)]
	public delegate void _DLiveXEvents_InputPinActiveChangeEventHandler(short Module, short Pin, short Value, int Reserve);

	[ComVisible(false)]
	public delegate void _DLiveXEvents_NetworkSettingChangeEventHandler();

	[ComVisible(false)]
	public delegate void _DLiveXEvents_OnAudioErrorEventHandler(short Type);

	[ComVisible(false)]
	public delegate void _DLiveXEvents_OnCameraNotReadyEventHandler();

	[ComVisible(false)]
	public delegate void _DLiveXEvents_OnChangeCamErrEventHandler();

	[ComVisible(false)]
	public delegate void _DLiveXEvents_OnChangeCamOKEventHandler();

	[ComVisible(false)]
	public delegate void _DLiveXEvents_OnCntConnectEventHandler();

	[ComVisible(false)]
	public delegate void _DLiveXEvents_OnConnectEventHandler();

	[ComVisible(false)]
	public delegate void _DLiveXEvents_OnDBClickEventHandler();

	[ComVisible(false)]
	public delegate void _DLiveXEvents_OnDisconnectEventHandler();

	/// <summary>
	/// The MarshalAs attributes repeat those on OnGetPicture in _DLiveXEvents. A StdPicture
	/// interface and two BSTR strings keep the same marshaling if the delegate is ever invoked
	/// across COM.
	/// </summary>
	[ComVisible(false)]
	public delegate void _DLiveXEvents_OnGetPictureEventHandler([MarshalAs(UnmanagedType.Interface)] StdPicture mPict, [MarshalAs(UnmanagedType.BStr)] string mTime, [MarshalAs(UnmanagedType.BStr)] string mDate);

	[ComVisible(false)]
	public delegate void _DLiveXEvents_OnGuestTimeOutEventHandler();

	/// <summary>
	/// The parameter order follows OnIOEvent exactly: two shorts, four strings, then two ints.
	/// Swapping two strings would still compile but would pass the wrong values.
	/// </summary>
	[ComVisible(false)]
	public delegate void _DLiveXEvents_OnIOEventEventHandler(short EventID, short ClientIndex, [MarshalAs(UnmanagedType.BStr)] string IP, [MarshalAs(UnmanagedType.BStr)] string IOName, [MarshalAs(UnmanagedType.BStr)] string Date, [MarshalAs(UnmanagedType.BStr)] string time, int ModuleNum, int IONum);

	[ComVisible(false)]
	public delegate void _DLiveXEvents_OnInvalidVersionEventHandler(int ClientVersion, int ServerVersion);

	[ComVisible(false)]
	public delegate void _DLiveXEvents_OnLButtonDownEventHandler();

	[ComVisible(false)]
	public delegate void _DLiveXEvents_OnLoginFailEventHandler();

	[ComVisible(false)]
	public delegate void _DLiveXEvents_OnLoginOKEventHandler();

	[ComVisible(false)]
	public delegate void _DLiveXEvents_OnMotionEventHandler();

	/// <summary>
	/// CamIndex is a short while time is an int, matching OnPTZTime at DispId 15. Widening CamIndex
	/// would break the one-to-one signature match.
	/// </summary>
	[ComVisible(false)]
	public delegate void _DLiveXEvents_OnPTZTimeEventHandler(short CamIndex, bool Status, int time);

	[ComVisible(false)]
	public delegate void _DLiveXEvents_OnPlayErrorEventHandler();

	[ComVisible(false)]
	public delegate void _DLiveXEvents_OnPlayEventHandler();

	[ComVisible(false)]
	public delegate void _DLiveXEvents_OnRButtonDownEventHandler();

	[ComVisible(false)]
	public delegate void _DLiveXEvents_OnReleasePTZEventHandler(short CamIndex);

	[ComVisible(false)]
	public delegate void _DLiveXEvents_OnSensorAlarmEventHandler(bool Alarm, [MarshalAs(UnmanagedType.BStr)] string PinName, [MarshalAs(UnmanagedType.BStr)] string Date, [MarshalAs(UnmanagedType.BStr)] string time, short Module, short PinNum);

	[ComVisible(false)]
	public delegate void _DLiveXEvents_OnServerCloseEventHandler();

	[ComVisible(false)]
	public delegate void _DLiveXEvents_OnStopErrorEventHandler();

	[ComVisible(false)]
	public delegate void _DLiveXEvents_OnSvrCamMotionEventHandler(int mCamIndex);

	[ComVisible(false)]
	public delegate void _DLiveXEvents_OnThreadExitEventHandler();

	[ComVisible(false)]
	public delegate void _DLiveXEvents_OnVideoLostEventHandler();

	[ComVisible(false)]
	public delegate void _DLiveXEvents_OutControlTimeEventHandler(bool State, int time);

	[ComVisible(false)]
	public delegate void _DLiveXEvents_OutputPinActiveChangeEventHandler(short Module, short Pin, short Value, int Reserve);

	/// <summary>
	/// The final Reserve is a short here, unlike the int Reserve on OutputPinActiveChange, because
	/// it mirrors the interface method at DispId 38.
	/// </summary>
	[ComVisible(false)]
	public delegate void _DLiveXEvents_OutputPinStatusChangeEventHandler(short Module, short PinIndex, short Value, short Reserve);

	[ComVisible(false)]
	public delegate void _DLiveXEvents_ScheduleActiveChangeEventHandler(short Value, int Reserve1, int Reserve2, int Reserve3);

	[ComVisible(false)]
	public delegate void _DLiveXEvents_SvrNotSupportEventHandler(int Type, int Version, int DeviceID);

	[ComVisible(false)]
	public delegate void _DLiveXEvents_SvrTypeEventHandler(int Type, int Version, int DeviceID, int Reserve);

	[ComVisible(false)]
	public delegate void _DLiveXEvents_TooManyUsersEventHandler(int MaxUser);

	/// <summary>
	/// This is the last delegate alphabetically, and it matches the parameterless UpdateHTMLTitle
	/// at DispId 31.
	/// </summary>
	[ComVisible(false)]
	public delegate void _DLiveXEvents_UpdateHTMLTitleEventHandler();
}
