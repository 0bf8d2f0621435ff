/*
 * Receives the _DLiveXEvents callbacks and hands each one to a .NET delegate stored in a public
 * field. Each of the 43 methods here pairs with exactly one field of a matching handler type. The
 * method checks that field and, when it is set, calls it with the same arguments in the same
 * order. It returns nothing and adds no logic of its own. Code that can reach the internal
 * constructor creates the helper, fills in the fields it wants to receive, and may use m_dwCookie
 * for its own bookkeeping, since the helper itself never reads it; until a field is assigned, the
 * matching callback is ignored.
 */
using System.Runtime.InteropServices;
namespace LIVEXLib {
    /// <summary>
    /// FHidden marks the type as hidden in the type library, so tools browsing that library do not
    /// list it; it does not change how .NET code uses the class.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _DLiveXEvents_SinkHelper : _DLiveXEvents {
        /// <summary>
        /// Each handler field may hold a single delegate or a combined multicast delegate; when
        /// combined, every target runs in invocation order, and an exception from one target skips
        /// the remaining targets and propagates out of the sink method.
        /// </summary>
        public _DLiveXEvents_OnChangeCamErrEventHandler m_OnChangeCamErrDelegate;
        public _DLiveXEvents_OnConnectEventHandler m_OnConnectDelegate;
        public _DLiveXEvents_OnDisconnectEventHandler m_OnDisconnectDelegate;
        public _DLiveXEvents_OnLButtonDownEventHandler m_OnLButtonDownDelegate;
        public _DLiveXEvents_OnLoginOKEventHandler m_OnLoginOKDelegate;
        public _DLiveXEvents_OnPlayEventHandler m_OnPlayDelegate;
        public _DLiveXEvents_OnPlayErrorEventHandler m_OnPlayErrorDelegate;
        public _DLiveXEvents_OnStopErrorEventHandler m_OnStopErrorDelegate;
        public _DLiveXEvents_OnThreadExitEventHandler m_OnThreadExitDelegate;
        public _DLiveXEvents_OnRButtonDownEventHandler m_OnRButtonDownDelegate;
        public _DLiveXEvents_OnVideoLostEventHandler m_OnVideoLostDelegate;
        public _DLiveXEvents_OnCameraNotReadyEventHandler m_OnCameraNotReadyDelegate;
        public _DLiveXEvents_OnDBClickEventHandler m_OnDBClickDelegate;
        public _DLiveXEvents_OutControlTimeEventHandler m_OutControlTimeDelegate;
        public _DLiveXEvents_OnPTZTimeEventHandler m_OnPTZTimeDelegate;
        public _DLiveXEvents_OnSensorAlarmEventHandler m_OnSensorAlarmDelegate;
        public _DLiveXEvents_OnReleasePTZEventHandler m_OnReleasePTZDelegate;
        public _DLiveXEvents_OnAudioErrorEventHandler m_OnAudioErrorDelegate;
        public _DLiveXEvents_OnCntConnectEventHandler m_OnCntConnectDelegate;
        public _DLiveXEvents_OnServerCloseEventHandler m_OnServerCloseDelegate;
        public _DLiveXEvents_OnLoginFailEventHandler m_OnLoginFailDelegate;
        public _DLiveXEvents_OnChangeCamOKEventHandler m_OnChangeCamOKDelegate;
        public _DLiveXEvents_OnMotionEventHandler m_OnMotionDelegate;
        public _DLiveXEvents_OnGetPictureEventHandler m_OnGetPictureDelegate;
        public _DLiveXEvents_OnSvrCamMotionEventHandler m_OnSvrCamMotionDelegate;
        public _DLiveXEvents_OnIOEventEventHandler m_OnIOEventDelegate;
        public _DLiveXEvents_CountDownEventHandler m_CountDownDelegate;
        public _DLiveXEvents_TooManyUsersEventHandler m_TooManyUsersDelegate;
        public _DLiveXEvents_OnGuestTimeOutEventHandler m_OnGuestTimeOutDelegate;
        public _DLiveXEvents_OnInvalidVersionEventHandler m_OnInvalidVersionDelegate;
        public _DLiveXEvents_UpdateHTMLTitleEventHandler m_UpdateHTMLTitleDelegate;
        public _DLiveXEvents_DataCallbackEventHandler m_DataCallbackDelegate;
        public _DLiveXEvents_NetworkSettingChangeEventHandler m_NetworkSettingChangeDelegate;
        public _DLiveXEvents_CFDiskFullEventHandler m_CFDiskFullDelegate;
        public _DLiveXEvents_CompressDataCallbackEventHandler m_CompressDataCallbackDelegate;
        public _DLiveXEvents_SvrTypeEventHandler m_SvrTypeDelegate;
        public _DLiveXEvents_SvrNotSupportEventHandler m_SvrNotSupportDelegate;
        public _DLiveXEvents_OutputPinStatusChangeEventHandler m_OutputPinStatusChangeDelegate;
        public _DLiveXEvents_InputPinActiveChangeEventHandler m_InputPinActiveChangeDelegate;
        public _DLiveXEvents_OutputPinActiveChangeEventHandler m_OutputPinActiveChangeDelegate;
        public _DLiveXEvents_CamRecordStatusChangeEventHandler m_CamRecordStatusChangeDelegate;
        public _DLiveXEvents_IOMonitorActiveChangeEventHandler m_IOMonitorActiveChangeDelegate;
        public _DLiveXEvents_ScheduleActiveChangeEventHandler m_ScheduleActiveChangeDelegate;
        /// <summary>
        /// Set to 0 by the constructor and not read or written by any method of this class; it is
        /// public so the code that registers the sink can keep its value together with the sink.
        /// </summary>
        public int m_dwCookie;
        /// <summary>
        /// For the parameterless events the null check is the only guard, so with no handler the
        /// callback returns straight away and the event source receives no sign that it was
        /// ignored.
        /// </summary>
        public void OnChangeCamErr() {
            if (m_OnChangeCamErrDelegate != null) m_OnChangeCamErrDelegate();
        }

