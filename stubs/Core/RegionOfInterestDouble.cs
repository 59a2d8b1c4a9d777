// Stand-in for the imaging library's drawing region: a live object, so writes through
// GraphicContext.DrawingRegion take effect.
namespace Matrox.ActiveMIL
{
    public interface IRegionOfInterestDouble
    {
        double CenterX { get; set; }
        double CenterY { get; set; }
        double SizeX { get; set; }
        double SizeY { get; set; }
    }

    public class RegionOfInterestDouble : IRegionOfInterestDouble
    {
        public RoiModeConstants Mode { get; set; } = RoiModeConstants.M_RECTANGLE;
        public double StartX { get; set; }
        public double StartY { get; set; }
        public double EndX { get; set; }
        public double EndY { get; set; }

        /// <summary>The middle of the region; setting it moves the region, keeping its size.</summary>
        public double CenterX { get { return (StartX + EndX) / 2; } set { double d = value - CenterX; StartX += d; EndX += d; } }
        public double CenterY { get { return (StartY + EndY) / 2; } set { double d = value - CenterY; StartY += d; EndY += d; } }

        /// <summary>The extent of the region; setting it keeps its middle.</summary>
        public double SizeX { get { return EndX - StartX; } set { double c = CenterX; StartX = c - value / 2; EndX = c + value / 2; } }
        public double SizeY { get { return EndY - StartY; } set { double c = CenterY; StartY = c - value / 2; EndY = c + value / 2; } }
    }
}
