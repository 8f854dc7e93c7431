/*
 * Serves as the base for managed frame filters. Subclasses report the frame types they accept and
 * produce, turn a source frame into a destination frame, and may offer a dialog. Their
 * constructors register named parameters as setter and getter delegate pairs in five typed lists,
 * which outside code later searches by name. If a mutex has been registered,
 * BeginParameterTransfer and EndParameterTransfer take and release it around parameter access;
 * until then both calls do nothing.
 */
using System.Collections;
using System.Runtime.InteropServices;

namespace BRARERIX.Imaging
{
    public abstract class FrameFilterImpl
    {
        /// <summary>
        /// Setters receive a new value from outside; getters return the filter's current value. The
        /// filter owns the storage behind each pair.
        /// </summary>
        public delegate void SetIntParam(int value);
        public delegate void SetBoolParam(bool value);
        public delegate void SetFloatParam(float value);
        public delegate void SetStringParam(string value);
        public delegate void SetDataParam(byte[] value);

        public delegate int GetIntParam();
        public delegate bool GetBoolParam();
        public delegate float GetFloatParam();
        public delegate string GetStringParam();
        public delegate byte[] GetDataParam();

        #region Private Data

        /// <summary>
        /// Ties one parameter name to its delegates. The four records below follow the same shape
        /// for their own value types.
        /// </summary>
        internal class IntParamInfo
        {
            public string m_Name;
            public SetIntParam m_setFunc;
            public GetIntParam m_getFunc;
        }

        internal class BoolParamInfo
        {
            public string m_Name;
            public SetBoolParam m_setFunc;
            public GetBoolParam m_getFunc;
        }

        internal class FloatParamInfo
        {
            public string m_Name;
            public SetFloatParam m_setFunc;
            public GetFloatParam m_getFunc;
        }

        internal class StringParamInfo
        {
            public string m_Name;
            public SetStringParam m_setFunc;
            public GetStringParam m_getFunc;
        }

        internal class DataParamInfo
        {
            public string m_Name;
            public SetDataParam m_setFunc;
            public GetDataParam m_getFunc;
        }

        /// <summary>
        /// The lists are untyped ArrayLists, but the Add*Param methods put only the matching info
        /// type in each list, in registration order.
        /// </summary>
        internal ArrayList m_IntParams;
        internal ArrayList m_BoolParams;
        internal ArrayList m_FloatParams;
        internal ArrayList m_StringParams;
        internal ArrayList m_DataParams;

        /// <summary>
        /// Stays null until RegisterParamLock is called, so parameter transfers run unlocked until
        /// then.
        /// </summary>
        internal System.Threading.Mutex m_pParamLock;

        #endregion

        public FrameFilterImpl()
        {
            m_IntParams = new ArrayList();
            m_BoolParams = new ArrayList();
            m_FloatParams = new ArrayList();
            m_StringParams = new ArrayList();
            m_DataParams = new ArrayList();
        }
        /// <summary>
        /// Implementations add FrameType objects to frameTypes. The native side reads only items of
        /// that type and skips anything else.
        /// </summary>
        public abstract void GetSupportedInputTypes(ArrayList frameTypes);

        [return: MarshalAs(UnmanagedType.U1)]
        public abstract bool GetTransformOutputTypes(FrameType inType, System.Collections.ArrayList outTypes);

        public virtual void NotifyStart(FrameType inType, FrameType outType)
        {
        }

        public virtual void NotifyStop()
        {
        }

        [return: MarshalAs(UnmanagedType.U1)]
        public abstract bool Transform(IFrame src, IFrame dest);

        [return: MarshalAs(UnmanagedType.U1)]
        public virtual bool HasDialog()
        {
            return false;
        }

        public virtual void ShowDialog()
        {
        }

        /// <summary>
        /// Names are not checked for duplicates. For data parameters, lookup by name stops at the
        /// first match, so a later entry with the same name is never reached.
        /// </summary>
        protected void AddIntParam(string name, SetIntParam setFunc, GetIntParam getFunc)
        {
            IntParamInfo pInfo = new IntParamInfo();

            pInfo.m_Name = name;
            pInfo.m_setFunc = setFunc;
            pInfo.m_getFunc = getFunc;

            m_IntParams.Add(pInfo);
        }

        protected void AddBoolParam(string name, SetBoolParam setFunc, GetBoolParam getFunc)
        {
            BoolParamInfo pInfo = new BoolParamInfo();

            pInfo.m_Name = name;
            pInfo.m_setFunc = setFunc;
            pInfo.m_getFunc = getFunc;

            m_BoolParams.Add(pInfo);
        }

        protected void AddFloatParam(string name, SetFloatParam setFunc, GetFloatParam getFunc)
        {
            FloatParamInfo pInfo = new FloatParamInfo();

            pInfo.m_Name = name;
            pInfo.m_setFunc = setFunc;
            pInfo.m_getFunc = getFunc;

            m_FloatParams.Add(pInfo);
        }

        protected void AddStringParam(string name, SetStringParam setFunc, GetStringParam getFunc)
        {
            StringParamInfo pInfo = new StringParamInfo();

            pInfo.m_Name = name;
            pInfo.m_setFunc = setFunc;
            pInfo.m_getFunc = getFunc;

            m_StringParams.Add(pInfo);
        }

        protected void AddDataParam(string name, SetDataParam setFunc, GetDataParam getFunc)
        {
            DataParamInfo pInfo = new DataParamInfo();

            pInfo.m_Name = name;
            pInfo.m_setFunc = setFunc;
            pInfo.m_getFunc = getFunc;

            m_DataParams.Add(pInfo);
        }

        /// <summary>
        /// Calls must pair with EndParameterTransfer on the same thread, because a Mutex can be
        /// released only by the thread that owns it.
        /// </summary>
        public void BeginParameterTransfer()
        {
            if (m_pParamLock != null)
            {
                m_pParamLock.WaitOne();
            }
        }

        public void EndParameterTransfer()
        {
            if (m_pParamLock != null)
            {
                m_pParamLock.ReleaseMutex();
            }
        }

        /// <summary>
        /// Replaces any lock registered earlier. Passing null turns transfer locking off again.
        /// </summary>
        internal void RegisterParamLock(System.Threading.Mutex pLock)
        {
            m_pParamLock = pLock;
        }
    }
}