        public void OnConnect() {
            if (m_OnConnectDelegate != null) m_OnConnectDelegate();
        }

        public void OnDisconnect() {
            if (m_OnDisconnectDelegate != null) m_OnDisconnectDelegate();
        }

        public void OnLButtonDown() {
            if (m_OnLButtonDownDelegate != null) m_OnLButtonDownDelegate();
        }

        public void OnLoginOK() {
            if (m_OnLoginOKDelegate != null) m_OnLoginOKDelegate();
        }

        public void OnPlay() {
            if (m_OnPlayDelegate != null) m_OnPlayDelegate();
        }

        public void OnPlayError() {
            if (m_OnPlayErrorDelegate != null) m_OnPlayErrorDelegate();
        }

        public void OnStopError() {
            if (m_OnStopErrorDelegate != null) m_OnStopErrorDelegate();
        }

        public void OnThreadExit() {
            if (m_OnThreadExitDelegate != null) m_OnThreadExitDelegate();
        }

        public void OnRButtonDown() {
            if (m_OnRButtonDownDelegate != null) m_OnRButtonDownDelegate();
        }

        public void OnVideoLost() {
            if (m_OnVideoLostDelegate != null) m_OnVideoLostDelegate();
        }

        public void OnCameraNotReady() {
            if (m_OnCameraNotReadyDelegate != null) m_OnCameraNotReadyDelegate();
        }

        public void OnDBClick() {
            if (m_OnDBClickDelegate != null) m_OnDBClickDelegate();
        }

        /// <summary>
        /// From here the methods carry arguments, and each argument is passed on unchanged in its
        /// declared position, so a handler's signature must match this parameter list exactly; for
        /// example OutControlTime(true, 5) reaches the delegate as (true, 5).
        /// </summary>
        public void OutControlTime(bool arg1, int arg2) {
            if (m_OutControlTimeDelegate != null) m_OutControlTimeDelegate(arg1, arg2);
        }

        public void OnPTZTime(short arg1, bool arg2, int arg3) {
            if (m_OnPTZTimeDelegate != null) m_OnPTZTimeDelegate(arg1, arg2, arg3);
        }

        /// <summary>
        /// The three string arguments are handed over as received, so any of them may be null and
        /// handlers must allow for that; nothing here trims or validates them.
        /// </summary>
        public void OnSensorAlarm(bool arg1, string arg2, string arg3, string arg4, short arg5, short arg6) {
            if (m_OnSensorAlarmDelegate != null) m_OnSensorAlarmDelegate(arg1, arg2, arg3, arg4, arg5, arg6);
        }

