// Stand-in for the imaging library's system control (the board that owns buffers and devices). Its
// cameras: as many as the environment variable EXAMPLE_CAMERAS says, one when it is not set.
using System;
using Matrox.ActiveMIL;

namespace AxMatrox.ActiveMIL
{
    public partial class AxMSystem : AxMControl
    {
        internal static int Cameras
        {
            get { return int.TryParse(Environment.GetEnvironmentVariable("EXAMPLE_CAMERAS"), out int cameras) ? cameras : 1; }
        }

        public int NumberOfDigitizers { get { return Cameras; } }

        /// <summary>The board: none of the kinds that programs test for.</summary>
        public SysBoardTypeConstants BoardType { get { return 0; } }

        /// <summary>The system is local.</summary>
        public SystemRemote Remote { get; } = new SystemRemote();

        /// <summary>Inquiries of installed options, licences and editions: none is loaded.</summary>
        public object Inquire(SysInquireAndControlConstants InquireType) { return 0; }
    }
}

namespace Matrox.ActiveMIL
{
    public class SystemRemote
    {
        public bool Enabled { get { return false; } }
    }

    public enum SysBoardTypeConstants
    {
        M_SOLIOS_PCIE = 1,
        M_SOLIOS_PCIE8 = 2,
    }

    public enum SysInquireAndControlConstants
    {
        M_DCF_LOADED = 1,
        M_SYSTEM_INQUIRE_AND_CONTROL = 2,
    }
}
