/*
 * Turns notifications from the LIVEXLib._DLiveXEvents COM event interface into .NET-style events
 * raised on an AxLiveX host. AxLiveXEventMulticaster implements that interface. For each callback
 * it packs the parameters into a new object of the matching _DLiveXEvents_*Event class, or a new
 * System.EventArgs when the callback has no parameters, then calls the parent's RaiseOn... method
 * with the parent as sender. Each delegate gives the handler signature for one of those argument
 * classes. The argument classes only hold values: each constructor copies every parameter into a
 * public field of the same name and checks nothing, so nulls, empty strings and any numbers reach
 * handlers exactly as received.
 */
namespace AxLIVEXLib
{
    using System;
    using System.Runtime.InteropServices;
    using System.Security.Permissions;
    using System.Windows.Forms;
    using System.Windows.Forms.Design;


    /// <summary>
    /// Handlers of this type receive the AxLiveX parent as sender, not the multicaster, because
    /// every forwarding method below passes parent in that position.
    /// </summary>
    public delegate void _DLiveXEvents_OutControlTimeEventHandler(object sender, _DLiveXEvents_OutControlTimeEvent e);

    /// <summary>
    /// Derives directly from object rather than System.EventArgs, like every argument class in this
    /// file, so handlers read its data only through the public fields.
    /// </summary>
    public class _DLiveXEvents_OutControlTimeEvent
    {

        /// <summary>
        /// Public and writable, so a handler can change the value seen by any handler that runs
        /// after it on the same instance.
        /// </summary>
        public bool state;

        public int time;

        /// <summary>
        /// Copies both arguments in parameter order with no range check, so a negative or zero time
        /// is stored as given.
        /// </summary>
        public _DLiveXEvents_OutControlTimeEvent(bool state, int time)
        {
            this.state = state;
            this.time = time;
        }
    }

    public delegate void _DLiveXEvents_OnPTZTimeEventHandler(object sender, _DLiveXEvents_OnPTZTimeEvent e);

    /// <summary>
    /// Built only by OnPTZTime in the multicaster below, which passes its three parameters straight
    /// through in this order.
    /// </summary>
    public class _DLiveXEvents_OnPTZTimeEvent
    {

        /// <summary>
        /// Kept as a short because the COM callback delivers a short, so the stored value lies
        /// between -32768 and 32767.
        /// </summary>
        public short camIndex;


        public bool status;


        public int time;

        /// <summary>
        /// Assigns each parameter to its field of the same name; nothing is derived or defaulted.
        /// </summary>
        public _DLiveXEvents_OnPTZTimeEvent(short camIndex, bool status, int time)
        {
            this.camIndex = camIndex;
            this.status = status;
            this.time = time;
        }
    }


    public delegate void _DLiveXEvents_OnSensorAlarmEventHandler(object sender, _DLiveXEvents_OnSensorAlarmEvent e);

    /// <summary>
    /// Built by OnSensorAlarm; date and time arrive and are stored as unparsed strings, so a
    /// handler that needs a DateTime must parse them itself and cope with null or empty text.
    /// </summary>
    public class _DLiveXEvents_OnSensorAlarmEvent
    {

        public bool alarm;

        public string pinName;

        public string date;

        public string time;

        public short module;

        public short pinNum;

        /// <summary>
        /// Two pairs of parameters share a type (date and time, module and pinNum), so swapping
        /// them at a call site would still compile; OnSensorAlarm passes them in declaration order
        /// and must keep doing so.
        /// </summary>
        public _DLiveXEvents_OnSensorAlarmEvent(bool alarm, string pinName, string date, string time, short module, short pinNum)
        {
            this.alarm = alarm;
            this.pinName = pinName;
            this.date = date;
            this.time = time;
            this.module = module;
            this.pinNum = pinNum;
        }
    }


    public delegate void _DLiveXEvents_OnReleasePTZEventHandler(object sender, _DLiveXEvents_OnReleasePTZEvent e);