        public void OnReleasePTZ(short arg1) {
            if (m_OnReleasePTZDelegate != null) m_OnReleasePTZDelegate(arg1);
        }

        public void OnAudioError(short arg1) {
            if (m_OnAudioErrorDelegate != null) m_OnAudioErrorDelegate(arg1);
        }

        public void OnCntConnect() {
            if (m_OnCntConnectDelegate != null) m_OnCntConnectDelegate();
        }

        public void OnServerClose() {
            if (m_OnServerCloseDelegate != null) m_OnServerCloseDelegate();
        }

        public void OnLoginFail() {
            if (m_OnLoginFailDelegate != null) m_OnLoginFailDelegate();
        }

        public void OnChangeCamOK() {
            if (m_OnChangeCamOKDelegate != null) m_OnChangeCamOKDelegate();
        }

        public void OnMotion() {
            if (m_OnMotionDelegate != null) m_OnMotionDelegate();
        }

        /// <summary>
        /// The stdole.StdPicture argument is forwarded as the same reference the helper received,
        /// and the two strings follow it unchanged; any handling of the picture's lifetime is left
        /// to the handler.
        /// </summary>
        public void OnGetPicture(stdole.StdPicture arg1, string arg2, string arg3) {
            if (m_OnGetPictureDelegate != null) m_OnGetPictureDelegate(arg1, arg2, arg3);
        }

        public void OnSvrCamMotion(int arg1) {
            if (m_OnSvrCamMotionDelegate != null) m_OnSvrCamMotionDelegate(arg1);
        }

        /// <summary>
        /// Eight arguments of mixed short, string and int types; swapping two arguments of the same
        /// type, such as arg3 and arg4, would still compile, so argument order is kept only by
        /// writing them in sequence here.
        /// </summary>
        public void OnIOEvent(short arg1, short arg2, string arg3, string arg4, string arg5, string arg6, int arg7, int arg8) {
            if (m_OnIOEventDelegate != null) m_OnIOEventDelegate(arg1, arg2, arg3, arg4, arg5, arg6, arg7, arg8);
        }

        public void CountDown(int arg1) {
            if (m_CountDownDelegate != null) m_CountDownDelegate(arg1);
        }

        public void TooManyUsers(int arg1) {
            if (m_TooManyUsersDelegate != null) m_TooManyUsersDelegate(arg1);
        }

        public void OnGuestTimeOut() {
            if (m_OnGuestTimeOutDelegate != null) m_OnGuestTimeOutDelegate();
        }

        public void OnInvalidVersion(int arg1, int arg2) {
            if (m_OnInvalidVersionDelegate != null) m_OnInvalidVersionDelegate(arg1, arg2);
        }

        public void UpdateHTMLTitle() {
            if (m_UpdateHTMLTitleDelegate != null) m_UpdateHTMLTitleDelegate();
        }

        /// <summary>
        /// Integer-only callbacks like this one pass raw int values straight through; this class
        /// applies no range checks, so negative or zero values reach the handler exactly as sent.
        /// </summary>
        public void DataCallback(int arg1, int arg2, int arg3, int arg4) {
            if (m_DataCallbackDelegate != null) m_DataCallbackDelegate(arg1, arg2, arg3, arg4);
        }

        public void NetworkSettingChange() {
            if (m_NetworkSettingChangeDelegate != null) m_NetworkSettingChangeDelegate();
        }

        public void CFDiskFull() {
            if (m_CFDiskFullDelegate != null) m_CFDiskFullDelegate();
        }

        public void CompressDataCallback(int arg1, int arg2, int arg3) {
            if (m_CompressDataCallbackDelegate != null) m_CompressDataCallbackDelegate(arg1, arg2, arg3);
        }

        public void SvrType(int arg1, int arg2, int arg3, int arg4) {
            if (m_SvrTypeDelegate != null) m_SvrTypeDelegate(arg1, arg2, arg3, arg4);
        }

        public void SvrNotSupport(int arg1, int arg2, int arg3) {
            if (m_SvrNotSupportDelegate != null) m_SvrNotSupportDelegate(arg1, arg2, arg3);
        }

