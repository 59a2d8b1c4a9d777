// Stand-in for the imaging library's core object interfaces that the tool interop parts name as
// property types and the programs reach objects through.
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

[assembly: InternalsVisibleTo("Tools")]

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

    /// <summary>A graphic context as programs reach it, also through MGraphicContext (a COM object).</summary>
    [ComVisible(true), Guid("0D5A1C27-5E0B-4C8E-9B47-3A1F6E2D8C03"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IGraphicContext
    {
        object Image { get; [param: MarshalAs(UnmanagedType.IUnknown)] set; }
        RegionOfInterestDouble DrawingRegion { get; }
        uint ForegroundColor { set; }
        void Text(string String);
        void Rectangle(bool Filled, double Angle);
        void Arc(double StartAngle, double EndAngle, bool Filled);
        void Free();
        bool IsAllocated { get; }
        bool AutomaticAllocation { get; set; }
        GraFontConstants Font { get; set; }
    }

    /// <summary>
    /// The graphic context that programs create by name and release as the COM object it is: the
    /// runtime's wrapper around the COM face of a graphic context control (see AxMApplication).
    /// </summary>
    [ComImport, Guid("0D5A1C27-5E0B-4C8E-9B47-3A1F6E2D8C04"), ClassInterface(ClassInterfaceType.None), ProgId("MIL.GraphicContext")]
    public class MGraphicContext : IGraphicContext
    {
        public virtual extern object Image { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [param: MarshalAs(UnmanagedType.IUnknown)] set; }
        public virtual extern RegionOfInterestDouble DrawingRegion { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }
        public virtual extern uint ForegroundColor { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void Text(string String);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void Rectangle(bool Filled, double Angle);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void Arc(double StartAngle, double EndAngle, bool Filled);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void Free();
        public virtual extern bool IsAllocated { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }
        public virtual extern bool AutomaticAllocation { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }
        public virtual extern GraFontConstants Font { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }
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
