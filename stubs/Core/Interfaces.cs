// Stand-in for the imaging library's core object interfaces that the tool interop parts name as
// property types.
[assembly: System.Runtime.CompilerServices.InternalsVisibleTo("Tools")]

namespace Matrox.ActiveMIL
{
    public interface RegionOfInterest
    {
    }

    public interface LUTs
    {
    }
}
