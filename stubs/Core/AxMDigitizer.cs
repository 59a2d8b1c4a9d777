// Stand-in for the imaging library's digitizer control (the camera and frame grabber): a device
// of a fixed frame size, scaled as the program sets it.
namespace AxMatrox.ActiveMIL
{
    public class AxMDigitizer : AxMControl
    {
        public int SizeX { get; } = 640;
        public int SizeY { get; } = 480;
        public int NumberOfBands { get; } = 1;
        public double ScaleX { get; set; } = 1;
        public double ScaleY { get; set; } = 1;
    }
}
