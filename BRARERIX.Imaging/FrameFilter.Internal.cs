using System;

namespace BRARERIX.Imaging
{
    /// <summary>
    /// Custom attribute used to provide the filter name.
    /// </summary>
public class FilterInfoAttribute : System.Attribute
{
    private string m_Name;

    /// <summary>
    /// Initializes a new instance of the FilterInfoAttribute class with the
    /// specified name.
    /// </summary>
    /// <param name="name">Name.</param>
	public FilterInfoAttribute(string name)
    {
        m_Name = name;
    }
    /// <summary>
    /// Contains the frame filter name.
    /// </summary>
    /// <value>Readonly string.</value>
    public string Name
    {
        get
        {
            return m_Name;
        }
    }
    
}

    // This class is used to call a frame filter directly without
    // using a DirectShow graph to get images.
    // This class is just an adapter, so you have to add
    // special support within FrameFilter for this runtime call

    public unsafe class FrameFilterWrapper
    {
        private unsafe ctrl.CFrameFilterAdapter* m_pAdapter;

        public FrameFilterWrapper(FrameFilterImpl impl)
        {
            m_pAdapter = (ctrl.CFrameFilterAdapter*)System.Runtime.InteropServices.Marshal.AllocHGlobal(sizeof(ctrl.CFrameFilterAdapter));
            *m_pAdapter = new ctrl.CFrameFilterAdapter();
            Module.CreateImplRoot(&m_pAdapter->impl, impl);
            System.Threading.Mutex paramLock = new System.Threading.Mutex();
            impl.RegisterParamLock(paramLock);
            Module.CreateLockRoot(&m_pAdapter->paramLock, paramLock);
        }

        public long getPtr()
        {
            return (long)m_pAdapter;
        }



    }
}
