// Stand-in for the imaging library's system control (the board that owns buffers and devices).
namespace AxMatrox.ActiveMIL
{
    public class AxMSystem : AxMControl
    {
    }
}
