// Stand-in for the imaging library's drawing region: a live object, so writes through
// GraphicContext.DrawingRegion take effect.
namespace Matrox.ActiveMIL
{
    public class RegionOfInterestDouble
    {
        public RoiModeConstants Mode { get; set; } = RoiModeConstants.M_RECTANGLE;
        public double StartX { get; set; }
        public double StartY { get; set; }
        public double EndX { get; set; }
        public double EndY { get; set; }
    }
}
