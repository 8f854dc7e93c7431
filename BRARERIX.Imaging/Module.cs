/*
 * Bridges a native filter adapter to a managed FrameFilterImpl. Each Adapter* callback turns the
 * adapter's stored integer handle back into the filter object, then forwards the call. Native
 * frame-type pointers are wrapped as FrameType going in, and FrameType lists are copied back into
 * native arrays coming out. GCHandles keep the filter and its parameter mutex reachable from
 * native memory until the matching Free call. Data parameters are found by name, and results are
 * reported as 0 for success, 1 for an unknown name and 3 for a buffer that is too small.
 */
using System;
using System.Collections;
using System.Runtime.InteropServices;
using System.Threading;
using BRARERIX.Imaging;
using CFrameFilterAdapter = ctrl.CFrameFilterAdapter;

internal unsafe partial class Module
{
    /// <summary>
    /// Copies entries in list order. Any item that is not a FrameType comes back null from the "as"
    /// cast and is skipped.
    /// </summary>
    public static void CopyFrameTypesToArray(ArrayList pList, DShowLib.FrameTypeInfoArray* arr)
    {
        for (int i = 0; i < pList.Count; i++)
        {
            FrameType frameType = pList[i] as FrameType;
            if (frameType != null)
            {
                AppendFrameType((std.FrameTypeInfoVector*)arr, frameType.m_pInfo);
            }
        }
    }

    public static void AdapterGetSupportedInputTypes(CFrameFilterAdapter* adapter, DShowLib.FrameTypeInfoArray* arr)
    {
        ArrayList types = new ArrayList();
        GetImplTarget(&adapter->impl).GetSupportedInputTypes(types);
        CopyFrameTypesToArray(types, arr);
    }

    /// <summary>
    /// The native output array is filled only when the filter accepts the input type. On false it
    /// stays untouched.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    public static bool AdapterGetTransformOutputTypes(CFrameFilterAdapter* adapter, DShowLib.FrameTypeInfo* in_type, DShowLib.FrameTypeInfoArray* out_types)
    {
        ArrayList types = new ArrayList();
        if (GetImplTarget(&adapter->impl).GetTransformOutputTypes(new FrameType(in_type), types))
        {
            CopyFrameTypesToArray(types, out_types);
            return true;
        }
        return false;
    }

    /// <summary>
    /// Both wrappers are invalidated after Transform returns, whatever its result, because the
    /// native frames belong to the caller.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    public static bool AdapterTransform(CFrameFilterAdapter* adapter, DShowLib.IFrame* src, DShowLib.IFrame* dest)
    {
        FrameImpl srcFrame = new FrameImpl(src);
        FrameImpl destFrame = new FrameImpl(dest);
        bool result = GetImplTarget(&adapter->impl).Transform(srcFrame, destFrame);
        srcFrame.invalidate();
        destFrame.invalidate();
        return result;
    }

    public static void AdapterNotifyStart(CFrameFilterAdapter* adapter, DShowLib.FrameTypeInfo* in_type, DShowLib.FrameTypeInfo* out_type)
    {
        GetImplTarget(&adapter->impl).NotifyStart(new FrameType(in_type), new FrameType(out_type));
    }

    public static void AdapterNotifyStop(CFrameFilterAdapter* adapter)
    {
        GetImplTarget(&adapter->impl).NotifyStop();
    }

    public static uint AdapterAddRef(CFrameFilterAdapter* adapter)
    {
        // InterlockedIncrement returns the new count, so the first AddRef on a count of 1 reports
        // 2.
        return (uint)InterlockedIncrement(&adapter->refCount);
    }

    [return: MarshalAs(UnmanagedType.U1)]
    public static bool AdapterHasDialog(CFrameFilterAdapter* adapter)
    {
        return GetImplTarget(&adapter->impl).HasDialog();
    }

    /// <summary>
    /// The name comes from the first FilterInfoAttribute declared on the filter's own class, or
    /// from the class name if there is none. Inherited attributes are ignored because inherit is
    /// false.
    /// </summary>
    public static void AdapterGetFilterInfo(CFrameFilterAdapter* adapter, DShowLib.FilterInfo* pInfo)
    {
        Type filterType = GetImplTarget(&adapter->impl).GetType();
        object[] attributes = filterType.GetCustomAttributes(typeof(FilterInfoAttribute), false);
        if (attributes.Length > 0)
        {
            // The name buffer holds 30 UTF-16 units including the terminator, so a 35-character
            // name is cut to its first 29 characters.
            Util.CopySystemStringToBuffer((attributes[0] as FilterInfoAttribute).Name, (ushort*)pInfo->name, 30u);
        }
        else
        {
            Util.CopySystemStringToBuffer(filterType.Name, (ushort*)pInfo->name, 30u);
        }
        // The module field takes the assembly's simple name, cut to 259 characters plus a
        // terminator.
        Util.CopySystemStringToBuffer(filterType.Assembly.GetName().Name, (ushort*)pInfo->module, 260u);
    }

    public static void AdapterSetModule(CFrameFilterAdapter* adapter, ushort* module)
    {
    }

    /// <summary>
    /// The caller must pair this with AdapterUnlockParams on the same thread, because Mutex
    /// ownership belongs to a thread.
    /// </summary>
    public static void AdapterLockParams(CFrameFilterAdapter* adapter)
    {
        GetLockTarget(&adapter->paramLock).WaitOne();
    }