    /// <summary>
    /// Carries only the camera index given to OnReleasePTZ.
    /// </summary>
    public class _DLiveXEvents_OnReleasePTZEvent
    {

        public short camIndex;

        public _DLiveXEvents_OnReleasePTZEvent(short camIndex)
        {
            this.camIndex = camIndex;
        }
    }


    public delegate void _DLiveXEvents_OnAudioErrorEventHandler(object sender, _DLiveXEvents_OnAudioErrorEvent e);

    /// <summary>
    /// Carries the single short passed to OnAudioError; the class attaches no meaning to particular
    /// values of type.
    /// </summary>
    public class _DLiveXEvents_OnAudioErrorEvent
    {

        public short type;

        public _DLiveXEvents_OnAudioErrorEvent(short type)
        {
            this.type = type;
        }
    }


    public delegate void _DLiveXEvents_OnGetPictureEventHandler(object sender, _DLiveXEvents_OnGetPictureEvent e);

    /// <summary>
    /// Built by OnGetPicture from one picture and two strings.
    /// </summary>
    public class _DLiveXEvents_OnGetPictureEvent
    {

        /// <summary>
        /// Holds the same stdole.StdPicture reference the COM callback passed in, since assigning a
        /// reference type does not copy the object, so this picture is shared with anything else
        /// that references it.
        /// </summary>
        public stdole.StdPicture mPict;
        public string mTime;
        public string mDate;
        public _DLiveXEvents_OnGetPictureEvent(stdole.StdPicture mPict, string mTime, string mDate)
        {
            this.mPict = mPict;
            this.mTime = mTime;
            this.mDate = mDate;
        }
    }

    public delegate void _DLiveXEvents_OnSvrCamMotionEventHandler(object sender, _DLiveXEvents_OnSvrCamMotionEvent e);

    /// <summary>
    /// Unlike the short camera indexes elsewhere, this index is an int because OnSvrCamMotion
    /// receives an int.
    /// </summary>
    public class _DLiveXEvents_OnSvrCamMotionEvent
    {

        public int mCamIndex;

        public _DLiveXEvents_OnSvrCamMotionEvent(int mCamIndex)
        {
            this.mCamIndex = mCamIndex;
        }
    }


    public delegate void _DLiveXEvents_OnIOEventEventHandler(object sender, _DLiveXEvents_OnIOEventEvent e);

    /// <summary>
    /// The widest argument class here, built by OnIOEvent from eight values.
    /// </summary>
    public class _DLiveXEvents_OnIOEventEvent
    {

        public short eventID;

        public short clientIndex;

        public string iP;

        public string iOName;

        public string date;

        public string time;

        public int moduleNum;

        public int iONum;

        /// <summary>
        /// Positional arguments are checked only by type, so the four strings and the two short/int
        /// pairs could be mixed up silently; OnIOEvent passes all eight in declaration order.
        /// </summary>
        public _DLiveXEvents_OnIOEventEvent(short eventID, short clientIndex, string iP, string iOName, string date, string time, int moduleNum, int iONum)
        {
            this.eventID = eventID;
            this.clientIndex = clientIndex;
            this.iP = iP;
            this.iOName = iOName;
            this.date = date;
            this.time = time;
            this.moduleNum = moduleNum;
            this.iONum = iONum;
        }
    }


    public delegate void _DLiveXEvents_CountDownEventHandler(object sender, _DLiveXEvents_CountDownEvent e);

    /// <summary>
    /// Wraps the single int from CountDown; the value is stored without bounds, so zero or negative
    /// counts reach handlers unchanged.
    /// </summary>
    public class _DLiveXEvents_CountDownEvent
    {

        public int time;

        public _DLiveXEvents_CountDownEvent(int time)
        {
            this.time = time;
        }
    }


    public delegate void _DLiveXEvents_TooManyUsersEventHandler(object sender, _DLiveXEvents_TooManyUsersEvent e);

