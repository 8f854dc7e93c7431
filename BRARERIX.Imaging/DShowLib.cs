using System;
using System.Threading;
using System.Runtime.InteropServices;

// The native structures of the image library that the managed frame classes and Module work on.
namespace DShowLib
{
    [StructLayout(LayoutKind.Sequential)]
    internal struct FrameTypeInfo
    {
        public Guid subtype;
        public int lWidth;
        public int lHeight;
        public int dwBufferSize;

        internal static readonly Guid MEDIASUBTYPE_RGB565 = new Guid("e436eb7b-524f-11ce-9f53-0020af0ba770");
        internal static readonly Guid MEDIASUBTYPE_RGB555 = new Guid("e436eb7c-524f-11ce-9f53-0020af0ba770");
        internal static readonly Guid MEDIASUBTYPE_RGB24 = new Guid("e436eb7d-524f-11ce-9f53-0020af0ba770");
        internal static readonly Guid MEDIASUBTYPE_RGB32 = new Guid("e436eb7e-524f-11ce-9f53-0020af0ba770");
        internal static readonly Guid MEDIASUBTYPE_Y800 = new Guid("30303859-0000-0010-8000-00aa00389b71");
        internal static readonly Guid MEDIASUBTYPE_UYVY = new Guid("59565955-0000-0010-8000-00aa00389b71");

        public int getBitsPerPixel()
        {
            if (subtype == MEDIASUBTYPE_RGB32) return 32;
            if (subtype == MEDIASUBTYPE_RGB24) return 24;
            if (subtype == MEDIASUBTYPE_RGB565 || subtype == MEDIASUBTYPE_RGB555 || subtype == MEDIASUBTYPE_UYVY) return 16;
            if (subtype == MEDIASUBTYPE_Y800) return 8;
            return 0;
        }

        public bool isBottomUp()
        {
            return subtype == MEDIASUBTYPE_RGB32 || subtype == MEDIASUBTYPE_RGB24
                || subtype == MEDIASUBTYPE_RGB565 || subtype == MEDIASUBTYPE_RGB555;
        }
    }

    [StructLayout(LayoutKind.Sequential)]
    internal unsafe struct IFrame
    {
        public byte* pBuffer;
        public FrameTypeInfo frameType;
        public double sampleStartTime;
        public double sampleEndTime;
    }

    [StructLayout(LayoutKind.Sequential)]
    internal struct FrameTypeInfoArray
    {
        public std.FrameTypeInfoVector items;
    }

    [StructLayout(LayoutKind.Sequential, CharSet = CharSet.Unicode)]
    internal unsafe struct FilterInfo
    {
        public fixed char name[30];
        public fixed char module[260];
    }
}

namespace std
{
    // A growing array of FrameTypeInfo, as Module.AppendFrameType appends to it.
    [StructLayout(LayoutKind.Sequential)]
    internal unsafe struct FrameTypeInfoVector
    {
        public DShowLib.FrameTypeInfo* first;
        public int count;
        public int capacity;
    }
}

namespace ctrl
{
    // The adapter the native side holds for a managed frame filter: handles of the filter and its parameter lock.
    [StructLayout(LayoutKind.Sequential)]
    internal struct CFrameFilterAdapter
    {
        public int vtbl;
        public int reserved;
        public ImplRoot impl;
        public LockRoot paramLock;
        public int refCount;
    }
}

// GCHandle roots of a frame filter and of its parameter lock.
[StructLayout(LayoutKind.Sequential)]
internal struct ImplRoot
{
    public int handle;
}

[StructLayout(LayoutKind.Sequential)]
internal struct LockRoot
{
    public int handle;
}

internal unsafe partial class Module
{
    internal static int __crt_dll_initialize()
    {
        return 1;
    }

    internal static int __crt_dll_terminate()
    {
        return 1;
    }

    internal static int InterlockedIncrement(int* value)
    {
        return Interlocked.Increment(ref *value);
    }

    // Appends a copy of the frame type to the array.
    internal static void AppendFrameType(std.FrameTypeInfoVector* arr, DShowLib.FrameTypeInfo* info)
    {
        if (arr->count == arr->capacity)
        {
            int capacity = arr->capacity == 0 ? 4 : arr->capacity * 2;
            IntPtr size = new IntPtr(capacity * sizeof(DShowLib.FrameTypeInfo));
            arr->first = (DShowLib.FrameTypeInfo*)(arr->first == null ? Marshal.AllocHGlobal(size) : Marshal.ReAllocHGlobal(new IntPtr(arr->first), size));
            arr->capacity = capacity;
        }
        arr->first[arr->count++] = *info;
    }
}
