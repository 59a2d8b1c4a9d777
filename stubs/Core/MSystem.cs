// Stand-in for the imaging library's system, digitizer and display objects as programs make them by
// name (Application.CreateObject) and reach them through their interfaces: allocation, the system's
// description and inquiries, and property pages.
using System;
using System.Runtime.InteropServices;
using AxMatrox.ActiveMIL;
using Matrox.ActiveMIL;

namespace AxMatrox.ActiveMIL
{
    public partial class AxMSystem
    {
        public bool IsAllocated { get; private set; }

        public void Allocate() { IsAllocated = true; }

        public void Free() { IsAllocated = false; }
    }

    public partial class AxMDigitizer
    {
        public void ShowPropertyPages(DigPropertyPagesConstants Pages = DigPropertyPagesConstants.M_ALL, string Caption = "", int hWndParent = 0, bool Reserved = true)
        {
            PropertyPages.Show(this, Caption);
        }
    }
}

namespace Matrox.ActiveMIL
{
    public interface ISystem
    {
        string SystemDescriptor { get; set; }
        bool IsAllocated { get; }
        int NumberOfDigitizers { get; }
        string SystemName { get; }
        int DeviceNumber { get; }
        int SystemType { get; }
        void Allocate();
        object Inquire(SysInquireAndControlConstants InquireType);
    }

    /// <summary>The system that programs create by name: the host, with the cameras the setting gives.</summary>
    [ProgId("MIL.System")]
    public class MSystem : AxMSystem, ISystem
    {
        public bool AutomaticAllocation { get; set; }

        public string SystemDescriptor { get; set; } = "M_SYSTEM_HOST";

        public string SystemName { get { return SystemDescriptor; } }

        public int DeviceNumber { get { return 0; } }

        /// <summary>The kind of board; 1000 would be one that cannot grab, which this system can.</summary>
        public int SystemType { get { return 1; } }
    }

    public partial class MDigitizer
    {
        public bool AutomaticAllocation { get; set; }
    }
}