    public class _DLiveXEvents_TooManyUsersEvent
    {

        public int maxUser;

        public _DLiveXEvents_TooManyUsersEvent(int maxUser)
        {
            this.maxUser = maxUser;
        }
    }


    public delegate void _DLiveXEvents_OnInvalidVersionEventHandler(object sender, _DLiveXEvents_OnInvalidVersionEvent e);

    /// <summary>
    /// Keeps both version numbers from OnInvalidVersion side by side so a handler can compare them;
    /// this class does no comparison itself.
    /// </summary>
    public class _DLiveXEvents_OnInvalidVersionEvent
    {

        public int clientVersion;

        public int serverVersion;

        public _DLiveXEvents_OnInvalidVersionEvent(int clientVersion, int serverVersion)
        {
            this.clientVersion = clientVersion;
            this.serverVersion = serverVersion;
        }
    }


    public delegate void _DLiveXEvents_DataCallbackEventHandler(object sender, _DLiveXEvents_DataCallbackEvent e);

    /// <summary>
    /// Built by DataCallback; the three pInfo values are plain ints that this class never reads
    /// against dataType, so any meaning they have for a given dataType is left to the handler.
    /// </summary>
    public class _DLiveXEvents_DataCallbackEvent
    {

        public int dataType;

        public int pInfo1;

        public int pInfo2;

        public int pInfo3;

        public _DLiveXEvents_DataCallbackEvent(int dataType, int pInfo1, int pInfo2, int pInfo3)
        {
            this.dataType = dataType;
            this.pInfo1 = pInfo1;
            this.pInfo2 = pInfo2;
            this.pInfo3 = pInfo3;
        }
    }


    public delegate void _DLiveXEvents_CompressDataCallbackEventHandler(object sender, _DLiveXEvents_CompressDataCallbackEvent e);

    /// <summary>
    /// Same layout as the DataCallback argument class minus the third pInfo field; the two are
    /// separate types, so their handlers cannot be swapped.
    /// </summary>
    public class _DLiveXEvents_CompressDataCallbackEvent
    {

        public int dataType;

        public int pInfo1;

        public int pInfo2;

        public _DLiveXEvents_CompressDataCallbackEvent(int dataType, int pInfo1, int pInfo2)
        {
            this.dataType = dataType;
            this.pInfo1 = pInfo1;
            this.pInfo2 = pInfo2;
        }
    }



    public delegate void _DLiveXEvents_SvrTypeEventHandler(object sender, _DLiveXEvents_SvrTypeEvent e);

    /// <summary>
    /// Built by SvrType; reserve is stored like the other three fields and passed through
    /// untouched.
    /// </summary>
    public class _DLiveXEvents_SvrTypeEvent
    {

        public int type;

        public int version;

        public int deviceID;

        public int reserve;

        public _DLiveXEvents_SvrTypeEvent(int type, int version, int deviceID, int reserve)
        {
            this.type = type;
            this.version = version;
            this.deviceID = deviceID;
            this.reserve = reserve;
        }
    }


    public delegate void _DLiveXEvents_SvrNotSupportEventHandler(object sender, _DLiveXEvents_SvrNotSupportEvent e);

    /// <summary>
    /// Holds the first three of the four values SvrTypeEvent holds, in the same order.
    /// </summary>
    public class _DLiveXEvents_SvrNotSupportEvent
    {

        public int type;

        public int version;

        public int deviceID;

        public _DLiveXEvents_SvrNotSupportEvent(int type, int version, int deviceID)
        {
            this.type = type;
            this.version = version;
            this.deviceID = deviceID;
        }
    }


    public delegate void _DLiveXEvents_OutputPinStatusChangeEventHandler(object sender, _DLiveXEvents_OutputPinStatusChangeEvent e);

    /// <summary>
    /// Every field here is a short, including reserve, whereas the pin-active and record-status
    /// classes keep their reserve values as int.
    /// </summary>
    public class _DLiveXEvents_OutputPinStatusChangeEvent
    {