        /// <summary>
        /// The pin, record, monitor and schedule callbacks below mix short and int parameters, and
        /// their delegate types must use the same widths, because a short handler parameter cannot
        /// accept an int argument without a cast.
        /// </summary>
        public void OutputPinStatusChange(short arg1, short arg2, short arg3, short arg4) {
            if (m_OutputPinStatusChangeDelegate != null) m_OutputPinStatusChangeDelegate(arg1, arg2, arg3, arg4);
        }

        public void InputPinActiveChange(short arg1, short arg2, short arg3, int arg4) {
            if (m_InputPinActiveChangeDelegate != null) m_InputPinActiveChangeDelegate(arg1, arg2, arg3, arg4);
        }

        public void OutputPinActiveChange(short arg1, short arg2, short arg3, int arg4) {
            if (m_OutputPinActiveChangeDelegate != null) m_OutputPinActiveChangeDelegate(arg1, arg2, arg3, arg4);
        }

        public void CamRecordStatusChange(short arg1, short arg2, int arg3, int arg4) {
            if (m_CamRecordStatusChangeDelegate != null) m_CamRecordStatusChangeDelegate(arg1, arg2, arg3, arg4);
        }

        public void IOMonitorActiveChange(short arg1, int arg2, int arg3, int arg4) {
            if (m_IOMonitorActiveChangeDelegate != null) m_IOMonitorActiveChangeDelegate(arg1, arg2, arg3, arg4);
        }

        /// <summary>
        /// This is the last of the forwarding methods; like the others it returns void, so a
        /// handler cannot send a result back to the event source through this path.
        /// </summary>
        public void ScheduleActiveChange(short arg1, int arg2, int arg3, int arg4) {
            if (m_ScheduleActiveChangeDelegate != null) m_ScheduleActiveChangeDelegate(arg1, arg2, arg3, arg4);
        }

        /// <summary>
        /// Because the constructor is internal, only code with access to this assembly's internals
        /// can build a sink, and the new object starts with every handler field empty.
        /// </summary>
        internal _DLiveXEvents_SinkHelper() {
            // Zeroing the cookie and nulling each field repeats the CLR defaults for fields, so a
            // freshly built sink forwards nothing until a field is assigned.
            m_dwCookie = 0;
            m_OnChangeCamErrDelegate = null;
            m_OnConnectDelegate = null;
            m_OnDisconnectDelegate = null;
            m_OnLButtonDownDelegate = null;
            m_OnLoginOKDelegate = null;
            m_OnPlayDelegate = null;
            m_OnPlayErrorDelegate = null;
            m_OnStopErrorDelegate = null;
            m_OnThreadExitDelegate = null;
            m_OnRButtonDownDelegate = null;
            m_OnVideoLostDelegate = null;
            m_OnCameraNotReadyDelegate = null;
            m_OnDBClickDelegate = null;
            m_OutControlTimeDelegate = null;
            m_OnPTZTimeDelegate = null;
            m_OnSensorAlarmDelegate = null;
            m_OnReleasePTZDelegate = null;
            m_OnAudioErrorDelegate = null;
            m_OnCntConnectDelegate = null;
            m_OnServerCloseDelegate = null;
            m_OnLoginFailDelegate = null;
            m_OnChangeCamOKDelegate = null;
            m_OnMotionDelegate = null;
            m_OnGetPictureDelegate = null;
            m_OnSvrCamMotionDelegate = null;
            m_OnIOEventDelegate = null;
            m_CountDownDelegate = null;
            m_TooManyUsersDelegate = null;
            m_OnGuestTimeOutDelegate = null;
            m_OnInvalidVersionDelegate = null;
            m_UpdateHTMLTitleDelegate = null;
            m_DataCallbackDelegate = null;
            m_NetworkSettingChangeDelegate = null;
            m_CFDiskFullDelegate = null;
            m_CompressDataCallbackDelegate = null;
            m_SvrTypeDelegate = null;
            m_SvrNotSupportDelegate = null;
            m_OutputPinStatusChangeDelegate = null;
            m_InputPinActiveChangeDelegate = null;
            m_OutputPinActiveChangeDelegate = null;
            m_CamRecordStatusChangeDelegate = null;
            m_IOMonitorActiveChangeDelegate = null;
            m_ScheduleActiveChangeDelegate = null;
        }

    }
}