    public static void AdapterUnlockParams(CFrameFilterAdapter* adapter)
    {
        GetLockTarget(&adapter->paramLock).ReleaseMutex();
    }

    /// <summary>
    /// Searches the data parameters in order and hands the first one with a matching name a fresh
    /// managed copy of length bytes. It returns 0 on a match and 1 if no name matches.
    /// </summary>
    public static int AdapterSetDataParam(CFrameFilterAdapter* adapter, ushort* name, void* pData, uint length)
    {
        FrameFilterImpl impl = GetImplTarget(&adapter->impl);
        for (int i = 0; i < impl.m_DataParams.Count; i++)
        {
            FrameFilterImpl.DataParamInfo info = impl.m_DataParams[i] as FrameFilterImpl.DataParamInfo;
            // The zero-terminated UTF-16 name is turned into a string again for every entry, and
            // the comparison is ordinal and case-sensitive.
            if (info.m_Name.Equals(new string((char*)name)))
            {
                byte[] data = new byte[(int)length];
                data.Initialize();
                for (uint j = 0; j < length; j++)
                {
                    data[j] = ((byte*)pData)[j];
                }
                info.m_setFunc(data);
                return 0;
            }
        }
        return 1;
    }

    /// <summary>
    /// Calls the getter to learn the current size, so a caller can size its buffer before
    /// AdapterGetDataParam.
    /// </summary>
    public static int AdapterGetDataParamLength(CFrameFilterAdapter* adapter, ushort* name, uint* length)
    {
        FrameFilterImpl impl = GetImplTarget(&adapter->impl);
        for (int i = 0; i < impl.m_DataParams.Count; i++)
        {
            FrameFilterImpl.DataParamInfo info = impl.m_DataParams[i] as FrameFilterImpl.DataParamInfo;
            if (info.m_Name.Equals(new string((char*)name)))
            {
                byte[] data = info.m_getFunc();
                *length = (uint)data.Length;
                return 0;
            }
        }
        return 1;
    }

    /// <summary>
    /// On entry *length is the buffer's capacity. On success it becomes the byte count written.
    /// </summary>
    public static int AdapterGetDataParam(CFrameFilterAdapter* adapter, ushort* name, void* pData, uint* length)
    {
        FrameFilterImpl impl = GetImplTarget(&adapter->impl);
        for (int i = 0; i < impl.m_DataParams.Count; i++)
        {
            FrameFilterImpl.DataParamInfo info = impl.m_DataParams[i] as FrameFilterImpl.DataParamInfo;
            if (info.m_Name.Equals(new string((char*)name)))
            {
                byte[] data = info.m_getFunc();
                // The buffer must be at least as large as the data. For example, a 16-byte buffer
                // and 20 bytes of data return 3 with nothing copied and *length left at 16.
                if (*length >= (uint)data.Length)
                {
                    for (uint j = 0; j < (uint)data.Length; j++)
                    {
                        ((byte*)pData)[j] = data[j];
                    }
                    *length = (uint)data.Length;
                    return 0;
                }
                return 3;
            }
        }
        return 1;
    }

    /// <summary>
    /// Allocates a normal (unpinned) GCHandle, so the filter stays alive while only native memory
    /// refers to it. Its value is stored as an integer in root.
    /// </summary>
    public static ImplRoot* CreateImplRoot(ImplRoot* root, FrameFilterImpl impl)
    {
        GCHandle handle = GCHandle.Alloc(impl);
        root->handle = GCHandle.ToIntPtr(handle).ToInt32();
        return root;
    }

    /// <summary>
    /// After this, the filter can be collected. The handle field is zeroed, so a later
    /// GetImplTarget on this root no longer gets the filter.
    /// </summary>
    public static void FreeImplRoot(ImplRoot* root)
    {
        GCHandle handle = GCHandle.FromIntPtr(new IntPtr(root->handle));
        handle.Free();
        root->handle = 0;
    }

    public static FrameFilterImpl GetImplTarget(ImplRoot* root)
    {
        GCHandle handle = GCHandle.FromIntPtr(new IntPtr(root->handle));
        return (FrameFilterImpl)handle.Target;
    }

    /// <summary>
    /// Follows the same handle scheme as CreateImplRoot, but keeps the parameter mutex alive
    /// instead.
    /// </summary>
    public static LockRoot* CreateLockRoot(LockRoot* root, Mutex paramLock)
    {
        GCHandle handle = GCHandle.Alloc(paramLock);
        root->handle = GCHandle.ToIntPtr(handle).ToInt32();
        return root;
    }

    public static void FreeLockRoot(LockRoot* root)
    {
        GCHandle handle = GCHandle.FromIntPtr(new IntPtr(root->handle));
        handle.Free();
        root->handle = 0;
    }

    public static Mutex GetLock(LockRoot* root)
    {
        GCHandle handle = GCHandle.FromIntPtr(new IntPtr(root->handle));
        return (Mutex)handle.Target;
    }

    public static Mutex GetLockTarget(LockRoot* root)
    {
        GCHandle handle = GCHandle.FromIntPtr(new IntPtr(root->handle));
        return (Mutex)handle.Target;
    }
}