        public short module;

        public short pinIndex;

        public short value;

        public short reserve;

        public _DLiveXEvents_OutputPinStatusChangeEvent(short module, short pinIndex, short value, short reserve)
        {
            this.module = module;
            this.pinIndex = pinIndex;
            this.value = value;
            this.reserve = reserve;
        }
    }


    public delegate void _DLiveXEvents_InputPinActiveChangeEventHandler(object sender, _DLiveXEvents_InputPinActiveChangeEvent e);

    /// <summary>
    /// Has the same field layout as the output-pin active-change class below, but the two are
    /// distinct types, so a handler written for one cannot be attached to the other's event.
    /// </summary>
    public class _DLiveXEvents_InputPinActiveChangeEvent
    {

        public short module;

        public short pin;

        public short value;

        public int reserve;

        public _DLiveXEvents_InputPinActiveChangeEvent(short module, short pin, short value, int reserve)
        {
            this.module = module;
            this.pin = pin;
            this.value = value;
            this.reserve = reserve;
        }
    }


    public delegate void _DLiveXEvents_OutputPinActiveChangeEventHandler(object sender, _DLiveXEvents_OutputPinActiveChangeEvent e);

    public class _DLiveXEvents_OutputPinActiveChangeEvent
    {

        public short module;

        public short pin;

        public short value;

        public int reserve;

        public _DLiveXEvents_OutputPinActiveChangeEvent(short module, short pin, short value, int reserve)
        {
            this.module = module;
            this.pin = pin;
            this.value = value;
            this.reserve = reserve;
        }
    }


    public delegate void _DLiveXEvents_CamRecordStatusChangeEventHandler(object sender, _DLiveXEvents_CamRecordStatusChangeEvent e);

    /// <summary>
    /// Built by CamRecordStatusChange; both reserve values are stored unchanged.
    /// </summary>
    public class _DLiveXEvents_CamRecordStatusChangeEvent
    {

        public short camIndex;

        public short value;

        public int reserve1;

        public int reserve2;

        public _DLiveXEvents_CamRecordStatusChangeEvent(short camIndex, short value, int reserve1, int reserve2)
        {
            this.camIndex = camIndex;
            this.value = value;
            this.reserve1 = reserve1;
            this.reserve2 = reserve2;
        }
    }


    public delegate void _DLiveXEvents_IOMonitorActiveChangeEventHandler(object sender, _DLiveXEvents_IOMonitorActiveChangeEvent e);

    /// <summary>
    /// This class and the schedule active-change class below share one layout of a short value and
    /// three int reserves, yet stay separate types for separate events.
    /// </summary>
    public class _DLiveXEvents_IOMonitorActiveChangeEvent
    {

        public short value;

        public int reserve1;

        public int reserve2;

        public int reserve3;

        public _DLiveXEvents_IOMonitorActiveChangeEvent(short value, int reserve1, int reserve2, int reserve3)
        {
            this.value = value;
            this.reserve1 = reserve1;
            this.reserve2 = reserve2;
            this.reserve3 = reserve3;
        }
    }


    public delegate void _DLiveXEvents_ScheduleActiveChangeEventHandler(object sender, _DLiveXEvents_ScheduleActiveChangeEvent e);

    public class _DLiveXEvents_ScheduleActiveChangeEvent
    {

        public short value;

        public int reserve1;

        public int reserve2;

        public int reserve3;

        public _DLiveXEvents_ScheduleActiveChangeEvent(short value, int reserve1, int reserve2, int reserve3)
        {
            this.value = value;
            this.reserve1 = reserve1;
            this.reserve2 = reserve2;
            this.reserve3 = reserve3;
        }
    }


