// Stand-in for the imaging library's system control (the board that owns buffers and devices). Its
// cameras: as many as the environment variable EXAMPLE_CAMERAS says, one when it is not set.
using System;

namespace AxMatrox.ActiveMIL
{
    public class AxMSystem : AxMControl
    {
        internal static int Cameras
        {
            get { return int.TryParse(Environment.GetEnvironmentVariable("EXAMPLE_CAMERAS"), out int cameras) ? cameras : 1; }
        }

        public int NumberOfDigitizers { get { return Cameras; } }
    }
}
