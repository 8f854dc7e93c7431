using System;

namespace BRARERIX.Imaging
{
    /// A frame filter created by the ImagingControl.
    public class FrameFilter
    {
        internal ICImagingControl3.FrameFilter m_FrameFilter;
        internal LocalFrameFilterInfo m_CreationInfo;

        internal FrameFilter(ICImagingControl3.FrameFilter filter)
        {
            m_FrameFilter = filter;
        }
    }

    /// The frame filters of a path (device, sink or display).
    public class FrameFilters
    {
        internal ICImagingControl3.FrameFilters m_FrameFilters;

        internal FrameFilters(ICImagingControl3.FrameFilters filters)
        {
            m_FrameFilters = filters;
        }
    }

    /// Describes a frame filter that can be created.
    public abstract class FrameFilterInfo
    {
        public abstract string Name { get; }
        public abstract string ModulePath { get; }
    }

    /// A frame filter of the ImagingControl's own filter modules.
    public class OCXFrameFilterInfo : FrameFilterInfo
    {
        internal ICImagingControl3.FrameFilterInfo m_FilterInfo;

        internal OCXFrameFilterInfo(ICImagingControl3.FrameFilterInfo info)
        {
            m_FilterInfo = info;
        }

        public override string Name { get { return m_FilterInfo.Name; } }
        public override string ModulePath { get { return m_FilterInfo.ModulePath; } }
    }

    /// A frame filter implemented in a .NET assembly (a FrameFilterImpl with a FilterInfoAttribute).
    public class LocalFrameFilterInfo : FrameFilterInfo
    {
        private Type m_Type;
        private string m_Name;
        private string m_Module;
        private string m_ModulePath;

        internal LocalFrameFilterInfo(Type type, string name, string module, string modulePath)
        {
            m_Type = type;
            m_Name = name;
            m_Module = module;
            m_ModulePath = modulePath;
        }

        internal LocalFrameFilterInfo(FrameFilterImpl impl)
        {
            m_Type = impl.GetType();
            object[] attrs = m_Type.GetCustomAttributes(typeof(FilterInfoAttribute), false);
            m_Name = attrs.Length > 0 ? ((FilterInfoAttribute)attrs[0]).Name : m_Type.Name;
            m_Module = m_Type.Assembly.GetName().Name;
            m_ModulePath = m_Type.Assembly.CodeBase;
        }

        public override string Name { get { return m_Name; } }
        public override string ModulePath { get { return m_ModulePath; } }
        public string Module { get { return m_Module; } }

        internal FrameFilterImpl CreateFilter()
        {
            return (FrameFilterImpl)Activator.CreateInstance(m_Type);
        }
    }
}