    /// <summary>
    /// ClassInterfaceType.None stops COM interop from generating a class interface, so COM sees
    /// this object only through the _DLiveXEvents interface it implements.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public class AxLiveXEventMulticaster : LIVEXLib._DLiveXEvents
    {

        /// <summary>
        /// Set once by the constructor and never reassigned; every callback dereferences it, so
        /// constructing with null makes the first callback throw NullReferenceException.
        /// </summary>
        private AxLiveX parent;

        /// <summary>
        /// Only stores the parent; no event wiring happens here, so the caller must connect this
        /// sink to the COM object separately.
        /// </summary>
        public AxLiveXEventMulticaster(AxLiveX parent)
        {
            this.parent = parent;
        }

        /// <summary>
        /// Parameterless callbacks like this one create a new System.EventArgs on each call instead
        /// of reusing EventArgs.Empty, so handlers get a fresh instance each time.
        /// </summary>
        public virtual void OnChangeCamErr()
        {
            System.EventArgs e = new System.EventArgs();
            // Nothing in this class catches exceptions, so anything thrown by the parent's raise
            // method propagates out of the callback to its COM caller.
            parent.RaiseOnOnChangeCamErr(parent, e);
        }

        public virtual void OnConnect()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnOnConnect(parent, e);
        }

        public virtual void OnDisconnect()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnOnDisconnect(parent, e);
        }

        public virtual void OnLButtonDown()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnOnLButtonDown(parent, e);
        }

        public virtual void OnLoginOK()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnOnLoginOK(parent, e);
        }

        public virtual void OnPlay()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnOnPlay(parent, e);
        }

        public virtual void OnPlayError()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnOnPlayError(parent, e);
        }

        public virtual void OnStopError()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnOnStopError(parent, e);
        }

        public virtual void OnThreadExit()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnOnThreadExit(parent, e);
        }

        public virtual void OnRButtonDown()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnOnRButtonDown(parent, e);
        }

        public virtual void OnVideoLost()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnOnVideoLost(parent, e);
        }

        public virtual void OnCameraNotReady()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnOnCameraNotReady(parent, e);
        }

        public virtual void OnDBClick()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnOnDBClick(parent, e);
        }

        /// <summary>
        /// Callbacks with parameters all follow one pattern: build the matching argument object
        /// from the parameters in order, then pass it to the parent's raise method. For example,
        /// OutControlTime(true, 30) yields an object with state true and time 30, handed as e to
        /// RaiseOnOutControlTime.
        /// </summary>
        public virtual void OutControlTime(bool state, int time)
        {
            _DLiveXEvents_OutControlTimeEvent e = new _DLiveXEvents_OutControlTimeEvent(state, time);
            parent.RaiseOnOutControlTime(parent, e);
        }

        /// <summary>
        /// OnPTZTime(2, false, 15) produces an argument object whose camIndex is 2, status false
        /// and time 15.
        /// </summary>
        public virtual void OnPTZTime(short camIndex, bool status, int time)
        {
            _DLiveXEvents_OnPTZTimeEvent e = new _DLiveXEvents_OnPTZTimeEvent(camIndex, status, time);
            parent.RaiseOnOnPTZTime(parent, e);
        }

        /// <summary>
        /// OnSensorAlarm(true, "A", d, t, 1, 4) yields an object with alarm true, pinName "A", date
        /// d, time t, module 1 and pinNum 4, in that field order.
        /// </summary>
        public virtual void OnSensorAlarm(bool alarm, string pinName, string date, string time, short module, short pinNum)
        {
            _DLiveXEvents_OnSensorAlarmEvent e = new _DLiveXEvents_OnSensorAlarmEvent(alarm, pinName, date, time, module, pinNum);
            parent.RaiseOnOnSensorAlarm(parent, e);
        }

        public virtual void OnReleasePTZ(short camIndex)
        {
            _DLiveXEvents_OnReleasePTZEvent e = new _DLiveXEvents_OnReleasePTZEvent(camIndex);
            parent.RaiseOnOnReleasePTZ(parent, e);
        }

        public virtual void OnAudioError(short type)
        {
            _DLiveXEvents_OnAudioErrorEvent e = new _DLiveXEvents_OnAudioErrorEvent(type);
            parent.RaiseOnOnAudioError(parent, e);
        }

        public virtual void OnCntConnect()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnOnCntConnect(parent, e);
        }

        public virtual void OnServerClose()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnOnServerClose(parent, e);
        }

        public virtual void OnLoginFail()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnOnLoginFail(parent, e);
        }

        public virtual void OnChangeCamOK()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnOnChangeCamOK(parent, e);
        }

        public virtual void OnMotion()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnOnMotion(parent, e);
        }

        /// <summary>
        /// The picture reference and both strings are forwarded without inspection, so a null
        /// picture reaches handlers as null.
        /// </summary>
        public virtual void OnGetPicture(stdole.StdPicture mPict, string mTime, string mDate)
        {
            _DLiveXEvents_OnGetPictureEvent e = new _DLiveXEvents_OnGetPictureEvent(mPict, mTime, mDate);
            parent.RaiseOnOnGetPicture(parent, e);
        }

        public virtual void OnSvrCamMotion(int mCamIndex)
        {
            _DLiveXEvents_OnSvrCamMotionEvent e = new _DLiveXEvents_OnSvrCamMotionEvent(mCamIndex);
            parent.RaiseOnOnSvrCamMotion(parent, e);
        }

        /// <summary>
        /// All eight values go into the argument object in the same order they arrive, then to
        /// RaiseOnOnIOEvent.
        /// </summary>
        public virtual void OnIOEvent(short eventID, short clientIndex, string iP, string iOName, string date, string time, int moduleNum, int iONum)
        {
            _DLiveXEvents_OnIOEventEvent e = new _DLiveXEvents_OnIOEventEvent(eventID, clientIndex, iP, iOName, date, time, moduleNum, iONum);
            parent.RaiseOnOnIOEvent(parent, e);
        }

        /// <summary>
        /// Each call allocates a new argument object, so a handler that keeps a reference still
        /// holds the earlier time after later CountDown calls.
        /// </summary>
        public virtual void CountDown(int time)
        {
            _DLiveXEvents_CountDownEvent e = new _DLiveXEvents_CountDownEvent(time);
            parent.RaiseOnCountDown(parent, e);
        }

        public virtual void TooManyUsers(int maxUser)
        {
            _DLiveXEvents_TooManyUsersEvent e = new _DLiveXEvents_TooManyUsersEvent(maxUser);
            parent.RaiseOnTooManyUsers(parent, e);
        }

        public virtual void OnGuestTimeOut()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnOnGuestTimeOut(parent, e);
        }

        /// <summary>
        /// Both versions are forwarded as received; any mismatch check belongs to the parent or its
        /// handlers.
        /// </summary>
        public virtual void OnInvalidVersion(int clientVersion, int serverVersion)
        {
            _DLiveXEvents_OnInvalidVersionEvent e = new _DLiveXEvents_OnInvalidVersionEvent(clientVersion, serverVersion);
            parent.RaiseOnOnInvalidVersion(parent, e);
        }

        public virtual void UpdateHTMLTitle()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnUpdateHTMLTitle(parent, e);
        }

        /// <summary>
        /// The four ints pass through unchanged; this method does not branch on dataType.
        /// </summary>
        public virtual void DataCallback(int dataType, int pInfo1, int pInfo2, int pInfo3)
        {
            _DLiveXEvents_DataCallbackEvent e = new _DLiveXEvents_DataCallbackEvent(dataType, pInfo1, pInfo2, pInfo3);
            parent.RaiseOnDataCallback(parent, e);
        }

        public virtual void NetworkSettingChange()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnNetworkSettingChange(parent, e);
        }

        public virtual void CFDiskFull()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnCFDiskFull(parent, e);
        }

        /// <summary>
        /// Forwards three ints, one fewer than DataCallback, to a separate raise method and event
        /// type.
        /// </summary>
        public virtual void CompressDataCallback(int dataType, int pInfo1, int pInfo2)
        {
            _DLiveXEvents_CompressDataCallbackEvent e = new _DLiveXEvents_CompressDataCallbackEvent(dataType, pInfo1, pInfo2);
            parent.RaiseOnCompressDataCallback(parent, e);
        }

        /// <summary>
        /// Calls RaiseOnSvrTypeEvent, whose name ends in Event unlike the other raise methods, so
        /// renames on the parent side must keep this call in step.
        /// </summary>
        public virtual void SvrType(int type, int version, int deviceID, int reserve)
        {
            _DLiveXEvents_SvrTypeEvent e = new _DLiveXEvents_SvrTypeEvent(type, version, deviceID, reserve);
            parent.RaiseOnSvrTypeEvent(parent, e);
        }

        public virtual void SvrNotSupport(int type, int version, int deviceID)
        {
            _DLiveXEvents_SvrNotSupportEvent e = new _DLiveXEvents_SvrNotSupportEvent(type, version, deviceID);
            parent.RaiseOnSvrNotSupport(parent, e);
        }

        /// <summary>
        /// Every parameter is a short here, matching the fields of the argument class it builds.
        /// </summary>
        public virtual void OutputPinStatusChange(short module, short pinIndex, short value, short reserve)
        {
            _DLiveXEvents_OutputPinStatusChangeEvent e = new _DLiveXEvents_OutputPinStatusChangeEvent(module, pinIndex, value, reserve);
            parent.RaiseOnOutputPinStatusChange(parent, e);
        }

        /// <summary>
        /// Input and output active changes go to two distinct raise methods even though their
        /// parameters match in type and order.
        /// </summary>
        public virtual void InputPinActiveChange(short module, short pin, short value, int reserve)
        {
            _DLiveXEvents_InputPinActiveChangeEvent e = new _DLiveXEvents_InputPinActiveChangeEvent(module, pin, value, reserve);
            parent.RaiseOnInputPinActiveChange(parent, e);
        }

        public virtual void OutputPinActiveChange(short module, short pin, short value, int reserve)
        {
            _DLiveXEvents_OutputPinActiveChangeEvent e = new _DLiveXEvents_OutputPinActiveChangeEvent(module, pin, value, reserve);
            parent.RaiseOnOutputPinActiveChange(parent, e);
        }

        /// <summary>
        /// Forwards camIndex and value along with both reserve values; none is altered.
        /// </summary>
        public virtual void CamRecordStatusChange(short camIndex, short value, int reserve1, int reserve2)
        {
            _DLiveXEvents_CamRecordStatusChangeEvent e = new _DLiveXEvents_CamRecordStatusChangeEvent(camIndex, value, reserve1, reserve2);
            parent.RaiseOnCamRecordStatusChange(parent, e);
        }

        /// <summary>
        /// The three reserves arrive from the COM callback and are stored untouched, the same as in
        /// the schedule callback below.
        /// </summary>
        public virtual void IOMonitorActiveChange(short value, int reserve1, int reserve2, int reserve3)
        {
            _DLiveXEvents_IOMonitorActiveChangeEvent e = new _DLiveXEvents_IOMonitorActiveChangeEvent(value, reserve1, reserve2, reserve3);
            parent.RaiseOnIOMonitorActiveChange(parent, e);
        }

        /// <summary>
        /// Same shape as IOMonitorActiveChange but builds its own argument type and calls
        /// RaiseOnScheduleActiveChange.
        /// </summary>
        public virtual void ScheduleActiveChange(short value, int reserve1, int reserve2, int reserve3)
        {
            _DLiveXEvents_ScheduleActiveChangeEvent e = new _DLiveXEvents_ScheduleActiveChangeEvent(value, reserve1, reserve2, reserve3);
            parent.RaiseOnScheduleActiveChange(parent, e);
        }
    }
}
