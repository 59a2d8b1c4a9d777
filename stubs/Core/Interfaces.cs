// Stand-in for the imaging library's core object interfaces that the tool interop parts name as
// property types and the programs reach objects through.
[assembly: System.Runtime.CompilerServices.InternalsVisibleTo("Tools")]

namespace Matrox.ActiveMIL
{
    public interface RegionOfInterest
    {
    }

    public interface LUTs
    {
    }

    /// <summary>An image buffer as the programs reach it through its interface.</summary>
    public interface IImage
    {
        int SizeX { get; set; }
        int SizeY { get; set; }
        int NumberOfBands { get; set; }
        bool CanGrab { get; set; }
        bool CanDisplay { get; set; }
        bool CanProcess { get; set; }
        int MilID { get; }
        void Allocate();
        void Free();
        bool IsAllocated { get; }
        ImCompressionTypeConstants CompressionType { get; set; }
        ImLocationConstants Location { get; set; }
        CompressionAlgorithm JPEGAlgorithm { get; }
        object JPEG2000Algorithm { get; }
        void Copy(object Source, ImBandConstants Band = ImBandConstants.M_ALL_BANDS);
        int FileInquire(string FileName, ImParameterConstants Parameter);
        void Control(ImInquireAndControlConstants Item, ActiveMILDefaultConstants Value);
        object Inquire(ImInquireAndControlConstants Item);
        void Modified(int ModificationType, int OffsetX, int OffsetY, int SizeX, int SizeY);
        void Save(string FileName);
    }

    public interface IGraphicContext
    {
        void Text(string String);
    }

    public interface IDigitizer
    {
        object Image { get; set; }
        bool IsAllocated { get; }
        int SizeX { get; }
        int SizeY { get; }
        int NumberOfBands { get; }
        bool GrabInProgress { get; }
        void Allocate();
        void Grab();
        void GrabContinuous();
        void Halt();
        void ShowPropertyPages(DigPropertyPagesConstants Pages, string Caption, int hWndParent, bool Reserved);
    }

    public interface IThreadingEvent
    {
        void SetState(ThrStateConstants State);
    }
}
