// Stand-in for the imaging library's core object interfaces that the tool interop parts name as
// property types.
namespace Matrox.ActiveMIL
{
    public interface RegionOfInterest
    {
    }

    public interface LUTs
    {
    }
}
