/*
 * Declares a dispatch-only COM interface of 43 callback methods with DispIds 1 to 43 and no
 * managed bodies. Calls reach an implementer through IDispatch::Invoke, which selects the method
 * by DispId, not by name or position. Renaming or reordering members therefore leaves dispatch
 * intact, but changing a DispId, a parameter count or a parameter type breaks the match with the
 * type library the GUID identifies. The interface keeps no state and requires no call order.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using stdole;
namespace LIVEXLib
{
	/// <summary>
	/// The GUID must equal the interface identifier in the registered type library, or COM will not
	/// match a sink to it. TypeLibType(4096) is the FDispatchable flag, and InterfaceIsIDispatch
	/// exposes only IDispatch, so every member is reached by DispId.
	/// </summary>
	[TypeLibType(4096)]
	[Guid("4B3462DB-30C0-43AB-AA6C-9EF1412ABCC5")]
	[ComImport]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	public interface _DLiveXEvents
	{
		/// <summary>
		/// PreserveSig keeps the signature exactly as written, so no HRESULT is turned into an
		/// exception. InternalCall marks the method as having no managed body, and the runtime's
		/// interop layer supplies the call. Every member in this interface carries the same pair.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(1)]
		void OnChangeCamErr();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(2)]
		void OnConnect();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(3)]
		void OnDisconnect();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(4)]
		void OnLButtonDown();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(5)]
		void OnLoginOK();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(6)]
		void OnPlay();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(7)]
		void OnPlayError();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(8)]
		void OnStopError();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(9)]
		void OnThreadExit();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(10)]
		void OnRButtonDown();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(11)]
		void OnVideoLost();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(12)]
		void OnCameraNotReady();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(13)]
		void OnDBClick();

		/// <summary>
		/// Under COM interop, bool parameters marshal by default as VARIANT_BOOL. That default
		/// applies here and to the other bool parameters.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(14)]
		void OutControlTime(bool State, int time);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(15)]
		void OnPTZTime(short CamIndex, bool Status, int time);

		/// <summary>
		/// BStr marshaling turns each COM BSTR into a managed string. Date and time arrive as text,
		/// not as DateTime values, so any parsing is the receiver's job.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(16)]
		void OnSensorAlarm(bool Alarm, [MarshalAs(UnmanagedType.BStr)] string PinName, [MarshalAs(UnmanagedType.BStr)] string Date, [MarshalAs(UnmanagedType.BStr)] string time, short Module, short PinNum);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(17)]
		void OnReleasePTZ(short CamIndex);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(18)]
		void OnAudioError(short Type);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(19)]
		void OnCntConnect();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(20)]
		void OnServerClose();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(21)]
		void OnLoginFail();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(22)]
		void OnChangeCamOK();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(23)]
		void OnMotion();

		/// <summary>
		/// The picture arrives as the stdole StdPicture COM interface, and the two text arguments
		/// follow it. The parameter order must match the type library exactly, because IDispatch
		/// passes arguments by position.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(24)]
		void OnGetPicture([MarshalAs(UnmanagedType.Interface)] StdPicture mPict, [MarshalAs(UnmanagedType.BStr)] string mTime, [MarshalAs(UnmanagedType.BStr)] string mDate);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(25)]
		void OnSvrCamMotion(int mCamIndex);

		/// <summary>
		/// The eight arguments mix shorts, BSTR strings and ints. Each one must keep its declared
		/// width, since a short marshaled as an int here would no longer match the dispatch
		/// signature.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(26)]
		void OnIOEvent(short EventID, short ClientIndex, [MarshalAs(UnmanagedType.BStr)] string IP, [MarshalAs(UnmanagedType.BStr)] string IOName, [MarshalAs(UnmanagedType.BStr)] string Date, [MarshalAs(UnmanagedType.BStr)] string time, int ModuleNum, int IONum);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(27)]
		void CountDown(int time);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(28)]
		void TooManyUsers(int MaxUser);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(29)]
		void OnGuestTimeOut();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(30)]
		void OnInvalidVersion(int ClientVersion, int ServerVersion);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(31)]
		void UpdateHTMLTitle();

		/// <summary>
		/// The three info arguments are declared as 32-bit ints and are passed through unchanged.
		/// This interface gives no meaning to DataType or to any of the info values.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(32)]
		void DataCallback(int DataType, int pInfo1, int pInfo2, int pInfo3);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(33)]
		void NetworkSettingChange();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(34)]
		void CFDiskFull();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(35)]
		void CompressDataCallback(int DataType, int pInfo1, int pInfo2);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(36)]
		void SvrType(int Type, int Version, int DeviceID, int Reserve);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(37)]
		void SvrNotSupport(int Type, int Version, int DeviceID);

		/// <summary>
		/// Unlike the pin events at DispIds 39 and 40, this method's last argument is a short
		/// rather than an int. The declared width has to match the type library.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(38)]
		void OutputPinStatusChange(short Module, short PinIndex, short Value, short Reserve);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(39)]
		void InputPinActiveChange(short Module, short Pin, short Value, int Reserve);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(40)]
		void OutputPinActiveChange(short Module, short Pin, short Value, int Reserve);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(41)]
		void CamRecordStatusChange(short CamIndex, short Value, int Reserve1, int Reserve2);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(42)]
		void IOMonitorActiveChange(short Value, int Reserve1, int Reserve2, int Reserve3);

		/// <summary>
		/// DispId 43 is the highest in the interface, and DispIds run without gaps from 1.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(43)]
		void ScheduleActiveChange(short Value, int Reserve1, int Reserve2, int Reserve3);
	}
}
